''' <summary>
''' Packings: 출하내용확인 by packing code, and 데이터맵핑 전표+패킹+송장 and 전표+송장 from MySQL.
''' </summary>
Public Class PackingTests
    ''' <summary>
    ''' These are the name stems of the packing panel's per-row textboxes, read like the product
    ''' rows.
    ''' </summary>
    Private Shared ReadOnly PackCells As String() = {"txbPackName", "txbPackCount", "txbPackFace", "txbPackEye"}

    ''' <summary>An order of one set product and two masks, and a packing that holds them.</summary>
    Private Shared Function NewShipment(color As String, ByRef packing As String, ByRef serial As String) As String
        ' The order matches the packing: the set serial with 2 masks (Mask5Cnt 2) against the set
        ' once and the 5-mask consumable twice.
        AddConsumables()
        Dim item = "SET-" & color
        serial = AddSetSerial(color, item, 300, 200)
        packing = Harness.NewCode("P", 12)
        AddPacking(packing, serial, 2)
        Dim slip = Harness.NewCode("E040221", 13)
        AddOrder(slip, Nothing, New Object() {item, "리프팅 세트", 1, 300, 200}, New Object() {Mask5, "마스크 5매", 2, 0, 0})
        Return slip
    End Function

    Private Shared Sub MapMode(h As Harness)
        h.Ctl(Of RadioButton)("rdbMap").Checked = True
        ' A 50 ms pump lets the window handle the mode change before the first scan.
        Harness.Pump(50)
    End Sub

    <Fact>
    Public Sub PackingCodeShowsLinkedOrderAndPackedProducts()
        Dim packing As String = Nothing, serial As String = Nothing
        Dim slip = NewShipment("A", packing, serial)
        Dim unlinked = Harness.NewCode("P", 12)
        AddPacking(unlinked, serial, 0)
        ' Linking the slip's rows to the packing code is what lets a packing scan find its order.
        Harness.MySql("UPDATE " & OrderTbl & " SET Packing_Code = @p0 WHERE Order_Code = @p1", packing, slip)
        Using h As New Harness()
            h.Scan(packing)
            Assert.Empty(h.Messages)
            Assert.Equal(slip, h.Text("txbChkState"))
            Assert.Equal("김하나", h.Text("txbChkOrderer"))
            ' The set's name comes from its list entry ("세트 " plus the item code). The mask row
            ' comes from the packing's Mask5Cnt, with 0 and 0.
            Assert.Equal({New String() {"세트 SET-A", "1", "300", "200"}, New String() {"마스크 5매", "2", "0", "0"}},
                         h.Rows("pnProdInfo", {"txbProdName", "txbProdCount", "txbProdFace", "txbProdEye"}))
            ' The unlinked packing holds the same serial but no masks. It shows "N/A" as slip and
            ' a single set row.
            h.Scan(unlinked)
            Assert.Equal("N/A", h.Text("txbChkState"))
            Assert.Single(h.Rows("pnProdInfo", {"txbProdName"}))

            ' A single face cartridge (model 1, type 1) shows its own shot count; one that has no
            ' count is refused.
            Harness.MySql("DELETE FROM telranorTesterDB.telranorProdList WHERE ProdCode = '11A'")
            Harness.MySql("INSERT INTO telranorTesterDB.telranorProdList VALUES ('CART-A', '11A', '페이스 카트리지', 150, 0)")
            Dim cart = Harness.NewCode("11", 10) & "A1"
            ' The cartridge serial gets a count row of 150, so the packing shows it as one product
            ' with face 150 and eye 0.
            Harness.MySql("INSERT INTO telranorTesterDB.telranorCartridgeTbl VALUES (@p0, 150)", cart)
            Dim cartPacking = Harness.NewCode("P", 12)
            AddPacking(cartPacking, cart, 0)
            Dim uncounted = Harness.NewCode("P", 12)
            ' This cartridge serial has no count row, so scanning its packing is refused with the
            ' unknown-shot-count message.
            AddPacking(uncounted, Harness.NewCode("11", 10) & "A1", 0)
            h.Scan(cartPacking)
            Assert.Equal({New String() {"페이스 카트리지", "1", "150", "0"}}, h.Rows("pnProdInfo", {"txbProdName", "txbProdCount", "txbProdFace", "txbProdEye"}))
            Assert.Empty(h.Messages)
            h.Scan(uncounted)
            Assert.Equal({"단일 제품의 샷 수를 알 수 없습니다."}, h.Messages)
        End Using
    End Sub

    <Fact>
    Public Sub SlipPackingInvoiceSavesTheShipment()
        Dim packing As String = Nothing, serial As String = Nothing
        Dim slip = NewShipment("B", packing, serial)
        Using h As New Harness()
            MapMode(h)
            ' In map mode the slip goes to the mapping header instead of the check panel.
            h.Scan(slip)
            Assert.Equal(slip, h.Text("txbMapState"))
            h.Scan(packing)
            Assert.Equal(2, h.Rows("pnMapPkProd", PackCells).Count)
            ' With auto on (the default), the invoice scan saves at once. Both rows get the
            ' invoice, the packing, the set row's serial, release state and today's shipment date.
            h.Scan("612345678901")
            Assert.Empty(h.Messages)
            Assert.Equal("등록완료", h.Text("txbStateRead"))
            Assert.Equal({New String() {Mask5, "2", "612345678901", packing, "", "release", Today()},
                          New String() {"SET-B", "1", "612345678901", packing, serial, "release", Today()}}, OrderRows(slip))
            ' Rescanning a saved slip is refused as already registered.
            h.Scan(slip)
            Assert.Equal({"이미 등록 완료된 데이터 입니다."}, h.Messages)
        End Using
    End Sub

    <Fact>
    Public Sub SlipInvoiceOnAFreshWindowSavesTheInvoice()
        Dim slip = Harness.NewCode("E040221", 13)
        ' The order is already in release state. On a fresh window, invoice-only mode still
        ' accepts the slip, enables the invoice box and saves the invoice into its row.
        AddOrder(slip, "release", New Object() {"IT-C", "수분 젤", 1, 0, 0})
        Using h As New Harness()
            MapMode(h)
            h.Ctl(Of RadioButton)("rdbStateInv").Checked = True
            h.Scan(slip)
            Assert.Empty(h.Messages)
            Assert.True(h.Ctl(Of TextBox)("txbInv").Enabled)
            h.Scan("412345678")
            Assert.Empty(h.Messages)
            Assert.Equal("412345678", OrderRows(slip)(0)(2))
        End Using
    End Sub

    <Fact>
    Public Sub WithoutAutoTheButtonSavesOnPress()
        Dim packing As String = Nothing, serial As String = Nothing
        Dim slip = NewShipment("C", packing, serial)
        Using h As New Harness()
            MapMode(h)
            ' With auto off, the invoice scan only fills the form and turns the search button into
            ' the register button. Nothing is saved until it is pressed.
            h.Ctl(Of CheckBox)("ckbAuto").Checked = False
            h.Scan(slip)
            h.Scan(packing)
            h.Scan("512345678")
            Assert.Equal("등 록", h.Text("btnSearch"))
            Assert.Equal("", OrderRows(slip)(0)(2))
            h.Press("btnSearch_Click")
            Assert.Equal("등록완료", h.Text("txbStateRead"))
            Assert.Equal("512345678", OrderRows(slip)(0)(2))
        End Using
    End Sub

    ''' <summary>
    ''' One window meets each refusal in turn, and Messages.Skip(3) keeps the three earlier messages
    ''' apart from the invoice ones. No row of the slip may end with an invoice or release state.
    ''' </summary>
    <Fact>
    Public Sub MismatchedOrLinkedPackingsAndBadInvoicesAreRefused()
        Dim packing As String = Nothing, serial As String = Nothing
        Dim slip = NewShipment("D", packing, serial)
        Dim otherMasks = Harness.NewCode("P", 12)
        ' The packing holds the same serial with 3 masks against the order's 2, so it fails on the
        ' total count.
        AddPacking(otherMasks, serial, 3)
        Dim linked = Harness.NewCode("P", 12)
        AddPacking(linked, serial, 2)
        AddOrder(Harness.NewCode("E040221", 13), "release", New Object() {"IT-D", "수분 젤", 1, 0, 0})
        ' The IT-D order row now points at this packing, which makes it linked to a customer
        ' already.
        Harness.MySql("UPDATE " & OrderTbl & " SET Packing_Code = @p0 WHERE Item_Code = 'IT-D'", linked)
        ' A product listed also as a consumable (index 1): its packing holds two equal rows of it,
        ' while the order wants it and another item once each.
        Dim gel = Harness.NewCode("GEL-", 10)
        ' The consumable at index 1 is now the gel item. A gel product list entry under ProdCode
        ' 50Q is added as well.
        Harness.MySql("UPDATE telranorTesterDB.telranorComponentTbl SET ItemCode = @p0 WHERE ProdCode = '1'", gel)
        Harness.MySql("DELETE FROM telranorTesterDB.telranorProdList WHERE ProdCode = '50Q'")
        Harness.MySql("INSERT INTO telranorTesterDB.telranorProdList VALUES (@p0, '50Q', '수분 젤', 0, 0)", gel)
        Dim twoGels = Harness.NewCode("P", 12)
        ' A gel serial plus Mask10Cnt 1 gives two equal gel rows. The order wants gel once and
        ' IT-Z once, so the packing holds a product the order does not want.
        AddPacking(twoGels, Harness.NewCode("50", 10) & "Q1", 0, 1)
        Dim gelSlip = Harness.NewCode("E040221", 13)
        AddOrder(gelSlip, Nothing, New Object() {gel, "수분 젤", 1, 0, 0}, New Object() {"IT-Z", "빗", 1, 0, 0})
        Using h As New Harness()
            MapMode(h)
            h.Scan(gelSlip)
            h.Scan(twoGels)
            h.Scan(slip)
            h.Scan(otherMasks)
            Assert.Equal({"맞지 않는 제품이 포장되어 있습니다. 확인하여 주십시오.", "전체 수량이 맞지 않습니다."}, h.Messages)
            ' The mismatch turns the packing group box red.
            Assert.Equal(Color.Red, h.Ctl(Of GroupBox)("gbMapPkInfo").BackColor)
            h.Scan(linked)
            Assert.Equal("이미 고객과 연결된 제품입니다.", h.Messages.Last())
            h.Scan(packing)
            ' The first invoice is refused for its form. The second has a valid form but no
            ' courier matches it.
            h.Scan("12345")
            h.Scan("712345678")
            Assert.Equal({"양식에 맞지 않는 송장번호입니다.", "형식에 맞는 택배사가 존재하지 않습니다."}, h.Messages.Skip(3))
            Assert.True(OrderRows(slip).All(Function(r) r(2) = "" And r(5) = ""))
        End Using
    End Sub

    <Fact>
    Public Sub SerialOfAnUnlistedProductIsRefused()
        AddConsumables()
        Harness.MySql("DELETE FROM telranorTesterDB.telranorProdList WHERE ProdCode = '10Z'")
        Dim serial = Harness.NewCode("10", 10) & "Z1"
        ' The serial has cartridges with counts but no product list entry for ProdCode 10Z.
        Harness.MySql("INSERT INTO telranorTesterDB.telranorProductTbl VALUES (@p0, @p1, @p2)", serial, serial & "1", serial & "2")
        Harness.MySql("INSERT INTO telranorTesterDB.telranorCartridgeTbl VALUES (@p0, 300), (@p1, 200)", serial & "1", serial & "2")
        Dim packing = Harness.NewCode("P", 12)
        AddPacking(packing, serial, 0)
        Using h As New Harness()
            h.Scan(packing)
            ' The refusal names the serial in brackets and turns the scan box red.
            Assert.Equal({"제품 목록에 없는 제품입니다. (" & serial & ")"}, h.Messages)
            Assert.Equal(Color.Red, h.Ctl(Of TextBox)("txbStateRead").BackColor)
        End Using
    End Sub
End Class
