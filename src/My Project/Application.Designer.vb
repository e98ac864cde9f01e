Namespace My

    ''' <summary>
    ''' The program's start: the compiler's My template supplies Main, which runs this application
    ''' with frm_Main as its main form.
    ''' </summary>
    Partial Friend Class MyApplication

        Protected Overrides Sub OnCreateMainForm()
            Me.MainForm = Global.State_Comparision_Ver_1._0._0.frm_Main
        End Sub
    End Class
End Namespace
