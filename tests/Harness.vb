Imports System.Reflection
Imports System.Threading
Imports MySql.Data.MySqlClient
Imports Npgsql

<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' Drives frm_Main as the program joins it: the My.Forms default instance, its own controls and
''' handlers. Message boxes are closed as they open and their texts kept in Messages; a dialog
''' (loginForm) is handed to DialogAction once it shows.
''' </summary>
Public Class Harness
    Implements IDisposable

    Public ReadOnly Form As frm_Main
    Public ReadOnly Messages As New List(Of String)
    Public DialogAction As Action(Of Form)
    ''' <summary>WindowState as the window opens (Mono reads Normal back once it is shown).</summary>
    Public StateAtLoad As FormWindowState
    Private ReadOnly boxCloser As New System.Windows.Forms.Timer With {.Interval = 20}
    Private ReadOnly dialogRunner As New System.Windows.Forms.Timer With {.Interval = 20}
    Private Shared ReadOnly appAssembly As Assembly = GetType(frm_Main).Assembly
    Private Shared ReadOnly myForms As Object = appAssembly.GetType("State_Comparision_Ver_1._0._0.My.MyProject").
        GetProperty("Forms", BindingFlags.Static Or BindingFlags.NonPublic).GetValue(Nothing)
    Private Shared ReadOnly random As New Random()

    Public Sub New()
        AddHandler boxCloser.Tick, AddressOf CloseBoxes
        AddHandler dialogRunner.Tick, AddressOf RunDialog
        boxCloser.Start()
        dialogRunner.Start()
        Form = myForms.frm_Main
        AddHandler Form.Load, Sub() StateAtLoad = Form.WindowState
        Form.Show()
        Pump(200)
    End Sub

    ''' <summary>
    ''' A code that no other test or run uses: the prefix, then random letters and digits (or digits
    ''' only) up to the given length.
    ''' </summary>
    Public Shared Function NewCode(prefix As String, length As Integer, Optional digitsOnly As Boolean = False) As String
        Dim chars = If(digitsOnly, "0123456789", "0123456789ABCDEFGHIJKLMNOPQRSTUVWXYZ")
        Dim code = prefix
        Do While code.Length < length
            code &= chars(random.Next(chars.Length))
        Loop
        Return code
    End Function

    Private Sub CloseBoxes(sender As Object, e As EventArgs)
        For Each f As Form In Application.OpenForms.Cast(Of Form).ToList()
            If f.GetType().Name = "MessageBoxForm" Then
                Messages.Add(f.GetType().GetField("msgbox_text", BindingFlags.Instance Or BindingFlags.NonPublic).GetValue(f))
                f.Close()
            End If
        Next
    End Sub

    Private Sub RunDialog(sender As Object, e As EventArgs)
        If DialogAction Is Nothing Then Return
        For Each f As Form In Application.OpenForms.Cast(Of Form).ToList()
            If f.Modal AndAlso f.GetType().Name <> "MessageBoxForm" AndAlso f.Visible Then
                Dim act = DialogAction
                DialogAction = Nothing
                act(f)
                Return
            End If
        Next
    End Sub

    Public Shared Sub Pump(ms As Integer, Optional until As Func(Of Boolean) = Nothing)
        Dim stopAt = Now.AddMilliseconds(ms)
        Do While Now < stopAt AndAlso (until Is Nothing OrElse Not until())
            Application.DoEvents()
            Thread.Sleep(5)
        Loop
    End Sub

    ''' <summary>A control or other member of a form, by name.</summary>
    Public Shared Function Member(Of T)(target As Object, name As String) As T
        Dim flags = BindingFlags.Instance Or BindingFlags.NonPublic Or BindingFlags.Public
        Dim prop = target.GetType().GetProperty(name, flags)
        If prop IsNot Nothing Then Return prop.GetValue(target)
        Return target.GetType().GetField(name, flags).GetValue(target)
    End Function

    Public Function Ctl(Of T As Control)(name As String) As T
        Return Member(Of T)(Form, name)
    End Function

    Public Function Text(name As String) As String
        Return Ctl(Of Control)(name).Text
    End Function

    ''' <summary>Calls a handler or other method of a form by name.</summary>
    Public Shared Function Invoke(target As Object, name As String, ParamArray args() As Object) As Object
        Return target.GetType().GetMethod(name, BindingFlags.Instance Or BindingFlags.NonPublic Or BindingFlags.Public).Invoke(target, args)
    End Function

    Public Sub Press(handler As String, Optional sender As Object = Nothing)
        Invoke(Form, handler, If(sender, Form), EventArgs.Empty)
        Pump(50)
    End Sub

    ''' <summary>
    ''' Sends a code into 코드번호 as a scanner does, one character at a time, and waits for the
    ''' search that barTimer starts by itself.
    ''' </summary>
    Public Sub Scan(code As String)
        Dim box = Ctl(Of TextBox)("txbStateRead")
        For Each c In code
            box.AppendText(c)
        Next
        Dim timer = Member(Of System.Windows.Forms.Timer)(Form, "barTimer")
        Pump(10000, Function() Not timer.Enabled)
        Pump(50)
    End Sub

    ''' <summary>Presses Login and answers loginForm with the pair; a refused pair is cancelled.</summary>
    Public Sub Login(userId As String, password As String)
        DialogAction = Sub(f)
                           Member(Of TextBox)(f, "txbUserID").Text = userId
                           Member(Of TextBox)(f, "txbUserPW").Text = password
                           Invoke(f, "OK_Click", f, EventArgs.Empty)
                           If f.DialogResult = DialogResult.None Then Invoke(f, "Cancel_Click", f, EventArgs.Empty)
                       End Sub
        Press("btnLogin_Click")
        ' Mono does not end a second modal run of the same instance, so each login gets its own.
        CallByName(myForms, "loginForm", CallType.Set, New Object() {Nothing})
    End Sub

    ''' <summary>Logs in as a MES user that this call creates.</summary>
    Public Sub LoginToMes()
        Dim user = Harness.NewCode("packer", 12)
        AddMesUser(user, "pw-" & user)
        Login(user, "pw-" & user)
    End Sub

    ''' <summary>The texts of the rows that a list panel shows, one array of cells a row.</summary>
    Public Function Rows(panel As String, prefixes As String()) As List(Of String())
        Dim p = Ctl(Of Panel)(panel)
        Dim result As New List(Of String())
        Dim i = 0
        Do While p.Controls.ContainsKey(prefixes(0) & i)
            result.Add(prefixes.Select(Function(n) p.Controls(n & i).Text).ToArray())
            i += 1
        Loop
        Return result
    End Function

    Public Sub Dispose() Implements IDisposable.Dispose
        boxCloser.Stop()
        dialogRunner.Stop()
        CallByName(myForms, "frm_Main", CallType.Set, New Object() {Nothing})
        Pump(50)
    End Sub

    Public Shared Sub MySql(sql As String, ParamArray values() As Object)
        MySqlRows(sql, values)
    End Sub

    ''' <summary>The rows of a MySQL query, every value as text ("" for NULL).</summary>
    Public Shared Function MySqlRows(sql As String, ParamArray values() As Object) As List(Of String())
        Return Rows(New MySqlConnection("Server=" & Environment.GetEnvironmentVariable("MYSQL_HOST") & ";user=root;password=YOUR_PASSWORD;"), sql, values)
    End Function

    Public Shared Function PgRows(sql As String, ParamArray values() As Object) As List(Of String())
        Return Rows(New NpgsqlConnection("Host=" & Environment.GetEnvironmentVariable("PG_HOST") & ";Username=YOUR_USERNAME;Password=YOUR_PASSWORD;Database=mes-taltetec"), sql, values)
    End Function

    ''' <summary>Runs sql with @p0, @p1... on a new connection and gives its rows as text.</summary>
    Private Shared Function Rows(con As Data.Common.DbConnection, sql As String, values() As Object) As List(Of String())
        Dim result As New List(Of String())
        Using con
            con.Open()
            Using cmd = con.CreateCommand()
                cmd.CommandText = sql
                For i = 0 To values.Length - 1
                    Dim param = cmd.CreateParameter()
                    param.ParameterName = "p" & i
                    param.Value = values(i)
                    cmd.Parameters.Add(param)
                Next
                Using reader = cmd.ExecuteReader()
                    While reader.Read()
                        result.Add(Enumerable.Range(0, reader.FieldCount).Select(Function(c) If(reader.IsDBNull(c), "", reader.GetValue(c).ToString())).ToArray())
                    End While
                End Using
            End Using
        End Using
        Return result
    End Function
End Class
