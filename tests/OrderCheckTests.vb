''' <summary>출하내용확인 by slip code from MySQL, modify and remove, scanner input, reset.</summary>
Public Class OrderCheckTests
    ''' <summary>
    ''' These are stems of the per-row textbox names. Each row's controls take the stem plus its row
    ''' index, as txbProdCount1 for the second row.
    ''' </summary>
    Private Shared ReadOnly ProdCells As String() = {"txbProdName", "txbProdCount", "txbProdFace", "txbProdEye"}

    Private Shared Function NewOrder() As String
        ' Each call makes a new slip code with the prefix the window accepts. Two items give two
        ' rows: a set with face and eye counts, and a gel with 0 and 0.
        Dim slip = Harness.NewCode("E040221", 13)
        AddOrder(slip, Nothing, New Object() {"IT-A", "리프팅 세트", 1, 300, 200}, New Object() {"IT-B", "수분 젤", 2, 0, 0})
        Return slip
    End Function

    <Fact>
    Public Sub SlipCodeShowsHeaderAndOneRowPerItem()
        Dim slip = NewOrder()
        Using h As New Harness()
            h.Scan(slip)
            Assert.Empty(h.Messages)
            Assert.Equal({slip, "CU-42", "김하나", "한빛상사", "문 앞", "서울시 중구 세종대로 1"},
                         {h.Text("txbChkState"), h.Text("txbChkCode"), h.Text("txbChkOrderer"), h.Text("txbChkAcc"), h.Text("txbChkRefer"), h.Text("txbChkAD")})
            Assert.StartsWith("2026-12-01", h.Text("txbChkDate"))
            ' Rows come in insertion order, IT-A then IT-B.
            Dim rows = h.Rows("pnProdInfo", ProdCells)
            Assert.Equal(2, rows.Count)
            Assert.Equal({"리프팅 세트", "1", "300", "200"}, rows(0))
            Assert.Equal({"수분 젤", "2", "0", "0"}, rows(1))

            Dim undated = NewOrder()
            ' A NULL order date still loads the slip without a message. The date box shows "0".
            Harness.MySql("UPDATE " & OrderTbl & " SET `Date` = NULL WHERE Order_Code = @p0", undated)
            h.Scan(undated)
            Assert.Empty(h.Messages)
            Assert.Equal({undated, "0"}, {h.Text("txbChkState"), h.Text("txbChkDate")})
        End Using
    End Sub

    ''' <summary>
    ''' Two refusals with different messages: a code with the right prefix but no rows, then a code
    ''' whose prefix is wrong.
    ''' </summary>
    <Fact>
    Public Sub UnknownSlipAndCodeWithoutPrefixAreRefused()
        Using h As New Harness()
            h.Scan(Harness.NewCode("E040221", 13))
            h.Scan("X" & Harness.NewCode("", 12))
            Assert.Equal({"데이터가 존재하지 않습니다. 데이터를 확인하여 주십시오.",
                          "전표번호 양식과 맞지 않습니다. 전표번호를 확인하여 주십시오."}, h.Messages)
            ' A refused code leaves the product panel empty.
            Assert.Empty(h.Rows("pnProdInfo", ProdCells))
        End Using
    End Sub

    <Fact>
    Public Sub ModifyChangesOnlyThatRowAndRemoveHidesTheItem()
        Dim slip = NewOrder()
        Using h As New Harness()
            h.Scan(slip)
            Dim panel = h.Ctl(Of Panel)("pnProdInfo")
            ' The double-click enters modify mode. Row 1 is IT-B, so only IT-B's count, face and
            ' eye change in MySQL while IT-A keeps 1, 300, 200.
            h.Press("lbProdMdf_DoubleClick")
            panel.Controls("txbProdCount1").Text = "3"
            panel.Controls("txbProdFace1").Text = "150"
            panel.Controls("txbProdEye1").Text = "90"
            h.Press("ModifyClick", panel.Controls("btnModify1"))
            Assert.Equal({"수정 완료"}, h.Messages)
            Assert.Equal({"1", "300", "200"}, Harness.MySqlRows("SELECT Item_Count, Apply_Face, Apply_Eye FROM " & OrderTbl & " WHERE Order_Code = @p0 AND Item_Code = 'IT-A'", slip)(0))
            Assert.Equal({"3", "150", "90"}, Harness.MySqlRows("SELECT Item_Count, Apply_Face, Apply_Eye FROM " & OrderTbl & " WHERE Order_Code = @p0 AND Item_Code = 'IT-B'", slip)(0))

            ' Remove mode. Removing row 0 does not delete IT-A: its Order_Code is rewritten to
            ' "null_" plus the slip. The slip then shows only the gel row.
            h.Press("lbProdRmv_DoubleClick")
            h.Press("DeleteClick", panel.Controls("btnRemove0"))
            Assert.Equal("삭제 완료", h.Messages.Last())
            Assert.Equal({"IT-A"}, Harness.MySqlRows("SELECT Item_Code FROM " & OrderTbl & " WHERE Order_Code = @p0", "null_" & slip).Select(Function(r) r(0)))
            Dim rows = h.Rows("pnProdInfo", ProdCells)
            Assert.Single(rows)
            Assert.Equal("수분 젤", rows(0)(0))
        End Using
    End Sub

    <Fact>
    Public Sub ScannedSlipIsSearchedWithoutAnyButton()
        Dim slip = NewOrder()
        Using h As New Harness()
            Dim box = h.Ctl(Of TextBox)("txbStateRead")
            ' Characters are appended one at a time and no button is pressed. The header is still
            ' empty right after, so the search runs later; Pump waits up to 5000 ms for it.
            For Each c In slip
                box.AppendText(c)
            Next
            Assert.Equal("", h.Text("txbChkState"))
            Harness.Pump(5000, Function() h.Text("txbChkState") <> "")
            Assert.Equal(slip, h.Text("txbChkState"))
            Assert.Equal(2, h.Rows("pnProdInfo", ProdCells).Count)

            ' A click on the box, still showing the code, before the next scan.
            Harness.Invoke(box, "OnClick", New MouseEventArgs(MouseButtons.Left, 1, 10, 10, 0))
            Dim other = NewOrder()
            h.Scan(other)
            Assert.Empty(h.Messages)
            Assert.Equal(other, h.Text("txbChkState"))
        End Using
    End Sub

    <Fact>
    Public Sub ResetClearsHeaderAndRows()
        Dim slip = NewOrder()
        Using h As New Harness()
            h.Scan(slip)
            h.Press("btnReset_Click")
            ' Concatenating the four texts checks that all are empty in one assert. The scan box
            ' is cleared too.
            Assert.Equal("", h.Text("txbChkState") & h.Text("txbChkOrderer") & h.Text("txbChkAD") & h.Text("txbStateRead"))
            Assert.Empty(h.Rows("pnProdInfo", ProdCells))
        End Using
    End Sub
End Class
