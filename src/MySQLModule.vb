' Runs SQL against a MySQL server through one connection, one command object and one reader, all
' shared at module level. Each public call first runs Database_Use, which opens the connection if
' needed, drops the parameters left from the previous call and selects telranorOrderDB. The call
' then sets its own text and parameters. DBCommand and the two reader functions close the
' connection when they finish. The readers flatten every row into a public Object array that
' callers read by position, using the returned count. Two calls running at once would overwrite
' each other's command text and parameters.
Imports MySql.Data.MySqlClient

Module MySQLModule
    ''' <summary>
    ''' The host comes from the MYSQL_HOST environment variable, with the fixed address used only
    ''' when that variable is unset.
    ''' </summary>
    Private LocalHostIP As String = If(Environment.GetEnvironmentVariable("MYSQL_HOST"), "192.168.0.250")
    Private Const DataBaseName As String = "telranorOrderDB"
    Private Const UserDataBaseName As String = "telranorAccountDB"
    Private Const UserName As String = "root"
    Private Const UserPassword As String = "YOUR_PASSWORD"

    ''' <summary>
    ''' Built once when the module initializes, after LocalHostIP because fields initialize in
    ''' declaration order, so changing MYSQL_HOST later has no effect on this connection.
    ''' </summary>
    Private Conn As String = "Server=" & LocalHostIP & ";" & "DataBase=" & DataBaseName & ";" & "user=" & UserName & ";" & "password=" & UserPassword & ";"

    Private sqlCon As New MySqlConnection(Conn)
    Private sqlCmd As New MySqlCommand
    Private sqlData As MySqlDataReader

    ''' <summary>
    ''' DBQueryReader fills sqlDataQuery and DBQueryReader_country fills sqlDataQuery_Set, so one
    ''' result of each kind can be held at the same time.
    ''' </summary>
    Public sqlDataQuery() As Object
    Public sqlDataQuery_Set() As Object

    ''' <summary>
    ''' Opens only when not already open, so repeated calls reuse the connection. On failure it
    ''' shows the message and returns False, but Database_Use ignores that result, so the error
    ''' shows up again when the command runs.
    ''' </summary>
    Private Function DBOpen() As Boolean
        Try
            If (sqlCon.State <> ConnectionState.Open) Then sqlCon.Open()
            Return True
        Catch ex As Exception
            MsgBox("MySQL Command Error:" & vbNewLine & Err.Description)
            Return False
        End Try
    End Function

    Private Function DBClose() As Boolean
        Try
            If (sqlCon.State = ConnectionState.Open) Then sqlCon.Close()
            Return True
        Catch ex As Exception
            MsgBox("MySQL Command Error:" & vbNewLine & Err.Description)
            Return False
        End Try
    End Function

    Private Function Database_Use() As Boolean
        Try
            DBOpen()
            ' The command is shared and every caller appends with AddRange, so without this clear,
            ' parameters from earlier calls would pile up on the next statement.
            sqlCmd.Parameters.Clear()
            sqlCmd.CommandText = "USE telranorOrderDB;"
            sqlCmd.Connection = sqlCon
            sqlCmd.ExecuteNonQuery()
            Return True
        Catch ex As Exception
            MsgBox("MySQL Command Error:" & vbNewLine & Err.Description)
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Runs a statement that returns no rows, with optional parameters. It returns True on success;
    ''' on failure it shows the error, closes the connection and returns False.
    ''' </summary>
    Public Function DBCommand(ByVal cmdStr As String, ParamArray params() As MySqlParameter) As Boolean
        Try
            Database_Use()
            sqlCmd.CommandText = cmdStr
            sqlCmd.Parameters.AddRange(params)
            sqlCmd.Connection = sqlCon
            sqlCmd.ExecuteNonQuery()
            Call DBClose()
            Return True
        Catch ex As Exception
            MsgBox("MySQL Command Error:" & vbNewLine & Err.Description)
            Call DBClose()
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Returns the first column of the first row as a String. The Object is converted by VB rules,
    ''' so an integer 42 comes back as "42". This function does not close the connection; the next
    ''' DBOpen sees it open and reuses it.
    ''' </summary>
    Public Function DBQueryScalar(ByVal cmdStr As String, ParamArray params() As MySqlParameter) As String
        Dim tmpValue As Object

        Try
            Database_Use()
            sqlCmd.CommandText = cmdStr
            sqlCmd.Parameters.AddRange(params)
            sqlCmd.Connection = sqlCon
            tmpValue = sqlCmd.ExecuteScalar
            ' No row, NULL and empty results all come back as an empty string.
            If (tmpValue Is Nothing OrElse System.DBNull.Value.Equals(tmpValue) OrElse tmpValue.Equals(String.Empty)) Then tmpValue = ""

            Return tmpValue
        Catch ex As Exception
            MsgBox("MySQL Command Error:" & vbNewLine & Err.Description)
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Copies every row into sqlDataQuery, row after row, and returns rows times columns. For
    ''' example, 3 rows of 4 columns return 12, and the cell at zero-based row 2, column 1 sits at
    ''' 2*4+1=9. With no rows it returns 0 and leaves the array as the previous query left it.
    ''' </summary>
    Public Function DBQueryReader(cmdStr As String, ParamArray params() As MySqlParameter) As Integer
        Dim sqlType As Boolean = True
        Dim fieldCounts As Integer
        Dim fieldType As String
        Dim fieldData As Object
        Dim indexCount As UInt64

        Try
            Call Database_Use()
            sqlCmd.CommandText = cmdStr
            sqlCmd.Parameters.AddRange(params)
            sqlCmd.Connection = sqlCon
            sqlData = sqlCmd.ExecuteReader
            fieldCounts = sqlData.FieldCount
            Do While (sqlData.Read = True)
                ' The first row allocates exactly fieldCounts slots and discards old contents.
                ' Each later row grows the array by fieldCounts while keeping earlier values; with
                ' 4 columns the upper bound goes 3, 7, 11.
                If sqlType = True Then
                    ReDim sqlDataQuery(fieldCounts - 1)
                    sqlType = False
                Else
                    ReDim Preserve sqlDataQuery(UBound(sqlDataQuery) + fieldCounts)
                End If

                For i = 0 To fieldCounts - 1
                    fieldType = sqlData.GetDataTypeName(i)
                    ' This makes callers get a DateTime for DATE columns; a NULL date is stored as "0" below.
                    If fieldType = "DATE" AndAlso Not sqlData.IsDBNull(i) Then
                        fieldData = sqlData.GetDateTime(i)
                    Else
                        fieldData = sqlData.GetValue(i)
                    End If
                    ' NULL and empty strings both become the string "0", so callers cannot tell
                    ' them apart from a stored zero.
                    If ((System.DBNull.Value.Equals(fieldData) = True) Or (fieldData.Equals(String.Empty) = True)) Then
                        sqlDataQuery(indexCount) = "0"
                    Else
                        sqlDataQuery(indexCount) = fieldData
                    End If
                    indexCount += 1
                Next
            Loop

            Call DBClose()
            Return indexCount
        Catch ex As Exception
            MsgBox(Err.Description)
            ' An error also returns 0, the same count as an empty result.
            If (sqlCon.State = ConnectionState.Open) Then sqlCon.Close()
            Return 0
        End Try
    End Function

    ''' <summary>
    ''' Same as DBQueryReader but takes no parameters and fills sqlDataQuery_Set. Database_Use still
    ''' clears any parameters left on the shared command.
    ''' </summary>
    Public Function DBQueryReader_country(cmdStr As String) As Integer
        Dim sqlType As Boolean = True
        Dim fieldCounts As Integer
        Dim fieldType As String
        Dim fieldData As Object
        Dim indexCount As UInt64

        Try
            Call Database_Use()
            sqlCmd.CommandText = cmdStr
            sqlCmd.Connection = sqlCon
            sqlData = sqlCmd.ExecuteReader
            fieldCounts = sqlData.FieldCount
            Do While (sqlData.Read = True)
                If sqlType = True Then
                    ReDim sqlDataQuery_Set(fieldCounts - 1)
                    sqlType = False
                Else
                    ReDim Preserve sqlDataQuery_Set(UBound(sqlDataQuery_Set) + fieldCounts)
                End If

                For i = 0 To fieldCounts - 1
                    fieldType = sqlData.GetDataTypeName(i)
                    If fieldType = "DATE" AndAlso Not sqlData.IsDBNull(i) Then
                        fieldData = sqlData.GetDateTime(i)
                    Else
                        fieldData = sqlData.GetValue(i)
                    End If
                    If ((System.DBNull.Value.Equals(fieldData) = True) Or (fieldData.Equals(String.Empty) = True)) Then
                        sqlDataQuery_Set(indexCount) = "0"
                    Else
                        sqlDataQuery_Set(indexCount) = fieldData
                    End If
                    indexCount += 1
                Next
            Loop

            Call DBClose()
            Return indexCount
        Catch ex As Exception
            MsgBox(Err.Description)
            If (sqlCon.State = ConnectionState.Open) Then sqlCon.Close()
            Return 0
        End Try
    End Function

    ''' <summary>
    ''' Builds a yyyy-MM-dd string from the local clock with zero padding, so month 3 and day 7
    ''' become "03" and "07".
    ''' </summary>
    Public Function getNowDate() As String
        Return Format(Year(Now()), "0000") & "-" & Format(Month(Now()), "00") & "-" & Format(DateAndTime.Day(Now()), "00")
    End Function
End Module
