' Runs a read query against a PostgreSQL database through a module-level Npgsql connection and
' command. It copies the rows into the public pgDataQuery array, using the same flattened
' row-by-row layout and NULL-to-"0" rule as the MySQL readers. pgDBOpen and pgDBClose report
' failure as True, and pgDBQueryReader checks them before and after reading.
Imports Npgsql

Module postgreSQLModule
    Dim pgSqlCon As New NpgsqlConnection("Host=" & If(Environment.GetEnvironmentVariable("PG_HOST"), "pg-server.example") & ";Username=YOUR_USERNAME;Password=YOUR_PASSWORD;Database=mes-taltetec")
    Dim sqlCmd As New NpgsqlCommand()
    Dim sqlData As NpgsqlDataReader

    Public pgDataQuery() As Object

    ''' <summary>
    ''' Returns False when the connection is open and True after showing an error, the reverse of
    ''' DBOpen in MySQLModule.
    ''' </summary>
    Private Function pgDBOpen() As Boolean
        Try
            If pgSqlCon.State <> ConnectionState.Open Then pgSqlCon.Open()

            Return False
        Catch ex As Exception
            MsgBox("PostgreSQL Command Error:" & vbNewLine & Err.Description)
            Return True
        End Try
    End Function

    Private Function pgDBClose() As Boolean
        Try
            If (pgSqlCon.State = ConnectionState.Open) Then pgSqlCon.Close()
            Return False
        Catch ex As Exception
            MsgBox("PostgreSQL Command Error:" & vbNewLine & Err.Description)
            Return True
        End Try
    End Function

    Public Function pgDBQueryReader(cmdStr As String) As Integer
        Dim sqlType As Boolean = True
        Dim fieldCounts As Integer
        Dim fieldType As String
        Dim fieldData As Object
        Dim indexCount As UInt64

        Try
            If (pgDBOpen() = True) Then
                MsgBox("DB 연결을 진행할 수 없습니다.", MsgBoxStyle.Critical)
                Return 0
            End If
            sqlCmd.CommandText = cmdStr
            sqlCmd.Connection = pgSqlCon
            sqlData = sqlCmd.ExecuteReader(CommandBehavior.Default)
            fieldCounts = sqlData.FieldCount
            Do While (sqlData.Read = True)
                If sqlType = True Then
                    ReDim pgDataQuery(fieldCounts - 1)
                    sqlType = False
                Else
                    ' 2 rows of 3 columns give upper bounds 2 then 5, and the function returns 6.
                    ReDim Preserve pgDataQuery(UBound(pgDataQuery) + fieldCounts)
                End If

                For i = 0 To fieldCounts - 1
                    fieldType = sqlData.GetDataTypeName(i)
                    If fieldType = "DATE" Then
                        fieldData = sqlData.GetDateTime(i)
                    Else
                        fieldData = sqlData.GetValue(i)
                    End If
                    If ((System.DBNull.Value.Equals(fieldData) = True) Or (fieldData.Equals(String.Empty) = True)) Then
                        pgDataQuery(indexCount) = "0"
                    Else
                        pgDataQuery(indexCount) = fieldData
                    End If
                    indexCount += 1
                Next
            Loop

            ' A failed close returns 0 even though pgDataQuery has already been filled.
            If pgDBClose() = True Then
                MsgBox("DB 연결 종료를 진행할 수 없습니다.", MsgBoxStyle.Critical)
                Return 0
            End If

            Return indexCount
        Catch ex As Exception
            MsgBox(Err.Description)
            ' An error returns 0, the same count as an empty result.
            If (pgSqlCon.State = ConnectionState.Open) Then pgSqlCon.Close()
            Return 0
        End Try
    End Function
End Module
