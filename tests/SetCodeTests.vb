''' <summary>데이터맵핑 of orders that hold set codes (PK...), split into their parts.</summary>
Public Class SetCodeTests
    ''' <summary>
    ''' The order holds a PK set code and the plain 10-mask item. The map panel lists the set's
    ''' parts (set once, 5-mask twice) and then the plain item. After packing and invoice, the rows
    ''' are saved per part and plain item, not under the PK code, sorted by item code.
    ''' </summary>
    <Fact>
    Public Sub SetIsSavedAsItsPartsBesideThePlainItem()
        AddConsumables()
        Dim serial = AddSetSerial("E", "SET-E", 300, 200)
        Dim pk = Harness.NewCode("PK", 10)
        AddSetParts(pk, New Object() {"SET-E", 1}, New Object() {Mask5, 2})
        Dim packing = Harness.NewCode("P", 12)
        ' The packing holds 2 of the 5-mask and 1 of the 10-mask, matching the parts plus the
        ' plain item.
        AddPacking(packing, serial, 2, 1)
        Dim slip = Harness.NewCode("E040221", 13)
        AddOrder(slip, Nothing, New Object() {pk, "선물 세트", 1, 0, 0}, New Object() {Mask10, "마스크 10매", 1, 0, 0})
        Using h As New Harness()
            h.Ctl(Of RadioButton)("rdbMap").Checked = True
            h.Scan(slip)
            Assert.Equal({"세트 SET-E", "마스크 5매", "마스크 10매"}, h.Rows("pnMapStProd", {"txbMapName"}).Select(Function(r) r(0)))
            h.Scan(packing)
            h.Scan("312345678")
            Assert.Empty(h.Messages)
            Assert.Equal({New String() {Mask10, "1", "312345678", packing, "", "release", Today()},
                          New String() {Mask5, "2", "312345678", packing, "", "release", Today()},
                          New String() {"SET-E", "1", "312345678", packing, serial, "release", Today()}}, OrderRows(slip))
        End Using
    End Sub

    <Fact>
    Public Sub SetWithoutPartsIsRefused()
        Dim slip = Harness.NewCode("E040221", 13)
        ' A PK code with no parts rows is refused with the set-data message, and the mapping
        ' header stays "N/A".
        AddOrder(slip, Nothing, New Object() {Harness.NewCode("PK", 10), "빈 세트", 1, 0, 0})
        Using h As New Harness()
            h.Ctl(Of RadioButton)("rdbMap").Checked = True
            h.Scan(slip)
            Assert.Equal({"해당 세트 코드에 대한 데이터가 존재하지 않습니다."}, h.Messages)
            Assert.Equal("N/A", h.Text("txbMapState"))
        End Using
    End Sub
End Class
