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
