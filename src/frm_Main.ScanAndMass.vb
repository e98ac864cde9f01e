' Runs the main form's scan-driven workflow: a barcode scanner types into txbStateRead, a
' countdown on barTimer waits for the scan to finish, and btnSearch_Click then sends the code to
' one of three modes or saves the result. The mass mode in MassPacking_Ex2 is a state machine over
' the flags StartFunc, stateSuccess, packSuccess, fullSuccess and invSuccess. A state code loads
' the order's set parts into ChkItemSet. Each packing code is then checked against them, and each
' label code that follows is recorded in mapping_list until WorkCount reaches RequestCount.
' compareSaveEx then saves, records the timing and sets StartFunc so the next scan starts a new
' shipment.
Imports MySql.Data.MySqlClient

Partial Public Class frm_Main
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Sizes every shared array before InitializeComponent, so index ranges are fixed here:
    ''' setPanel holds 5 panels (0–4), txbSetName, prodInfoWidth and prodInfoRow hold 6 entries
    ''' (0–5), and apiCommand holds 17 (0–16).
    ''' </summary>
    Public Sub New()
        programName = "WELNODEX Mapping Or Search Program Ver. "
        programVer = "1.3.0"
        apiItemOutURL = "item-outflows/page"
        setPanel = New Panel(4) {}
        loginState = False
        mapStateOK = True
        mapPackOk = True
        mapInvOk = True
        stateFullCount = 0
        packFullCount = 0
        TDUseCompare = False
        ModifySwitch = False
        ModifyListSwitch = False
        DelFuncSwitch = False
        chkItem = New String(8) {}
        mapping_list = New List(Of Object)()
        prodInfoWidth = New Short(5) {}
        prodInfoRow = New Short(5) {}
        firstState = New String(1) {}
        txbSetName = New String(5) {}
        ProdSelect = New String(9) {}
        ' InputCntVal is the number of barTimer ticks a scan is given to complete before the
        ' search fires.
        InputCntVal = 13
        apiCommand = New String(16) {}
        setCodeUse = False
        defaultData = New String(12) {}
        StartFunc = True
        invSuccess = False
        packSuccess = False
        stateSuccess = False
        fullSuccess = False
        RequestCount = 0
        WorkCount = 0
        LeftOverCount = 0
        SetPKCode = String.Empty
        InitializeComponent()
    End Sub

    ''' <summary>
    ''' The tables filled by DataSetting must exist before any handler reads them, and funcSetting
    ''' checks ckbBarcode, which turns on scan handling in txbStateRead_TextChanged.
    ''' </summary>
    Private Sub frm_Main_Load(sender As Object, e As EventArgs) Handles MyBase.Load


        DataSetting()
        formSetting()
        funcSetting()
        txbStateRead.Focus()

    End Sub

    ''' <summary>
    ''' Starts the form in state-search mode with barcode handling on.
    ''' </summary>
    Private Sub funcSetting()
        rdbState.Checked = True
        ckbBarcode.Checked = True
    End Sub
    ''' <summary>
    ''' Counts InputCnt down by one per tick; the tick that finds it already at 0 switches the timer
    ''' off and runs the search exactly once for the scan.
    ''' </summary>
    Private Sub barTimer_Tick(sender As Object, e As EventArgs) Handles barTimer.Tick
        If InputCnt <> 0 Then
            InputCnt -= 1
            '일단 0보다 크다면 감소.
        Else
            ' With barcode mode off the timer only hands focus back, so a search must be started
            ' with the button.
            barTimer.Enabled = False
            If ckbBarcode.Checked = True Then
                'When use the barcode
                btnSearch_Click(sender, e)
            Else
                txbStateRead.Focus()
                txbStateRead.Refresh()
            End If
        End If '0이 되었다면 중지한다.
    End Sub

    '' For barcode scanner setting. Barcode will be mapped(deleted) to TextBox - txbStateRead
    '' If input count has data then, search cannot be started.

    Private Sub txbStateRead_TextChanged(sender As Object, e As EventArgs) Handles txbStateRead.TextChanged, txbStateRead.Click
        ' Text written while the box is disabled, such as the save messages in compareSaveEx,
        ' skips all scan handling.
        If txbStateRead.Enabled = True Then
            txbStateRead.BackColor = Color.White
            ' InputCnt is non-zero only while a countdown runs, so only the first character of a
            ' scan gets here. Later characters of the same scan do not restart the countdown,
            ' which means the whole scan must arrive within InputCntVal ticks.
            If InputCnt = 0 And ckbBarcode.Checked = True Then

                If Not txbStateRead.Text = String.Empty Then
                    ' A click clears the previous code, so that the next scan is not appended to it.
                    If TypeOf e Is MouseEventArgs Then
                        txbStateRead.Clear()
                        Return
                    End If
                    Dim SearchTitle As String = txbStateRead.Text
                    ' The previous code stays in the box, with the caret moved to its end by
                    ' compareSaveEx, so the first scanned character is appended to it. Only that
                    ' last character is kept, e.g. "ORD123" followed by a scanned "O" becomes "O".
                    ' Clear and AppendText re-enter this handler; the empty text does nothing and
                    ' the single character starts the countdown.
                    If Len(SearchTitle) > 1 Then
                        SearchTitle = Mid(SearchTitle, Len(SearchTitle), 1)
                        txbStateRead.Clear()
                        txbStateRead.AppendText(SearchTitle)
                    End If
                    '다을 길이를 체크하여 검색할 수 있게 함. 길이가 1보다 크다면 마지막 자릴 제외하고 잘라냄.

                    SetInputCnt()
                Else
                    'Nothing to do
                End If
            End If
        Else
            'nothing text changed
        End If
    End Sub

    '' When input character data from TextBox - txbStateRead, InputCnt's default value will be recorded by InputCnt.
    '' It will be executed by barTimer from Tick event in barTimer.

    Private Sub SetInputCnt()
        ' Restarts the countdown at its full length and enables barTimer, whose Tick ends in
        ' btnSearch_Click.
        InputCnt = InputCntVal
        barTimer.Enabled = True
    End Sub


    '' default setting
    '' Set width and length in form.

    Private Sub formSetting()
        Me.Text = programName + programVer
        ' Fixes the window at 1920 by 1060 pixels, matching the absolute textbox coordinates used
        ' by massListSetting.
        Me.Size = New System.Drawing.Size(1920, 1060)
    End Sub

    Private Sub DataSetting()
        ' txbNameValue clears only indices 0 to 3, so the Modify and Remove entries set next
        ' survive later calls to it only if their indices are above 3. The quoted numbers are
        ' converted from text to Short on assignment.
        txbNameValue(funcList.search) '' txbList name setting.

        '' Product recoding setting.
        prodInfoWidth(txbList.Modify) = "95"
        prodInfoWidth(txbList.Remove) = "95"
        prodInfoRow(txbList.Modify) = "1029"
        prodInfoRow(txbList.Remove) = "1131"
        txbSetName(txbList.Modify) = "btnModify"
        txbSetName(txbList.Remove) = "btnRemove"
        ' MassPacking_Ex2 accepts a state code only if its first 7 characters equal the ERP entry
        ' or its first 3 equal the MES entry.
        firstState(firstStateList.ERP) = "E040221"
        firstState(firstStateList.MES) = "ORD"
        ' Maps each funcList value to the panel that shows its product rows.
        setPanel(funcList.search) = pnProdInfo
        setPanel(funcList.mapstate) = pnMapStProd
        setPanel(funcList.mappack) = pnMapPkProd
        setPanel(funcList.msstate) = pnMsStProd
        setPanel(funcList.mspack) = pnMsPkProd

        ' Key names indexed by parsingCode, so callers look up a response field by enum rather
        ' than by literal text.
        apiCommand(parsingCode.data) = "data"
        apiCommand(parsingCode.row) = "rows"
        apiCommand(parsingCode.id) = "id"
        apiCommand(parsingCode.itemcount) = "expectedOutCount"
        apiCommand(parsingCode.regDate) = "createdAt"
        apiCommand(parsingCode.accuount) = "Partner"
        apiCommand(parsingCode.code) = "code"
        apiCommand(parsingCode.name) = "name"
        apiCommand(parsingCode.orderDetail) = "OrderDetail"
        apiCommand(parsingCode.orderSheet) = "OrderSheet"
        apiCommand(parsingCode.ordererCode) = "customerId"
        apiCommand(parsingCode.ordererName) = "receiverName"
        apiCommand(parsingCode.phone) = "receiverPhoneNumber"
        apiCommand(parsingCode.zip) = "receiverZipCode"
        apiCommand(parsingCode.address) = "receiverAddress"
        apiCommand(parsingCode.item) = "Item"
        apiCommand(parsingCode.state) = "state"

    End Sub

    ''' <summary>
    ''' Loads the name prefix, width and x position of the four product textboxes (indices 0–3) for
    ''' one layout. massListSetting reads whatever layout was stored last.
    ''' </summary>
    Private Sub txbNameValue(valueType As Short)

        '' Reset basic variable before set value
        Dim loopCount As Integer = 0
        ' Empties indices 0 to 3 first, so a valueType with no matching Case leaves blank names
        ' and zero sizes.
        While loopCount <= 3
            '' the name of textbox, the size of textbox and the location that use by list.
            txbSetName(loopCount) = String.Empty
            prodInfoWidth(loopCount) = 0
            prodInfoRow(loopCount) = 0
            loopCount += 1
        End While
        Select Case valueType
            Case funcList.search '' This is parts for mapping or searching.
                txbSetName(txbList.Name) = "txbProdName"
                txbSetName(txbList.Count) = "txbProdCount"
                txbSetName(txbList.Face) = "txbProdFace"
                txbSetName(txbList.Eye) = "txbProdEye"
                ' Despite its name, prodInfoRow holds each column's x coordinate: massListSetting
                ' passes it as the X of the textbox Location.
                prodInfoWidth(txbList.Name) = "660"
                prodInfoWidth(txbList.Count) = "80"
                prodInfoWidth(txbList.Face) = "118"
                prodInfoWidth(txbList.Eye) = "131"
                prodInfoRow(txbList.Name) = "20"
                prodInfoRow(txbList.Count) = "685"
                prodInfoRow(txbList.Face) = "769"
                prodInfoRow(txbList.Eye) = "891"
            Case funcList.mapstate '' order row data 1
                txbSetName(txbList.Name) = "txbMapName"
                txbSetName(txbList.Count) = "txbMapCount"
                txbSetName(txbList.Face) = "txbMapFace"
                txbSetName(txbList.Eye) = "txbMapEye"
                prodInfoWidth(txbList.Name) = "564"
                prodInfoWidth(txbList.Count) = "106"
                prodInfoWidth(txbList.Face) = "110"
                prodInfoWidth(txbList.Eye) = "110"
                prodInfoRow(txbList.Name) = "15"
                prodInfoRow(txbList.Count) = "585"
                prodInfoRow(txbList.Face) = "695"
                prodInfoRow(txbList.Eye) = "810"
            Case funcList.mappack '' pack row data 1
                txbSetName(txbList.Name) = "txbPackName"
                txbSetName(txbList.Count) = "txbPackCount"
                txbSetName(txbList.Face) = "txbPackFace"
                txbSetName(txbList.Eye) = "txbPackEye"
                prodInfoWidth(txbList.Name) = "564"
                prodInfoWidth(txbList.Count) = "106"
                prodInfoWidth(txbList.Face) = "110"
                prodInfoWidth(txbList.Eye) = "110"
                prodInfoRow(txbList.Name) = "15"
                prodInfoRow(txbList.Count) = "585"
                prodInfoRow(txbList.Face) = "695"
                prodInfoRow(txbList.Eye) = "810"
            Case funcList.msstate '' order row data 2
                txbSetName(txbList.Name) = "txbMsStName"
                txbSetName(txbList.Count) = "txbMsStCount"
                txbSetName(txbList.Face) = "txbMsStFace"
                txbSetName(txbList.Eye) = "txbMsStEye"
                prodInfoWidth(txbList.Name) = "564"
                prodInfoWidth(txbList.Count) = "106"
                prodInfoWidth(txbList.Face) = "110"
                prodInfoWidth(txbList.Eye) = "110"
                prodInfoRow(txbList.Name) = "15"
                prodInfoRow(txbList.Count) = "585"
                prodInfoRow(txbList.Face) = "695"
                prodInfoRow(txbList.Eye) = "810"
            Case funcList.mspack '' pack row data 2
                txbSetName(txbList.Name) = "txbMsPkName"
                txbSetName(txbList.Count) = "txbMsPkCount"
                txbSetName(txbList.Face) = "txbMsPkFace"
                txbSetName(txbList.Eye) = "txbMsPkEye"
                prodInfoWidth(txbList.Name) = "564"
                prodInfoWidth(txbList.Count) = "106"
                prodInfoWidth(txbList.Face) = "110"
                prodInfoWidth(txbList.Eye) = "110"
                prodInfoRow(txbList.Name) = "15"
                prodInfoRow(txbList.Count) = "585"
                prodInfoRow(txbList.Face) = "695"
                prodInfoRow(txbList.Eye) = "810"
        End Select
    End Sub

    ''' <summary>
    ''' Shows the current date and time in its default text form on every NowTimer tick.
    ''' </summary>
    Private Sub NowTimer_Tick(sender As Object, e As EventArgs) Handles NowTimer.Tick
        lblTime.Text = Now
    End Sub

    ''' <summary>
    ''' The button caption doubles as the mode flag: MassPacking_Ex2 switches it to the save caption
    ''' when a shipment is complete, and compareSaveEx switches it back.
    ''' </summary>
    Private Sub btnSearch_Click(sender As Object, e As EventArgs) Handles btnSearch.Click
        '' Use only four functions.
        '' 1. Mapping, Packing, and save data.
        '' 2. Searching producting data by order code.
        '' 3. Searching state data by barcode.
        '' 4. Mass packing data. - Do Searching when resarch has starting and save data when researh is over.

        If btnSearch.Text = "등 록" Then '''This is a data save function.
            ' The save functions return True on failure (red), while the search functions below
            ' return True on success (green).
            If rdbMass.Checked = True Then
                If compareSaveEx() = True Then txbStateRead.BackColor = Color.Red Else txbStateRead.BackColor = Color.Green
            Else
                If compareSave() = True Then
                    txbStateRead.BackColor = Color.Red
                Else
                    txbStateRead.BackColor = Color.Green
                End If
            End If

        Else '''This is a data search function.'''
            ' Text made only of spaces counts as empty, so no search runs.
            If txbStateRead.Text.Replace(" ", "") = "" Then
                MsgBox("검색란이 비워져 있습니다. 검색하고자 하는 전표번호를 입력하여 주십시오.", 48)
                Exit Sub
            End If
            ' rdbState runs an order search after clearing the comparison data, rdbMap runs
            ' mapping, and any other choice, i.e. rdbMass, feeds the scan into the mass-packing
            ' state machine.
            If rdbState.Checked = True Then '' Do state search.


                compareClear()
                If orderSearch(txbStateRead.Text) = True Then
                    txbStateRead.BackColor = Color.Green
                Else
                    txbStateRead.BackColor = Color.Red
                    '실패했을 시의 동작
                End If
            ElseIf rdbMap.Checked = True Then
                If mappingRunning(txbStateRead.Text) = True Then
                    txbStateRead.BackColor = Color.Green
                    '성공했을 시의 동작
                Else
                    txbStateRead.BackColor = Color.Red
                    '실패했을 시의 동작
                End If
            Else
                If MassPacking_Ex2(txbStateRead.Text) = True Then
                    txbStateRead.BackColor = Color.Green
                    '성공했을 시의 동작
                Else
                    txbStateRead.BackColor = Color.Red
                    '실패했을 시의 동작
                End If
            End If
        End If
        txbStateRead.Focus()

    End Sub

    ''' <summary>
    ''' Puts both mass information groups back to "N/A" and the default colour. Each Refresh
    ''' repaints at once, so the reset shows even while the UI thread stays busy with the next step.
    ''' </summary>
    Private Sub MassTxbReset()
        gbMsInfo.BackColor = SystemColors.Control
        txbMsState.Text = "N/A"
        txbMsDate.Text = "N/A"
        txbMsOrder.Text = "N/A"
        txbMsAccount.Text = "N/A"
        txbMsRefer.Text = "N/A"

        gbMsPkInfo.BackColor = SystemColors.Control
        txbMsPacking.Text = "N/A"
        txbMsPkDate.Text = "N/A"


        txbMsState.Refresh()
        txbMsDate.Refresh()
        txbMsOrder.Refresh()
        txbMsAccount.Refresh()
        txbMsRefer.Refresh()

        txbMsPacking.Refresh()
        txbMsPkDate.Refresh()

    End Sub

    ''' <summary>
    ''' Setting StartFunc to True makes the next MassPacking_Ex2 call run MassResetEx before
    ''' handling its code.
    ''' </summary>
    Private Sub MassReset()
        StartFunc = True '함수를 초기화 시키기 때문에 True로 바꾸어야한다.
        fullSuccess = False
        stateSuccess = False
        packSuccess = False
        invSuccess = False
        StateTxbClear(funcList.msstate)
        StateTxbClear(funcList.mspack)
        MassTxbReset()
        compareValueClean()
    End Sub

    ''' <summary>
    ''' Resets only the packing group, leaving the state group's values on screen.
    ''' </summary>
    Private Sub msPKTxbReset()
        gbMsPkInfo.BackColor = SystemColors.Control
        txbMsPacking.Text = "N/A"
        txbMsPkDate.Text = "N/A"
        txbMsPacking.Refresh()
        txbMsPkDate.Refresh()
    End Sub

    Private Sub StateReset()
        gbMsInfo.BackColor = SystemColors.Control
        txbMsState.Text = "N/A"
        txbMsDate.Text = "N/A"
        txbMsOrder.Text = "N/A"
        txbMsAccount.Text = "N/A"
        txbMsRefer.Text = "N/A"

        txbMsState.Refresh()
        txbMsDate.Refresh()
        txbMsOrder.Refresh()
        txbMsAccount.Refresh()
        txbMsRefer.Refresh()
    End Sub

    Private Sub PackReset()
        gbMsPkInfo.BackColor = SystemColors.Control
        txbMsPacking.Text = "N/A"
        txbMsPkDate.Text = "N/A"

        txbMsPacking.Refresh()
        txbMsPkDate.Refresh()
    End Sub


    ''' <summary>
    ''' Full reset at the start of a shipment: both product panels, the flags and timers, and every
    ''' mass textbox and counter.
    ''' </summary>
    Private Sub MassResetEx()
        StateTxbClear(funcList.msstate)
        StateTxbClear(funcList.mspack)
        MassValueClear()
        MassTxbClear()
    End Sub

    ''' <summary>
    ''' Run before each packing code, so a rejected pack leaves an empty pack panel and a 1×1
    ''' packItemSet rather than the previous pack's rows.
    ''' </summary>
    Private Sub MassPackReset()
        StateTxbClear(funcList.mspack)
        packItemSet = New String(0, 0) {}
        txbLabelCode.Text = String.Empty
        txbLabelCode.BackColor = Color.White
    End Sub

    ''' <summary>
    ''' StartFunc becomes False here, so the reset runs once per shipment until compareSaveEx or
    ''' MassReset sets it again.
    ''' </summary>
    Private Sub MassValueClear()
        stateSuccess = False
        packSuccess = False
        fullSuccess = False
        StartFunc = False
        invSuccess = False

        StartTime = New TimeSpan()
        EndTime = New TimeSpan()
        UseTime = New TimeSpan()
        AverTime = New TimeSpan()
        SetPKCode = String.Empty
        ' SetIdCode is cut down to one element; PKCodeCheck resizes it to the order's row count.
        SetIdCode = New Integer(0) {}

    End Sub

    ''' <summary>
    ''' Clears every mass field and zeroes the three counters. The times show as 00:00:00 because
    ''' MassValueClear has just set them to empty TimeSpans.
    ''' </summary>
    Private Sub MassTxbClear()
        txbMsState.Text = String.Empty
        txbMsDate.Text = String.Empty
        txbMsOrder.Text = String.Empty
        txbMsAccount.Text = String.Empty
        txbMsRefer.Text = String.Empty
        txbMsPacking.Text = String.Empty
        txbMsPkDate.Text = String.Empty
        txbLabelCode.Text = String.Empty

        RequestCount = 0
        txbRequest.Text = RequestCount
        txbRequest.ForeColor = Color.Black

        WorkCount = 0
        txbWork.Text = WorkCount
        txbWork.ForeColor = Color.Black

        LeftOverCount = 0
        txbLeftOver.Text = LeftOverCount
        txbLeftOver.ForeColor = Color.Black

        ' In a TimeSpan custom format the colons must be escaped, hence "hh\:mm\:ss".
        lbTimeStart.Text = StartTime.ToString("hh\:mm\:ss")
        lbTimeEnd.Text = EndTime.ToString("hh\:mm\:ss")
        lbTimeTotal.Text = UseTime.ToString("hh\:mm\:ss")
        lbTimeAver.Text = AverTime.ToString("hh\:mm\:ss")

    End Sub

    ''' <summary>
    ''' Returns True when the scan was accepted and False on rejection. Which branch handles a code
    ''' depends on the flags: with fullSuccess set it is a label code; otherwise a code of
    ''' packingLength characters is a packing code and anything else is a state code.
    ''' </summary>
    Private Function MassPacking_Ex2(codeData As String) As Boolean
        If StartFunc = True Then MassResetEx()
        ' A pack matched to the state is waiting for its label, so this code is taken as the label
        ' (invoice) number.
        If fullSuccess = True Then '' at last

            If codeData.Replace(" ", "") = "" Then
                MsgBox("라벨번호를 입력하지 않았습니다.", 48)
                Return False
            End If

            ' Lengths from StoreLimitCount to StoreLimitMax inclusive are accepted.
            If codeData.Length < StoreLimitCount Or codeData.Length > StoreLimitMax Then
                MsgBox("양식에 맞지 않는 입고번호입니다.", 48)
                Return False
            End If

            ' SerialCheck finds any earlier accepted packing code in column 5, so a packing
            ' barcode scanned here in place of a label is rejected.
            If SerialCheck(codeData) = True Then
                MsgBox("패킹 번호는 송장 번호로 사용할 수 없습니다.", 48)
                Return False
            End If

            txbLabelCode.Text = codeData
            txbLabelCode.BackColor = Color.ForestGreen
            ' One label finishes one pack: the work count rises and the remainder falls.
            WorkCount += 1
            LeftOverCount -= 1
            txbWork.Text = WorkCount
            txbWork.ForeColor = Color.Blue
            txbLeftOver.Text = LeftOverCount
            txbLeftOver.ForeColor = Color.Red

            ' Every product row of the current pack gets the same label number and packing code
            ' before the pack is stored.
            For i = 0 To packItemSet.GetLength(1) - 1
                packItemSet(itemInfoList.invoice_number, i) = codeData
                packItemSet(itemInfoList.packing_code, i) = txbMsPacking.Text

            Next
            ' mapping_list collects one packItemSet per label; it is emptied when a new state code
            ' is scanned.
            mapping_list.Add(packItemSet)

            ' With RequestCount 3, scans of pack, label, pack, label, pack, label give WorkCount
            ' 1, 2 and 3. After the first two labels the flags clear, so the next scan must be a
            ' packing code; after the third, invSuccess stays set with fullSuccess and the
            ' shipment can be saved.
            If RequestCount = WorkCount Then
                invSuccess = True
            Else
                'reject
                fullSuccess = False
                invSuccess = False
                packSuccess = False
            End If

        Else
            '' A code of 12 characters is a packing code, any other code is a state code.
            If codeData.Length = packingLength Then '''Mass packing.
                ' Clears the previous pack's panel and data before any check, so a rejection
                ' leaves nothing from an older pack on screen.
                MassPackReset()
                ' A packing code means nothing until a state code has loaded ChkItemSet.
                If stateSuccess = False Then
                    MsgBox("전표 데이터를 알 수 없습니다. 전표 데이터를 먼저 스캔하여 주십시오.", 48)
                    Return False
                End If
                ''''제품 번호에서 봉투코드가 스캔 되었는지 확인.
                If packingCompare(codeData) = True Then
                    Return False
                End If

                If mappingCompare(codeData) = True Then
                    Return False
                End If
                ''''제품 번호에서 봉투코드가 스캔되었는지 확인.

                If SerialCheck(codeData) = True Then
                    Return False
                End If


                ' Each lookup reports rejection by returning True, and the first rejection ends
                ' the scan with packSuccess still False.
                If packingSearch(codeData) = True Then
                    Return False
                End If

                If comSearch(codeData) = True Then
                    Return False
                End If

                If packDateSearch(codeData) = True Then
                    Return False
                End If

                txbMsPacking.Text = codeData

                ' Draws the pack's rows from packItemSet in the pack panel; a True result means
                ' building the boxes threw.
                If massListSetting(pnMsPkProd, funcList.mspack, False) = True Then
                    Return False
                End If
                gbMapPkInfo.BackColor = Color.ForestGreen

                ' The pack is accepted, but it is compared with the state only at the check after
                ' this branch.
                packSuccess = True

            Else ''state 라벨 스캔시 동일 제품 bundle check. if true then mapst function will be started else reject.
                gbMsState.Text = "■ 출하지시서 정보"
                ' Codes that match neither prefix are rejected with a message and leave the state
                ' data as it was.
                If Mid(codeData, 1, 7) = firstState(firstStateList.ERP) Or _
                    Mid(codeData, 1, 3) = firstState(firstStateList.MES) Then

                    ' A new state scan restarts the shipment: the running count, the work count, the
                    ' accepted pack and the collected packs are dropped before any lookup.
                    setCodeUse = False
                    stateFullCount = 0
                    WorkCount = 0
                    packSuccess = False
                    mapping_list.Clear()

                    ' The API path checks for existing data and then fetches the order directly or
                    ' through mesRunning, depending on ckbPostgre; the database path runs four
                    ' lookups. In both paths the first True result rejects the code.
                    If ckbAPIUse.Checked = True Then
                        If ExistApiCompare(codeData) = True Then
                            Return False
                        End If

                        If ckbPostgre.Checked = True Then
                            If useAPIDirect(codeData) = True Then
                                Return False
                            End If
                        Else
                            If mesRunning(codeData) = True Then Return False
                        End If

                    Else
                        If ExistDataCompare(codeData) = True Then
                            Return False
                        End If

                        If completeCompare(codeData) = True Then
                            Return False
                        End If

                        If orderer_Search(codeData) = True Then
                            Return False
                        End If

                        If Product_Search(codeData) = True Then
                            Return False
                        End If
                    End If

                    ' PKCodeCheck needs every order row to carry the same code and sets
                    ' RequestCount from the row count. PKCodeSearch then replaces ChkItemSet with
                    ' that set's parts.
                    apiBackupData()

                    '' start serialCodeSearch
                    If PKCodeCheck() = True Then
                        Return False
                    End If

                    If PKCodeSearch() = True Then
                        Return False
                    End If


                    ' Shows the set parts in the state panel and adds their counts to
                    ' stateFullCount, which was zeroed at the top of this branch.
                    If massListSetting(pnMsStProd, funcList.msstate, True) = True Then
                        Return False
                    End If

                    ' ProdSelect is read here as the order header for display.
                    txbMsState.Text = ProdSelect(ProdList.OrderCode)
                    txbMsDate.Text = ProdSelect(ProdList.BuyDate)
                    txbMsOrder.Text = ProdSelect(ProdList.OrdererName)
                    txbMsAccount.Text = ProdSelect(ProdList.AccountName)
                    txbMsRefer.Text = ProdSelect(ProdList.Refer)
                    gbMapStInfo.BackColor = Color.ForestGreen

                    'time setting
                    StartTime = System.DateTime.Now.TimeOfDay
                    ' The shipment's start time is taken only after the state code is fully
                    ' accepted; compareSaveEx measures the total from it.
                    lbTimeStart.Text = StartTime.ToString("hh\:mm\:ss")

                    stateSuccess = True
                Else
                    MsgBox("번호 양식에 맞지 않는 번호입니다. 확인하여 주십시오.", 48)
                    Return False
                End If
            End If
            ' Reached after either a pack or a state scan, so the comparison runs as soon as both
            ' exist, in either order.
            If packSuccess = True And stateSuccess = True Then '''check packframe and mapframe coluse together
                If statePackmsCompare() = True Then
                    Return False
                Else
                    ' The accepted packing code joins column 5, where SerialCheck finds it when it is
                    ' scanned again as a packing or as a label.
                    ChkItemSet(itemInfoList.id_Serial, 0) &= "/" & txbMsPacking.Text
                    fullSuccess = True
                End If
            End If
        End If

        ' After a label completes the count, auto mode saves at once. Otherwise the button caption
        ' switches to save, so the next press, or the next scan when the barcode timer calls the
        ' handler, saves the shipment.
        If fullSuccess = True And invSuccess = True Then
            If ckbAuto.Checked = True Then
                If compareSaveEx() = True Then Return False
            Else
                btnSearch.Text = "등 록"
            End If
        End If
        Return True
    End Function

    ''' <summary>
    ''' Loads the parts of the set in SetPKCode into ChkItemSet, one column per part. The rows hold
    ''' item code, item name, ProdCount from the set table, and the face and eye shots. Returns
    ''' False when rows are found and True, after a message, when none are.
    ''' </summary>
    Private Function PKCodeSearch() As Boolean
        '''Search productor and union serial code

        DBCmd = "SELECT un.ItemCode,un.ItemName,pk.ProdCount,pd.FaceShot,pd.EyeShot "
        DBCmd = DBCmd & "FROM " & applyPKCodeDB & " AS pk INNER JOIN "
        DBCmd = DBCmd & "(SELECT ItemCode,ProdCode,ItemName FROM " & applyPlistDB & " "
        DBCmd = DBCmd & "UNION SELECT ItemCode,ProdCode,ItemName FROM " & applyClistDB & ") AS un "
        DBCmd = DBCmd & "ON pk.ProdCode = un.ItemCode "
        DBCmd = DBCmd & "LEFT JOIN " & applyPlistDB & " AS pd ON pk.ProdCode = pd.ItemCode "

        ' The union lets a part come from either product list, while the face and eye shots come
        ' only from applyPlistDB through the LEFT JOIN, so parts found only in applyClistDB get no
        ' shots.
        DBCmd = DBCmd & "WHERE pk.PKCode = '" & MySqlHelper.EscapeString(If(SetPKCode, String.Empty)) & "'"

        If DBQueryReader(DBCmd) Then
            Dim Count As Integer = 0
            ' DBQueryReader leaves the result as a flat array, five values per record, e.g. 10
            ' values give lastDBData = 1 and two columns.
            Dim lastDBData As Integer = (sqlDataQuery.Length / 5) - 1

            ' Six rows are allocated but only rows 0 to 4 are filled; row 5 stays empty until
            ' MassPacking_Ex2 appends accepted packing codes to it.
            ChkItemSet = New String(5, lastDBData) {}
            '''활용의 편리를 위해 열이 5로 고정되어 있기 때문에 sqlDataQuery의 길이에서
            '''열 부분을 나누어 준 다음 다시 -1로 준다.
            For i = 0 To lastDBData
                For j = 0 To 4
                    ChkItemSet(j, i) = sqlDataQuery(Count)

                    Count += 1 '''Query 값을 가져옴과 동시에 값을 더해준다.
                Next
            Next
            Return False
        Else
            MsgBox("해당 세트 코드에 대한 데이터가 존재하지 않습니다.", 16)
            Return True
        End If


    End Function

    ''' <summary>
    ''' Replaces every set (PK...) column of ChkItemSet by the set's parts from PKCodeSearch: each
    ''' part's count is its ProdCount times the set's count, and row 8 holds the set code. Other
    ''' columns stay as they are. Returns True, after PKCodeSearch's message, for a set with no parts.
    ''' </summary>
    Private Function setCodeParsing() As Boolean
        ' PKCodeSearch assigns a new array to ChkItemSet, so the order is read through this local
        ' reference, which keeps the original array.
        Dim orderSet(,) As String = ChkItemSet
        Dim rows As New List(Of String())
        For i = 0 To orderSet.GetLength(1) - 1
            ' Codes whose first two characters are "PK" are sets and are expanded; every other
            ' column is copied across unchanged.
            If Mid(orderSet(itemInfoList.code, i), 1, 2) = "PK" Then
                SetPKCode = orderSet(itemInfoList.code, i)
                If PKCodeSearch() = True Then Return True
                For p = 0 To ChkItemSet.GetLength(1) - 1
                    ' Each count is converted from text, multiplied and stored back as text, e.g.
                    ' a part with ProdCount "3" in a set ordered "2" times gives "6".
                    rows.Add({ChkItemSet(itemInfoList.code, p), ChkItemSet(itemInfoList.name, p), ChkItemSet(itemInfoList.count, p) * orderSet(itemInfoList.count, i), ChkItemSet(itemInfoList.face, p), ChkItemSet(itemInfoList.eye, p), Nothing, Nothing, Nothing, SetPKCode})
                Next
                setCodeUse = True
            Else
                ' Copies every row of the original column, so the original row count must not
                ' exceed the 11 rows allocated below.
                Dim row(orderSet.GetLength(0) - 1) As String
                For r = 0 To row.Length - 1
                    row(r) = orderSet(r, i)
                Next
                rows.Add(row)
            End If
        Next
        ' Rows beyond those copied stay Nothing, and a set's part rows fill rows 0 to 4 and row 8
        ' only.
        ChkItemSet = New String(10, rows.Count - 1) {}
        For i = 0 To rows.Count - 1
            For j = 0 To rows(i).Length - 1
                ChkItemSet(j, i) = rows(i)(j)
            Next
        Next
        Return False
    End Function

    ''' <summary>
    ''' Walks the order rows, requiring each code to equal the first, e.g. codes PK01, PK01, PK02
    ''' fail on the third. It returns True with a message on a mismatch, leaving SetIdCode only
    ''' partly filled.
    ''' </summary>
    Private Function PKCodeCheck() As Boolean
        SetIdCode = New Integer(ChkItemSet.GetLength(1) - 1) {}
        For i = 0 To ChkItemSet.GetLength(1) - 1
            If i = 0 Then
                SetPKCode = ChkItemSet(itemInfoList.code, i)
            Else
                '''서로 값이 다르면 사용할 수 없기 때문에 return True.
                If SetPKCode <> ChkItemSet(itemInfoList.code, i) Then
                    MsgBox("서로 다른 세트 코드가 존재합니다. 확인하여 주십시오.", 16)
                    Return True
                End If
            End If
            ' Each id_Serial value is converted to Integer as it is stored.
            SetIdCode(i) = ChkItemSet(itemInfoList.id_Serial, i)

        Next
        gbMsState.Text = "■ 출하지시서 정보 : " & SetPKCode
        ' The counters start from the number of order rows, so RequestCount labels are needed
        ' before the shipment can be saved.
        RequestCount = ChkItemSet.GetLength(1)
        LeftOverCount = RequestCount
        txbRequest.Text = RequestCount
        txbWork.Text = WorkCount
        txbLeftOver.Text = LeftOverCount
        Return False
    End Function

    ''' <summary>
    ''' Returns True, after a message, if codeData already appears in any id_Serial entry of
    ''' ChkItemSet. Without a loaded state it never rejects.
    ''' </summary>
    Private Function SerialCheck(codeData As String) As Boolean
        '''Serial check
        If stateSuccess = True Then
            For i = 0 To ChkItemSet.GetLength(1) - 1
                ' InStr matches substrings, so a code found inside a longer stored entry, such as
                ' one part of a "/"-joined list, also counts as a duplicate.
                If InStr(ChkItemSet(itemInfoList.id_Serial, i), codeData) > 0 Then
                    MsgBox("중복값이 존재합니다.", 48)
                    Return True '데이터가 존재
                End If
            Next
        End If
        Return False
    End Function

    Private Function compareSaveEx() As Boolean
        '''txbStateRead disable
        txbStateRead.Enabled = False
        ' Disabling the box first means these status texts do not trigger the scan handling in
        ' txbStateRead_TextChanged.
        txbStateRead.Text = "등록중"
        txbStateRead.BackColor = Color.Yellow

        ' Builds the date as yyyy-MM-dd for the database and MES save calls.
        Dim timeVal As String = Format(Now, "yyyy") + "-" + Format(Now, "MM") + "-" + Format(Now, "dd")
        '''등록할 날짜를 조회한다.

        If ckbAPIUse.Checked = True Or rdbMass.Checked = True Then

            ' Mass mode always takes apiMassSave, even with the API box unchecked. The API order
            ' save runs only after mesDataReg succeeds.
            If rdbMass.Checked = True Then
                If apiMassSave() = True Then
                    failForm()
                    Return True
                End If

            Else
                apiSerialData()
                If mesDataReg() = True Then
                    failForm()
                    Return True
                End If

                If mesDBOrderReg(timeVal) = True Then
                    failForm()
                    Return True
                End If
            End If


            '''Seiral data saved and order data registed

        Else
            ' The local database path saves with or without invoice data, depending on
            ' rdbStateInv.
            If rdbStateInv.Checked = True Then
                If dbSaveInv(timeVal) = True Then
                    failForm()
                    Return True
                End If
            Else
                If dbSave(timeVal) = True Then
                    failForm()
                    Return True
                End If

            End If
        End If

        txbStateRead.Text = "등록완료"
        ' After a successful save the next mass scan starts a new shipment through MassResetEx.
        StartFunc = True

        EndTime = DateTime.Now.TimeOfDay
        lbTimeEnd.Text = EndTime.ToString("hh\:mm\:ss")
        lbTimeEnd.Refresh()

        UseTime = EndTime - StartTime
        lbTimeTotal.Text = UseTime.ToString("hh\:mm\:ss")
        lbTimeTotal.Refresh()

        ' The average is whole seconds per requested item, and the assignment back to Integer
        ' rounds, e.g. 95 seconds over 4 items gives 23.75, stored as 24 and shown as 00:00:24.
        Dim UseTimeSum As Integer = UseTime.TotalSeconds

        '총량으로 나누어 준다.
        UseTimeSum = UseTimeSum / RequestCount

        AverTime = TimeSpan.FromSeconds(UseTimeSum)
        lbTimeAver.Text = AverTime.ToString("hh\:mm\:ss")
        lbTimeAver.Refresh()

        gbMapStInfo.BackColor = SystemColors.Control
        gbMapPkInfo.BackColor = SystemColors.Control
        btnSearch.Text = "검 색"
        txbInv.Enabled = False
        txbStateRead.Enabled = True
        ' Leaves the caret at the end of the status text, so the next scan appends after it and
        ' txbStateRead_TextChanged keeps only the new character.
        txbStateRead.SelectionStart = txbStateRead.TextLength
        txbStateRead.ScrollToCaret()

        Return False
    End Function

    ''' <summary>
    ''' Reads the order's items into ChkItemSet, one column per item, and returns False when found
    ''' or True when the order has no rows.
    ''' </summary>
    Private Function msProduct_Search(DataCode As String) As Boolean
        '처음 시작
        Dim Count As Integer = 0

        '제품정보를 조회함
        DBCmd = "SELECT Item_Code,Item_Name,Item_Count,Apply_Face,Apply_Eye "
        DBCmd = DBCmd & "FROM " & applyOrderDB & " "
        DBCmd = DBCmd & "WHERE Order_Code = '" & MySqlHelper.EscapeString(If(DataCode, String.Empty)) & "'"

        If DBQueryReader(DBCmd) Then
            Dim lastDBData As Integer
            lastDBData = sqlDataQuery.Length
            ' State mode allocates 5 rows, other modes 12, but only rows 0 to 4 are filled from
            ' the query. Fifteen returned values, for example, give three columns.
            If rdbState.Checked = True Then
                'Just state mapping. prodSearch array length is 5.
                ChkItemSet = New String(4, ((lastDBData / 5) - 1)) {}
            Else
                'Prod mapping and packing data. prodSearch array length is 12.
                ChkItemSet = New String(11, ((lastDBData / 5) - 1)) {}
            End If
            '''활용의 편리를 위해 열이 5로 고정되어 있기 때문에 sqlDataQuery의 길이에서
            '''열 부분을 나누어 준 다음 다시 -1로 준다.
            For i = 0 To ChkItemSet.GetLength(1) - 1
                For j = 0 To 4
                    ChkItemSet(j, i) = sqlDataQuery(Count)
                    Count += 1 '''Query 값을 가져옴과 동시에 값을 더해준다.
                Next

            Next i

            Return False
        Else
            Return True '없으면 종료.
        End If


    End Function

    ''' <summary>
    ''' Builds a grid of read-only textboxes in pntype, four per data column: state data comes from
    ''' ChkItemSet when type is True, pack data from packItemSet otherwise. It returns True, after a
    ''' message, if anything throws, such as a count that cannot be read as a number.
    ''' </summary>
    Private Function massListSetting(pntype As Panel, valueType As Short, type As Boolean) As Boolean
        Dim loopCnt As Integer  '''loopCount반복할 횟수'''
        Dim loopStart As Integer = 0 '''roop counf loop'''
        '''리스트 박스의 입력, valueType is setting other item's setting to 0 & type is choose that start setting from value table.

        '''type = 1이면 state information. 0이면 pack만들기. true일 때를 기본값으로 하자.
        Dim setCount As Short ''''출력할 값의 숫자

        Try

            ' Only the state grid is also kept in txbArrayList, indexed by item and column.
            If type = True Then
                loopCnt = (ChkItemSet.GetLength(1) - 1)
                StateTxbClear(funcList.msstate) '''loop count 체크 : stateSet.GetLength(1) - 1

                setCount = 3

                txbArrayList = New TextBox(loopCnt, 3) {}

                '''2차원 배열안에 텍스트 박스 출력. 행 : 자료 번호. 열 : Count 번호
                '''능률 향상을 위해 행을 먼저 돌리고, 열을 나중에 돌림.

            Else
                loopCnt = (packItemSet.GetLength(1) - 1)
                StateTxbClear(funcList.mspack)

                setCount = 3
            End If
            ' Box names join the layout prefix with the item index, so a panel must be cleared
            ' before rebuilding or two boxes would share a name.
            For i = 0 To loopCnt
                For j = 0 To setCount
                    Dim txb As New TextBox()
                    ' The first item sits at prodMapStartCol; each later item moves down by
                    ' prodMapHeight plus maplocplus when its first box is made, so all four boxes
                    ' of an item share one y.
                    If i = 0 Then
                        loopStart = prodMapStartCol
                    Else
                        If j = 0 Then loopStart = loopStart + prodMapHeight + maplocplus
                    End If
                    txb.Name = txbSetName(j) & i
                    pntype.Controls.Add(txb)
                    txb.Font = New System.Drawing.Font("함초롱바탕", 18, FontStyle.Bold)
                    txb.Size = New System.Drawing.Size(prodInfoWidth(j), prodMapHeight)

                    ' x and width come from the layout txbNameValue stored last, indexed by box
                    ' column 0 to 3.
                    txb.Location = New Point(prodInfoRow(j), loopStart)
                    '텍스트 박스 높이는 39, 간격은 5.
                    If type = True Then '''state용
                        ' Box j shows data row j + 1, so row 0 is not displayed.
                        txb.Text = ChkItemSet(j + 1, i)
                        txbArrayList(i, j) = txb
                        '''코드명: txmProdName0, txbProdName1

                        If j = 2 Then stateFullCount += ChkItemSet(itemInfoList.count, i)
                    Else '''pack용
                        txb.Text = packItemSet(j + 1, i)
                        ' Pack counts accumulate in packFullCount the same way, one addition per
                        ' item at the third box.
                        If j = 2 Then packFullCount += packItemSet(itemInfoList.count, i)
                    End If

                    txb.ReadOnly = True
                    txb.BackColor = Color.White
                Next
            Next
            Return False
        Catch ex As Exception

            ' The exception message is shown, and the partly built boxes stay in the panel.
            MsgBox("리스트를 생성하는 도중 오류가 발생하였습니다. :: " & ex.Message, 16)
            Return True

        End Try
    End Function

End Class
