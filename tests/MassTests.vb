''' <summary>대량 맵핑: one slip of sets, then a packing and a label for each set.</summary>
Public Class MassTests
    ''' <summary>A set code whose parts are a set product and two masks, and two packings of it.</summary>
    Private Shared Function NewSets(color As String, packings As String(), serials As String()) As String
        ' Fills index 0 and 1 of the caller's arrays, so they must be declared with upper bound 1.
        ' Each serial is a "SET-" & color product packed under a new packing code with a count of
        ' 2.
        AddConsumables()
        Dim pk = Harness.NewCode("PK", 10)
        For i = 0 To 1
            serials(i) = AddSetSerial(color, "SET-" & color, 300, 200)
            packings(i) = Harness.NewCode("P", 12)
            AddPacking(packings(i), serials(i), 2)
        Next
        ' The parts list wants one set product and two Mask5. A packing's count must match that,
        ' so the packing of 3 in MismatchedPacking… is refused.
        AddSetParts(pk, New Object() {"SET-" & color, 1}, New Object() {Mask5, 2})
        Return pk
    End Function

    ''' <summary>A MES slip of two outflows, each one of the sets that NewSets makes.</summary>
    Private Shared Function NewMesSets(color As String, packings As String(), serials As String(), ByRef ids As List(Of Integer)) As String
        Dim pk = NewSets(color, packings, serials)
        Dim slip = MesSlip()
        ' Both outflows carry the same set code, a quantity of 1 and the state "registered". ids
        ' holds their IDs in that order.
        ids = AddMesOrder(slip, New Object() {pk, "선물 세트", 1, "registered"}, New Object() {pk, "선물 세트", 1, "registered"})
        Return slip
    End Function

    ''' <summary>
    ''' packings and labels are paired by index, and each packing is scanned just before its label.
    ''' Passing fewer packings than the slip has sets leaves the slip part-done.
    ''' </summary>
    Private Shared Sub ShipSets(h As Harness, slip As String, packings As String(), labels As String())
        h.Ctl(Of RadioButton)("rdbMass").Checked = True
        h.Scan(slip)
        For i = 0 To packings.Length - 1
            h.Scan(packings(i))
            h.Scan(labels(i))
        Next
    End Sub

    <Fact>
    Public Sub TwoSetsWithoutTheMesAreRecordedOnTheSlip()
        Dim packings(1) As String, serials(1) As String
        Dim pk = NewSets("K", packings, serials)
        ' Slips are 13 characters long and start with E040221. Labels are 12 digits.
        Dim slip = Harness.NewCode("E040221", 13)
        AddOrder(slip, Nothing, New Object() {pk, "선물 세트", 1, 0, 0}, New Object() {pk, "선물 세트", 1, 0, 0})
        Dim labels = {Harness.NewCode("7", 12, True), Harness.NewCode("7", 12, True)}
        Dim left = Harness.NewCode("E040221", 13)
        AddOrder(left, Nothing, New Object() {pk, "선물 세트", 1, 0, 0}, New Object() {pk, "선물 세트", 1, 0, 0})
        Using h As New Harness()
            ' A slip left after one of its two sets: the next slip starts its count again.
            ShipSets(h, left, {packings(0)}, {Harness.NewCode("7", 12, True)})
            ShipSets(h, slip, packings, labels)
            Assert.Empty(h.Messages)
            Assert.Equal("등록완료", h.Text("txbStateRead"))
            Assert.Equal({"2", "2", "0"}, {h.Text("txbRequest"), h.Text("txbWork"), h.Text("txbLeftOver")})
            Assert.NotEqual("00:00:00", h.Text("lbTimeEnd"))
            ' Each label must land on the row with its own packing and serial. Both sides are
            ' sorted by label, since the row order is not fixed.
            Assert.Equal({New String() {pk, "1", labels(0), packings(0), serials(0), "release", Today()},
                          New String() {pk, "1", labels(1), packings(1), serials(1), "release", Today()}}.OrderBy(Function(r) r(2)),
                         OrderRows(slip).OrderBy(Function(r) r(2)))
            ' Scanning a slip whose sets all have labels again gives exactly this one message.
            h.Scan(slip)
            Assert.Equal({"이미 송장 등록이 되어있는 제품이 존재합니다."}, h.Messages)
        End Using
    End Sub

    <Fact>
    Public Sub TwoSetsThroughTheMesPutEachOutflow()
        Dim packings(1) As String, serials(1) As String, ids As List(Of Integer) = Nothing
        Dim slip = NewMesSets("L", packings, serials, ids)
        Dim labels = {Harness.NewCode("8", 12, True), Harness.NewCode("8", 12, True)}
        Using h As New Harness()
            h.LoginToMes()
            ShipSets(h, slip, packings, labels)
            Assert.Empty(h.Messages)
            ' Each outflow ends up released with its own serial and label.
            Assert.Equal({"released", "1", serials(0), labels(0)}, Outflow(ids(0)))
            Assert.Equal({"released", "1", serials(1), labels(1)}, Outflow(ids(1)))
            ' The second set's rows sit under slip & "/2": a Mask5 row of 2 with no serial and the
            ' set row with its serial, both carrying the second label.
            Assert.Equal({New String() {Mask5, "2", labels(1), packings(1), "", "release", Today()},
                          New String() {"SET-L", "1", labels(1), packings(1), serials(1), "release", Today()}}, OrderRows(slip & "/2"))
        End Using
    End Sub

    <Fact>
    Public Sub FailedInsertThroughTheMesEndsInFailureAndPutsNothing()
        Dim packings(1) As String, serials(1) As String, ids As List(Of Integer) = Nothing
        Dim slip = NewMesSets("N", packings, serials, ids)
        Using h As New Harness()
            h.LoginToMes()
            ShipSets(h, slip, {packings(0)}, {Harness.NewCode("8", 12, True)})
            h.Scan(packings(1))
            ' Until the trigger is dropped in Finally, every insert into OrderTbl fails, so the
            ' second label's scan cannot be recorded. Dropping it keeps later tests working.
            Harness.MySql("CREATE TRIGGER telranorOrderDB.refuse_insert BEFORE INSERT ON " & OrderTbl & " FOR EACH ROW SIGNAL SQLSTATE '45000' SET MESSAGE_TEXT = 'refused'")
            Try
                h.Scan(Harness.NewCode("8", 12, True))
            Finally
                Harness.MySql("DROP TRIGGER telranorOrderDB.refuse_insert")
            End Try
            Assert.Equal("전표 데이터 등록 도중 오류가 발생하였습니다.", h.Messages.Last())
            Assert.Equal("등록실패", h.Text("txbStateRead"))
            ' The first set's label was scanned before the failure, yet its outflow is still
            ' registered.
            Assert.Equal("registered", Outflow(ids(0))(0))
        End Using
    End Sub

    <Fact>
    Public Sub MismatchedPackingWrongLabelAndMixedSetsAreRefused()
        Dim packings(1) As String, serials(1) As String
        Dim pk = NewSets("M", packings, serials)
        Dim slip = Harness.NewCode("E040221", 13)
        AddOrder(slip, Nothing, New Object() {pk, "선물 세트", 1, 0, 0})
        Dim threeMasks = Harness.NewCode("P", 12)
        AddPacking(threeMasks, serials(1), 3)
        Dim mixed = Harness.NewCode("E040221", 13)
        AddOrder(mixed, Nothing, New Object() {pk, "선물 세트", 1, 0, 0}, New Object() {Harness.NewCode("PK", 10), "다른 세트", 1, 0, 0})
        Using h As New Harness()
            h.Ctl(Of RadioButton)("rdbMass").Checked = True
            ' The six scans yield five messages in a set order. The mixed slip, the packing of 3
            ' and "123" give one each, the first scan of packings(0) gives none, and its repeat
            ' gives the last two.
            h.Scan(mixed)
            h.Scan(slip)
            h.Scan(threeMasks)
            h.Scan(packings(0))
            h.Scan("123")
            h.Scan(packings(0))
            Assert.Equal({"서로 다른 세트 코드가 존재합니다. 확인하여 주십시오.", "맞지 않는 제품이 포장되어 있습니다. 확인하여 주십시오.",
                          "양식에 맞지 않는 입고번호입니다.", "중복값이 존재합니다.", "패킹 번호는 송장 번호로 사용할 수 없습니다."}, h.Messages)
            ' No row of the slip received a label from any of these scans.
            Assert.True(OrderRows(slip).All(Function(r) r(2) = ""))
        End Using
    End Sub
End Class
