Imports Newtonsoft.Json
Imports Newtonsoft.Json.Linq

Public Class loginForm
    Dim formName As String = " Login"
    Dim apiLoginURL As String = "auths/token"

    Private Sub loginForm_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Me.Text = frm_Main.programName & formName
        txbUserID.Focus()
    End Sub

    Private Sub OK_Click(sender As Object, e As EventArgs) Handles OK.Click
        ' Spaces are stripped before the empty check, so an ID made only of spaces is rejected;
        ' tabs and other whitespace are not stripped.
        If txbUserID.Text.Replace(" ", "") = "" Then
            MsgBox("아이디를 입력하여 주십시오.", vbExclamation)
            txbUserID.Focus()
            Exit Sub
        End If

        If txbUserPW.Text.Replace(" ", "") = "" Then
            MsgBox("비밀번호를 입력하여 주십시오.", vbExclamation)
            txbUserPW.Focus()
            Exit Sub
        End If

        ' When the request returns True, the form closes with DialogResult OK, so the caller can
        ' tell a login apart from Cancel; otherwise the form stays open.
        If loginAPIRequest(txbUserID.Text, txbUserPW.Text, apiLoginURL) = True Then
            Me.DialogResult = Windows.Forms.DialogResult.OK
            Me.Close()
            Exit Sub
        End If

        ' The form stays open after a failed attempt, and the user can retry starting from the ID
        ' box.
        txbUserID.Focus()
    End Sub
    Private Sub Cancel_Click(sender As Object, e As EventArgs) Handles Cancel.Click
        Me.DialogResult = Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub

End Class
