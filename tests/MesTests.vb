''' <summary>MES login and logout, and 출하내용확인 and 데이터맵핑 through the MES stand-in.</summary>
Public Class MesTests
    ''' <summary>
    ''' A successful MES login turns the API box on and makes both boxes usable. Pressing the same
    ''' button again logs out. Logout clears and disables both boxes, and the labels go back from
    ''' ON/LogOut to OFF/Login.
    ''' </summary>
    <Fact>
    Public Sub LoginEnablesTheMesAndLogoutTurnsItBack()
        Using h As New Harness()
            h.LoginToMes()
            Assert.Empty(h.Messages)
            ' The non-short-circuit And needs all three flags true: API checked, API enabled and
            ' PostgreSQL enabled. The PostgreSQL box stays unchecked after login.
            Assert.True(h.Ctl(Of CheckBox)("ckbAPIUse").Checked And h.Ctl(Of CheckBox)("ckbAPIUse").Enabled And h.Ctl(Of CheckBox)("ckbPostgre").Enabled)
            Assert.Equal({"ON", "LogOut"}, {h.Text("lbAPIUse"), h.Text("btnLogin")})
            ' Checking the PostgreSQL box before logout shows that logout clears it, not only
            ' disables it.
            h.Ctl(Of CheckBox)("ckbPostgre").Checked = True
            h.Press("btnLogin_Click")
            ' Or over the two flags fails the assert if either one is still set after logout.
            Assert.False(h.Ctl(Of CheckBox)("ckbAPIUse").Checked Or h.Ctl(Of CheckBox)("ckbAPIUse").Enabled)
            Assert.False(h.Ctl(Of CheckBox)("ckbPostgre").Checked Or h.Ctl(Of CheckBox)("ckbPostgre").Enabled)
            Assert.Equal({"OFF", "Login"}, {h.Text("lbAPIUse"), h.Text("btnLogin")})
        End Using
    End Sub

    ''' <summary>
    ''' One window takes three refused logins. Each adds one message, in the order the checks run:
    ''' empty id, then blank password, then an unknown id/password pair. The login button stays on
    ''' Login.
    ''' </summary>
    <Fact>
    Public Sub EmptyIdEmptyPasswordAndWrongPairAreRefused()
        ' AddMesUser upserts, so a rerun with the same id resets the password to "right" instead
        ' of failing on a duplicate.
        AddMesUser("packer-wrong", "right")
        Using h As New Harness()
            h.Login("", "right")
            ' A password of one space is refused as empty, so a blank password counts as missing.
            h.Login("packer-wrong", " ")
            h.Login("packer-wrong", "wrong")
            Assert.Equal({"아이디를 입력하여 주십시오.", "비밀번호를 입력하여 주십시오.", "아이디 혹은 비밀번호를 잘못 입력하였습니다."}, h.Messages)
            Assert.False(h.Ctl(Of CheckBox)("ckbAPIUse").Checked)
            Assert.Equal("Login", h.Text("btnLogin"))
        End Using
    End Sub

    ''' <summary>
    ''' A MES slip fills the header from the order sheet and one product row per outflow. The
    ''' canceled IT-X outflow gets no row. Face and eye come from the product list: the set was
    ''' listed with 300 and 200, and the mask has no list entry, so it shows 0 and 0.
    ''' </summary>
    <Fact>
    Public Sub SlipFromTheMesShowsItsOutflows()
        AddSetSerial("F", "SET-F", 300, 200)
        Dim slip = MesSlip()
        AddMesOrder(slip, New Object() {"SET-F", "리프팅 세트", 1, "registered"}, New Object() {Mask5, "마스크 5매", 2, "registered"},
                    New Object() {"IT-X", "취소 상품", 1, "canceled"})
        Using h As New Harness()
            h.LoginToMes()
            h.Scan(slip)
            Assert.Empty(h.Messages)
            Assert.Equal({slip, "MC-31", "이수민", "바른유통", "부산시 해운대구 1"},
                         {h.Text("txbChkState"), h.Text("txbChkCode"), h.Text("txbChkOrderer"), h.Text("txbChkAcc"), h.Text("txbChkAD")})
            ' AddMesOrder creates the sheet now, so the shown date starts with today's yyyy-MM-dd.
            Assert.StartsWith(Today(), h.Text("txbChkDate"))
            Assert.Equal({New String() {"리프팅 세트", "1", "300", "200"}, New String() {"마스크 5매", "2", "0", "0"}},
                         h.Rows("pnProdInfo", {"txbProdName", "txbProdCount", "txbProdFace", "txbProdEye"}))
            ' A fresh MES-shaped code with no order sheet behind it is refused as unregistered.
            h.Scan(MesSlip())
            Assert.Equal({"등록된 코드 번호가 존재하지 않습니다. 번호를 확인하여 주십시오."}, h.Messages)

            ' A slip with an outflow whose product is gone, and a code whose date has month 13.
            Dim noItem = MesSlip()
            Dim ids = AddMesOrder(noItem, New Object() {Mask5, "마스크 5매", 1, "registered"}, New Object() {"IT-Y", "삭제된 상품", 1, "registered"})
            ' ids(1) is the IT-Y outflow. Setting its detail's item_id to NULL leaves an outflow
            ' with no product.
            Harness.PgRows("UPDATE order_details SET item_id = NULL WHERE id = (SELECT order_detail_id FROM item_outflows WHERE id = @p0) RETURNING id", ids(1))
            h.Scan(noItem)
            ' The red background on the scan box marks the refused slip.
            Assert.Equal(Color.Red, h.Ctl(Of TextBox)("txbStateRead").BackColor)
            ' The code has the right shape but month 13, so it fails as not matching the MES
            ' format.
            h.Scan("ORD" & Now.ToString("yy") & "1301-" & Harness.NewCode("", 7))
            ' Skip(1) drops the unregistered-code message from the earlier scan. The two new
            ' messages follow in scan order.
            Assert.Equal({"등록 데이터 중 제품이 등록되어 있지 않는 항목이 존재합니다.", "MES 형식과 맞지 않는 코드 번호입니다."}, h.Messages.Skip(1))
        End Using
    End Sub

    ''' <summary>A MES slip of a set product and two masks, and a packing of them.</summary>
    Private Shared Function NewMesShipment(color As String, ByRef packing As String, ByRef serial As String, ByRef ids As List(Of Integer)) As String
        ' Both sides agree: the set serial plus 2 masks in the packing, and the set once plus 2
        ' masks in the MES order. ids(0) is the set's outflow and ids(1) the masks'.
        AddConsumables()
        serial = AddSetSerial(color, "SET-" & color, 300, 200)
        packing = Harness.NewCode("P", 12)
        AddPacking(packing, serial, 2)
        Dim slip = MesSlip()
        ids = AddMesOrder(slip, New Object() {"SET-" & color, "리프팅 세트", 1, "registered"}, New Object() {Mask5, "마스크 5매", 2, "registered"})
        Return slip
    End Function

    ''' <summary>
    ''' The same mapping runs once through the MES login alone and once with the PostgreSQL box
    ''' checked; both must end alike. A different colour per case gives each run its own product
    ''' list entry and serial.
    ''' </summary>
    <Theory>
    <InlineData(False, "G")>
    <InlineData(True, "H")>
    Public Sub MappingThroughTheMesPutsTheOutflowsAndRecordsTheRows(direct As Boolean, color As String)
        Dim packing As String = Nothing, serial As String = Nothing, ids As List(Of Integer) = Nothing
        Dim slip = NewMesShipment(color, packing, serial, ids)
        Using h As New Harness()
            h.LoginToMes()
            h.Ctl(Of CheckBox)("ckbPostgre").Checked = direct
            h.Ctl(Of RadioButton)("rdbMap").Checked = True
            h.Scan(slip)
            Assert.Equal("이수민", h.Text("txbMapOrder"))
            h.Scan(packing)
            h.Scan("612300000001")
            Assert.Empty(h.Messages)
            Assert.Equal("등록완료", h.Text("txbStateRead"))
            ' The set's outflow gets the packed serial and the invoice. The mask outflow keeps an
            ' empty serial but gets the same invoice.
            Assert.Equal({"released", "1", serial, "612300000001"}, Outflow(ids(0)))
            Assert.Equal({"released", "2", "", "612300000001"}, Outflow(ids(1)))
            ' OrderRows sorts by Item_Code, so CM-MASK5 comes before SET-G or SET-H.
            Assert.Equal({New String() {Mask5, "2", "612300000001", packing, "", "release", Today()},
                          New String() {"SET-" & color, "1", "612300000001", packing, serial, "release", Today()}}, OrderRows(slip))
            ' Rescanning a slip whose outflows were already released is refused with a single
            ' message.
            h.Scan(slip)
            Assert.Equal({"해당 번호는 처리된 번호입니다."}, h.Messages)
        End Using
    End Sub

    ''' <summary>
    ''' With the invoice-only mode no packing is scanned. Both outflows are released with the
    ''' invoice alone, and the saved rows carry "N/A" as packing.
    ''' </summary>
    <Fact>
    Public Sub InvoiceOnlyMappingPutsTheInvoice()
        Dim slip = MesSlip()
        Dim ids = AddMesOrder(slip, New Object() {"IT-J", "수분 젤", 3, "registered"}, New Object() {Mask5, "마스크 5매", 1, "registered"})
        Using h As New Harness()
            h.LoginToMes()
            h.Ctl(Of RadioButton)("rdbMap").Checked = True
            h.Ctl(Of RadioButton)("rdbStateInv").Checked = True
            h.Scan(slip)
            h.Scan("512300000009")
            Assert.Empty(h.Messages)
            Assert.Equal({"released", "3", "", "512300000009"}, Outflow(ids(0)))
            Assert.Equal({"released", "1", "", "512300000009"}, Outflow(ids(1)))
            Assert.Equal({New String() {Mask5, "1", "512300000009", "N/A", "", "release", Today()},
                          New String() {"IT-J", "3", "512300000009", "N/A", "", "release", Today()}}, OrderRows(slip))
        End Using
    End Sub

    ''' <summary>
    ''' The set outflow is deleted after the packing scan and before the invoice. The put then
    ''' fails, the state shows failure, and OrderRows stays empty, so no MySQL row is written for a
    ''' failed put.
    ''' </summary>
    <Fact>
    Public Sub FailedPutEndsInFailureAndWritesNoRow()
        Dim packing As String = Nothing, serial As String = Nothing, ids As List(Of Integer) = Nothing
        Dim slip = NewMesShipment("I", packing, serial, ids)
        Using h As New Harness()
            h.LoginToMes()
            h.Ctl(Of RadioButton)("rdbMap").Checked = True
            h.Scan(slip)
            h.Scan(packing)
            Harness.PgRows("DELETE FROM item_outflows WHERE id = @p0 RETURNING id", ids(0))
            h.Scan("612300000002")
            Assert.Equal("MES에 해당 데이터가 존재하지 않습니다. 확인하여 주십시오.", h.Messages.Last())
            Assert.Equal("등록실패", h.Text("txbStateRead"))
            Assert.Empty(OrderRows(slip))
        End Using
    End Sub
End Class
