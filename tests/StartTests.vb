''' <summary>
''' StartTests opens the window through the harness and checks its title, that it was maximized at
''' load, its default mode and check boxes, and that the clock label changes within 2.5 s without
''' any message. ExitTests instead starts the built program as its own process under mono. It finds
''' the visible window with xdotool, clicks a fixed point in it, and expects the process to end
''' within 10 s with exit code 0.
''' </summary>
Public Class StartTests
    <Fact>
    Public Sub WindowOpensWithItsDefaults()
        Using h As New Harness()
            Assert.Equal("WELNODEX Mapping Or Search Program Ver. 1.3.0", h.Form.Text)
            Assert.Equal(FormWindowState.Maximized, h.StateAtLoad)
            Assert.True(h.Ctl(Of RadioButton)("rdbState").Checked)
            Assert.True(h.Ctl(Of CheckBox)("ckbBarcode").Checked)
            Assert.True(h.Ctl(Of CheckBox)("ckbAuto").Checked)
            Assert.False(h.Ctl(Of CheckBox)("ckbAPIUse").Checked)
            Assert.False(h.Ctl(Of CheckBox)("ckbPostgre").Checked)
            Dim first = h.Text("lblTime")
            Harness.Pump(2500, Function() h.Text("lblTime") <> first)
            Assert.NotEqual(first, h.Text("lblTime"))
            Assert.Empty(h.Messages)
        End Using
    End Sub
End Class

Public Class ExitTests
    <Fact>
    Public Sub ExitButtonEndsTheStartedProgram()
        Dim program = Diagnostics.Process.Start("mono", """" & GetType(frm_Main).Assembly.Location & """")
        Try
            ' timeout caps the synchronous window search at 30 s. The first output line is the
            ' window id.
            Dim window = Run("timeout", "30 xdotool search --sync --onlyvisible --name WELNODEX").Split(ControlChars.Lf)(0)
            Harness.Pump(1000)
            ' The click goes to a fixed offset inside the found window.
            Run("xdotool", "mousemove --window " & window & " 1770 38 click 1")
            Assert.True(program.WaitForExit(10000))
            Assert.Equal(0, program.ExitCode)
        Finally
            ' Killing a process that is still running keeps a failed test from leaving the program
            ' open.
            If Not program.HasExited Then program.Kill()
        End Try
    End Sub

    Private Shared Function Run(file As String, args As String) As String
        ' Redirecting output requires UseShellExecute to be False.
        Dim info As New Diagnostics.ProcessStartInfo(file, args) With {.RedirectStandardOutput = True, .UseShellExecute = False}
        Using p = Diagnostics.Process.Start(info)
            Dim output = p.StandardOutput.ReadToEnd()
            p.WaitForExit()
            Return output.Trim()
        End Using
    End Function
End Class
