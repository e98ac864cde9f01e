' Runs a scan-driven match of a slip code, a packing code and an invoice number, then saves the
' finished match. mappingRunning takes each scan and routes it by the flags mapStateOK, mapPackOk
' and mapInvOk and by the scan's length or prefix. Loaders, including the PostgreSQL readers
' stateCodeRun_API and stateinfoRun_API, fill the shared ProdSelect and ChkItemSet arrays. When
' all three flags are set, compareSave writes the match either as MES PUT requests followed by
' MySQL inserts or straight to MySQL, then resets the form itself or through failForm. The save
' helpers and useAPIDirect return True to mean stop, while mappingRunning and the two PostgreSQL
' readers return True on success.
Partial Public Class frm_Main
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Puts both info panels back to "N/A" on the default colour. Refresh repaints each box at
    ''' once, so the cleared values show even if slow or blocking work follows before the message
    ''' loop runs again.
    ''' </summary>
    Private Sub topInfoClear()
        'State Info Clear
        gbMapStInfo.BackColor = System.Drawing.SystemColors.Control
        txbMapState.Text = "N/A"
        txbMapDate.Text = "N/A"
        txbMapOrder.Text = "N/A"
        txbMapAccount.Text = "N/A"
        txbMapRefer.Text = "N/A"

        'Packing Info Clear
        gbMapPkInfo.BackColor = System.Drawing.SystemColors.Control
        txbMapPacking.Text = "N/A"
        txbMapPkDate.Text = "N/A"

        'Info Clear Refresh
        txbMapState.Refresh()
        txbMapDate.Refresh()
        txbMapOrder.Refresh()
        txbMapAccount.Refresh()
        txbMapRefer.Refresh()
        txbMapPacking.Refresh()
        txbMapPkDate.Refresh()
    End Sub

    ''' <summary>
    ''' Handles one scanned value and returns True when it was accepted. The flags decide which
    ''' field the scan fills. Once the slip and packing are accepted, the scan is the invoice.
    ''' Before that, a value of packingLength characters is a packing code, and anything else must
    ''' carry a slip prefix. A failed check shows a message and returns False, leaving the flags as
    ''' they were.
    ''' </summary>
    Private Function mappingRunning(ByVal codeData As String) As Boolean

        ' All three flags still set means the previous match is done, whether its save passed or
        ' failed, so this scan starts a new cycle.
        If mapStateOK And mapPackOk And mapInvOk Then           '입력 종료시 리셋
            Call mappingReset()
        End If

        ' In slip-plus-invoice mode no packing is scanned, so the packing step counts as done and
        ' the next scan after the slip goes to the invoice.
        If rdbStateInv.Checked Then
            mapPackOk = True
        End If

        If mapStateOK And mapPackOk Then
            txbInv.BackColor = Color.White
            txbInv.Text = codeData

            ' A value made only of spaces counts as empty.
            If txbInv.Text.Replace(" ", "") = "" Then                   '실행 종료
                txbInv.BackColor = Color.Red
                MsgBox("송장번호를 입력하지 않았습니다.", MsgBoxStyle.Exclamation)
                Return False
            End If

            ' Only a minimum length is enforced; longer values pass.
            If txbInv.Text.Length < invLimitCount Then                                  '길이 체크
                txbInv.BackColor = Color.Red
                MsgBox("양식에 맞지 않는 송장번호입니다.", MsgBoxStyle.Exclamation)
                Return False
            End If

            ' Rejects an invoice that repeats the slip or packing code already shown on screen.
            If txbInv.Text = txbMapState.Text Or txbInv.Text = txbMapPacking.Text Then     '같은 번호 존재 유무
                txbInv.BackColor = Color.Red
                MsgBox("패킹 번호 혹은 전표 번호는 송장 번호로 사용할 수 없습니다.", MsgBoxStyle.Exclamation)
                Return False
            End If

            ' Val reads the first character as a number, and a non-digit gives 0. For "7123…",
            ' noChk is 7, and it passes only if one of the four invList members equals 7.
            Dim noChk As Short = Val(Mid(txbInv.Text, 1, 1))
            If noChk <> invList.hanjin And noChk <> invList.cj And noChk <> invList.hanjin2 And noChk <> invList.cj2 Then
                txbInv.BackColor = Color.Red
                MsgBox("형식에 맞는 택배사가 존재하지 않습니다.", MsgBoxStyle.Exclamation)
                Return False
            End If

            ' Setting mapInvOk lets the check at the end of the method trigger the save.
            txbInv.BackColor = Color.ForestGreen
            mapInvOk = True
        Else
            ' This length test runs before the prefix test, so a slip code of exactly
            ' packingLength characters would be handled as a packing code.
            If codeData.Length = packingLength Then
                ' The packing counters are cleared before any check, so a rejected packing scan
                ' still leaves them empty.
                packFullCount = 0
                ReDim packItemSet(0, 0)
                If rdbStateInv.Checked Then
                    MsgBox("해당 기능은 제품 패킹 번호를 필요로 하지 않습니다.", MsgBoxStyle.Exclamation)
                    Return False
                End If

                ' The checks run in order and the first one that returns True ends the scan; the
                ' later checks do not run.
                If packingCompare(codeData) Then Return False
                If mappingCompare(codeData) Then Return False
                If packingSearch(codeData) Then Return False
                If comSearch(codeData) Then Return False
                If packDateSearch(codeData) Then Return False

                '먼저 등록 되는 Serial Code 제품들은 따로 DB를 작성하지 않음.
                txbMapPacking.Text = codeData

                '매칭 목록 작성
                If packListSetting(pnMapPkProd, funcList.mappack, False) Then Return False

                ' The packing panel turns green only after every check and the list build have
                ' passed.
                gbMapPkInfo.BackColor = Color.ForestGreen
                mapPackOk = True
            Else
                ' The slip is recognised by its first 7 characters (ERP prefix) or its first 3
                ' (MES prefix). Mid returns what is available when the code is shorter.
                If Mid(codeData, 1, 7) = firstState(firstStateList.ERP) Or Mid(codeData, 1, 3) = firstState(firstStateList.MES) Then
                    ' Clears the set-code state left by a previous slip before the loaders fill it
                    ' again.
                    setCodeUse = False
                    stateFullCount = 0
                    ' With the API box checked, data comes from PostgreSQL or through mesRunning,
                    ' otherwise from the database checks below. Both paths then share the backup,
                    ' set-code parsing and list build.
                    If ckbAPIUse.Checked Then
                        If ExistApiCompare(codeData) Then Return False
                        If ckbPostgre.Checked Then
                            If useAPIDirect(codeData) Then Return False
                        Else
                            'mes api 값 가져옴. (그 후 후 set code run)
                            If mesRunning(codeData) Then Return False
                        End If

                    Else
                        'DB에 이전에 등록된 상태에서 전표상태로 다시 진행하여 먼저 등록되어 있지 않은지 체크
                        If ExistDataCompare(codeData) Then Return False

                        'DB에 이미 전표가 입력되어 있는지 비교
                        If completeCompare(codeData) Then Return False

                        '주문자 DB에서 주문자 제품 찾아 옴.
                        If orderer_Search(codeData) Then Return False

                        '제품 정보 확인 및 DB에서 제품 찾아옴.
                        If Product_Search(codeData) Then Return False
                    End If

                    ' Runs on both loader paths, after the item data is loaded and before set
                    ' codes are parsed.
                    Call apiBackupData()

                    '세트코드 파싱 및 확인 (세트 코드 일 경우 코드 분할 계산)
                    If setCodeParsing() Then Return False

                    '매칭 목록 작성 (passing all)
                    If packListSetting(pnMapStProd, funcList.mapstate, True) Then Return False
                Else                    '그 외
                    ' Neither the packing length nor a slip prefix matched.
                    MsgBox("해당 번호의 데이터를 찾을 수 없습니다. 번호를 확인하여 주십시오.", MsgBoxStyle.Exclamation)
                    Return False
                End If

                '출력
                txbMapState.Text = ProdSelect(ProdList.OrderCode)
                txbMapDate.Text = ProdSelect(ProdList.BuyDate)
                txbMapOrder.Text = ProdSelect(ProdList.OrdererName)
                txbMapAccount.Text = ProdSelect(ProdList.AccountName)
                txbMapRefer.Text = ProdSelect(ProdList.Refer)
                gbMapStInfo.BackColor = System.Drawing.Color.ForestGreen
                mapStateOK = True
            End If
            ' Reached once both slip and packing are accepted, in either scan order. If
            ' statePackCompare returns True, only the packing flag is cleared, so the next scan
            ' must be a packing code again.
            If mapStateOK And mapPackOk Then
                If Not rdbStateInv.Checked AndAlso statePackCompare() Then
                    mapPackOk = False
                    Return False
                Else
                    txbInv.Enabled = True
                End If
            End If
        End If

        ' With auto mode the save runs now; otherwise the button changes to the register label and
        ' the save waits for the user.
        If mapStateOK And mapPackOk And mapInvOk Then
            If ckbAuto.Checked Then
                If compareSave() Then
                    Return False
                End If
            Else
                btnSearch.Text = "등 록"
            End If

        End If

        ' A failed auto save returns False above, so True here means the scan was taken and any
        ' save finished.
        Return True
    End Function

    'Direct Query Load
    Private Function useAPIDirect(ByVal CodeData As String) As Boolean
        '상태 관리 모듈 생성 (세트구분 등) by API Direct
        If stateCodeRun_API(CodeData) Then

            '상태별 사전 정리 API. (Machine MES API 테이블 기본 정리.)
            Call mesShotSearch()

            '상태정보 모듈 생성 (주문자 등) by API Direct
            If stateinfoRun_API(CodeData) Then Return False
        End If

        ' Reached when either PostgreSQL step fails. stateCodeRun_API and stateinfoRun_API return
        ' True on success, but the caller reads True as stop, so the result is inverted here.
        Return True
    End Function

    '상태정보 모듈 생성 (주문자 등) API Direct Access
    Private Function stateinfoRun_API(ByVal CodeData As String) As Boolean

        ' Loads customer fields for the slip. DISTINCT ON the receiver phone keeps one row per
        ' distinct phone number.
        Try
            DBCmd = "select distinct on(os.receiver_phone_number)"                              'code -3
            DBCmd = DBCmd & " io.created_at,co.code,co.name,"
            DBCmd = DBCmd & "os.customer_id,os.receiver_name,os.receiver_phone_number,os.receiver_zip_code,os.receiver_address,"
            DBCmd = DBCmd & "io.description"
            DBCmd = DBCmd & " from order_details od"
            DBCmd = DBCmd & " join order_sheets os on os.id = od.order_sheet_id"
            DBCmd = DBCmd & " join item_outflows io on io.order_detail_id = od.id"
            DBCmd = DBCmd & " left outer join companies co on co.id = os.partner_id"
            ' Single quotes in the code are doubled so the code stays inside the SQL string
            ' literal.
            DBCmd = DBCmd & " where os.code = '" & Replace(CodeData, "'", "''") & "'"
            DBCmd = DBCmd & " and od.deleted_at is null;"
            If pgDBQueryReader(DBCmd) Then

                ' Copies the values with a shift of one, so the first query column (created_at)
                ' lands in ProdSelect(1) and the ninth (description) in ProdSelect(9).
                ' ProdSelect(ProdList.OrderCode) is then overwritten with the scanned code.
                For i As Integer = 0 To pgDataQuery.Length - 1
                    ProdSelect(i + 1) = pgDataQuery(i)
                Next
                ProdSelect(ProdList.OrderCode) = CodeData

                ' A Refer value of "0" is shown as empty.
                If ProdSelect(ProdList.Refer) = "0" Then ProdSelect(ProdList.Refer) = String.Empty

                ' True here means success, unlike the save helpers in this class.
                Return True
            Else
                MsgBox("고객 데이터가 존재하지 않습니다. 데이터를 확인하여 주십시오.", MsgBoxStyle.Critical)
                Return False
            End If
        Catch ex As Exception
            MsgBox("Postgre 고객 데이터 불러오는 중 오류 발생 !! : " & ex.Message, MsgBoxStyle.Critical)
            Return False
        End Try

    End Function

    '상태 관리 모듈 생성 (세트구분 등) API Direct Access
    Private Function stateCodeRun_API(ByVal CodeData As String) As Boolean
        ' Index of the last item row; it sizes the second dimension of ChkItemSet.
        Dim setFullCount As Short
        Try
            DBCmd = "select io.state,it.code,it.name,io.expected_out_count,io.id"      '변환전. code -2
            DBCmd = DBCmd & " from order_details od"
            DBCmd = DBCmd & " join items it on it.id = od.item_id"
            DBCmd = DBCmd & " join order_sheets os on os.id = od.order_sheet_id"
            DBCmd = DBCmd & " join item_outflows io on io.order_detail_id = od.id"
            DBCmd = DBCmd & " where os.code = '" & Replace(CodeData, "'", "''") & "'"
            DBCmd = DBCmd & " and od.deleted_at is null;"
            ' The query returns five columns per row, and pgDataQuery is read as one flat list
            ' with sumCount walking through it.
            If pgDBQueryReader(DBCmd) Then
                ' For 3 rows the list has 15 values, so 15 / 5 - 1 = 2, the last row index.
                setFullCount = (pgDataQuery.Length / 5) - 1             'SubString / 5(type) = 전체 제품 갯수
                Dim sumCount As Integer = 0                                 'SubString 개체 Count

                '모듈 내부 변수 전체 복사 (이게 있어야 후에 DBquery 작동 가능 - 안그럼 값이 변경됨.)
                '전역 변수로 변환 후 ! DBquery 값 복사 후 complete say true
                If rdbState.Checked Then                                    '상태 변환 체크
                    ' State mode uses 6 slots per item (0 to 5) and the other modes use 11 (0 to
                    ' 10). The serial slot written below is only set outside state mode.
                    ReDim ChkItemSet(5, setFullCount)
                Else
                    ReDim ChkItemSet(10, setFullCount)
                End If

                For i As Integer = 0 To setFullCount        'keyValue 기준 갯수만큼 초기에 값 생성
                    For sp As Integer = 0 To 4
                        Select Case sp
                            Case directData.state                          '상태 값 확인 - 변경 확인용.
                                ' At the state column sumCount points at the row's first value, so
                                ' adding 5 jumps to the next row. The skipped row keeps its index
                                ' in ChkItemSet with its slots left unset. For example, if row 1
                                ' is not "registered", sumCount goes from 5 to 10.
                                If pgDataQuery(sumCount) <> "registered" Then
                                    sumCount += 5
                                    GoTo loopChkFail
                                End If
                            Case directData.code
                                ChkItemSet(itemInfoList.code, i) = pgDataQuery(sumCount)
                            Case directData.name
                                ChkItemSet(itemInfoList.name, i) = pgDataQuery(sumCount)
                            Case directData.count
                                ChkItemSet(itemInfoList.count, i) = pgDataQuery(sumCount)
                            Case directData.id
                                ChkItemSet(itemInfoList.id_Serial, i) = pgDataQuery(sumCount)
                            Case Else
                                MsgBox("잘못된 경로 개입입니다. useAPIDirect !", MsgBoxStyle.Critical)
                                Return False
                        End Select
                        ' One step per column; five steps complete a row.
                        sumCount += 1
                    Next
loopChkFail:
                    ' Runs for every row, skipped or not, so the serial slot always starts as
                    ' Nothing. The state-mode array has no serial slot.
                    If Not rdbState.Checked Then ChkItemSet(itemInfoList.serial, i) = Nothing             'serial code 사전 초기화.
                Next

                Return True
            Else
                MsgBox("데이터가 존재하지 않습니다. 데이터를 확인하여 주십시오.", MsgBoxStyle.Critical)
                Return False
            End If
        Catch ex As Exception
            MsgBox("Postgre 데이터 불러오는 중 오류 발생 !! : " & ex.Message, MsgBoxStyle.Critical)
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Returns True on failure after failForm has run. Returns False on success after resetting the
    ''' form. The match flags are not cleared here; mappingRunning resets them on the next scan.
    ''' </summary>
    Private Function compareSave() As Boolean
        txbStateRead.Enabled = False
        txbStateRead.Text = "등록중"
        txbStateRead.BackColor = Color.Yellow

        ' Builds a zero-padded year-month-day text joined by hyphens, used as Shipment_Date.
        Dim nowToday As String = Format(Now, "yyyy") & "-" & Format(Now, "MM") & "-" & Format(Now, "dd")

        ' API mode sends the MES update first and writes MySQL rows only if it passed. Without the
        ' API, slip-plus-invoice mode updates existing rows, and the other modes save through
        ' dbSave.
        If ckbAPIUse.Checked Then

            ' This must run before mesDataReg, which builds its JSON from the apiItemSet serials
            ' filled here. 전표+송장 compares no packing, so it has no serials and sends the invoice alone.
            If Not rdbStateInv.Checked Then apiSerialData()

            'DB 전표 번호로 세트 코드로 순서대로 API DB에 등록
            'Updated 2020-03-27
            If mesDataReg() Then
                Call failForm()
                Return True
            Else

                '데이터 베이스 적용
                If mesDBOrderReg(nowToday) Then
                    Call failForm()
                    Return True
                End If
            End If
        Else
            If rdbStateInv.Checked Then

                '기존 DB만 변화 API는 변화하지 않음. (관리자 확인으로 변환 작업은 기존 UI로 현장 작성)
                If dbSaveInv(nowToday) Then
                    Call failForm()
                    Return True
                End If
            Else
                'DB 직접 저장
                If dbSave(nowToday) Then
                    Call failForm()
                    Return True
                End If
            End If

        End If

        ' Success path: StartFunc is set and both panels return to the default colour.
        txbStateRead.Text = "등록완료"
        StartFunc = True
        gbMapStInfo.BackColor = System.Drawing.SystemColors.Control
        gbMapPkInfo.BackColor = System.Drawing.SystemColors.Control
        btnSearch.Text = "검 색"
        txbInv.Enabled = False
        txbStateRead.Enabled = True
        ' Puts the caret after the status text and scrolls to it.
        txbStateRead.SelectionStart = txbStateRead.Text.Length
        txbStateRead.ScrollToCaret()
        Return False
    End Function

    ''' <summary>
    ''' Same form reset as the success path, but it marks the invoice box red, shows the failure
    ''' text and leaves StartFunc unchanged.
    ''' </summary>
    Private Sub failForm()
        txbStateRead.Text = "등록실패"
        gbMapStInfo.BackColor = System.Drawing.SystemColors.Control
        gbMapPkInfo.BackColor = System.Drawing.SystemColors.Control
        txbInv.BackColor = Color.Red
        btnSearch.Text = "검 색"
        txbInv.Enabled = False
        txbStateRead.Enabled = True
        txbStateRead.SelectionStart = txbStateRead.Text.Length
        txbStateRead.ScrollToCaret()
    End Sub

    'DB 전표 번호로 세트 코드로 순서대로 API DB에 등록
    Private Function mesDataReg() As Boolean
        ' Outside map and mass modes nothing is sent, and False is returned as if the update
        ' passed.
        If rdbMap.Checked Or rdbMass.Checked Then                       '새로운 코드 인식.
            Dim jsonText As String
            Dim mesReturn As String

            ' setCodeUse chooses the item source: apiItemSet when set codes are in use, otherwise
            ' ChkItemSet. The JSON built for each item is the same.
            If setCodeUse Then      '전표로 사용 기존 이동
                For i As Integer = 0 To apiItemSet.GetLength(1) - 1
                    If rdbStateInv.Checked Then
                        jsonText = "{""expectedOutCount"":" & apiItemSet(itemInfoList.count, i) & ",""invoiceNumber"":""" & txbInv.Text & """}"
                    Else
                        ' Only items of type 0 send their serial list; other types and
                        ' slip-plus-invoice mode send the count and invoice only.
                        If apiItemSet(itemInfoList.type, i) = 0 Then
                            jsonText = "{""expectedOutCount"":" & apiItemSet(itemInfoList.count, i) & ",""serialNumber"":""" & apiItemSet(itemInfoList.serial, i) & """,""invoiceNumber"":""" & txbInv.Text & """}"
                        Else
                            jsonText = "{""expectedOutCount"":" & apiItemSet(itemInfoList.count, i) & ",""invoiceNumber"":""" & txbInv.Text & """}"
                        End If
                    End If
                    ' The id_Serial slot holds the MES id that the PUT is sent to. A "-1" reply
                    ' stops the loop, and items already sent are not sent again or undone here.
                    mesReturn = apiRequest_PUT(jsonText, apiItemSet(itemInfoList.id_Serial, i))
                    If mesReturn = "-1" Then
                        MsgBox("MES에 해당 데이터가 존재하지 않습니다. 확인하여 주십시오.", MsgBoxStyle.Exclamation)
                        Return True
                    End If
                Next
            Else
                For i As Integer = 0 To ChkItemSet.GetLength(1) - 1
                    If rdbStateInv.Checked Then
                        jsonText = "{""expectedOutCount"":" & ChkItemSet(itemInfoList.count, i) & ",""invoiceNumber"":""" & txbInv.Text & """}"
                    Else
                        If ChkItemSet(itemInfoList.type, i) = 0 Then
                            jsonText = "{""expectedOutCount"":" & ChkItemSet(itemInfoList.count, i) & ",""serialNumber"":""" & ChkItemSet(itemInfoList.serial, i) & """,""invoiceNumber"":""" & txbInv.Text & """}"
                        Else
                            jsonText = "{""expectedOutCount"":" & ChkItemSet(itemInfoList.count, i) & ",""invoiceNumber"":""" & txbInv.Text & """}"
                        End If
                    End If
                    mesReturn = apiRequest_PUT(jsonText, ChkItemSet(itemInfoList.id_Serial, i))
                    If mesReturn = "-1" Then
                        MsgBox("MES에 해당 데이터가 존재하지 않습니다. 확인하여 주십시오.", MsgBoxStyle.Exclamation)
                        Return True
                    End If
                Next
            End If

        End If
        Return False
    End Function

    ''' <summary>
    ''' Inserts one MySQL row per ChkItemSet item, repeating the slip, customer, invoice and packing
    ''' values on each row. Returns True as soon as one insert fails; rows inserted before that
    ''' remain.
    ''' </summary>
    Private Function mesDBOrderReg(ByVal nowToday As String) As Boolean
        Dim preparedDate As String
        Dim AccountCode As String
        Dim AccountName As String
        Dim SerialNum As String

        ' Keeps the text before the first space. If the space is at position 11, InStr gives 11
        ' and Mid takes the first 10 characters.
        preparedDate = Mid(ProdSelect(ProdList.BuyDate), 1, InStr(ProdSelect(ProdList.BuyDate), " ") - 1)

        ' In VB a string compared to Nothing with = is also True for "", so an empty account code
        ' is stored as SQL NULL too.
        If ProdSelect(ProdList.AccountCode) = Nothing Then           '만약 값이 null 일 경우 db에 null 입력 과정 수행
            AccountCode = "NULL"
        Else
            ' Non-empty values are quoted and passed through sqlText. NULL is written unquoted so
            ' the column gets a real null.
            AccountCode = "'" & sqlText(ProdSelect(ProdList.AccountCode)) & "'"
        End If
        If ProdSelect(ProdList.AccountName) = Nothing Then           '만약 값이 null 일 경우 db에 null 입력 과정 수행
            AccountName = "NULL"
        Else
            AccountName = "'" & sqlText(ProdSelect(ProdList.AccountName)) & "'"
        End If

        For i As Integer = 0 To ChkItemSet.GetLength(1) - 1             '제품 click 체크
            ' An item without serials gets a NULL Serial_Number, using the same empty-or-Nothing
            ' rule as the account fields.
            If ChkItemSet(itemInfoList.serial, i) = Nothing Then                                '만약 값이 null 일 경우 db에 null 입력 과정 수행
                SerialNum = "NULL"
            Else
                SerialNum = "'" & sqlText(ChkItemSet(itemInfoList.serial, i)) & "'"
            End If
            ' MySQL accepts VALUE as VALUES. Receiver_Name is filled with the orderer name, the
            ' same as Orderer_Name.
            DBCmd = "INSERT INTO " & mysqlAddress.applyOrderDB & "(DATETIME,Order_Code,DATE," &
                "Account_Code,Account_Name,Orderer_Code,Orderer_Name,Receiver_Name," &
                "Phone_Number,ZipCode,Address,Shipment_Date," &
                "Item_Code,Item_Name,Item_Count,Apply_Face,Apply_Eye," &
                "Invoice_Number,Packing_Code,Serial_Number,release_state) " &
                "VALUE(" &
                "Now(),'" & sqlText(txbMapState.Text) & "','" & sqlText(preparedDate) & "'," &
                AccountCode & "," & AccountName & ",'" & sqlText(ProdSelect(ProdList.OrdererCode)) &
                "','" & sqlText(ProdSelect(ProdList.OrdererName)) & "','" & sqlText(ProdSelect(ProdList.OrdererName)) & "','" & sqlText(ProdSelect(ProdList.phone)) &
                "','" & sqlText(ProdSelect(ProdList.zip)) & "','" & sqlText(ProdSelect(ProdList.Address)) & "','" & nowToday & "'," &
                "'" & sqlText(ChkItemSet(itemInfoList.code, i)) & "','" & sqlText(ChkItemSet(itemInfoList.name, i)) & "','" & sqlText(ChkItemSet(itemInfoList.count, i)) &
                "','" & sqlText(ChkItemSet(itemInfoList.face, i)) & "','" & sqlText(ChkItemSet(itemInfoList.eye, i)) &
                "','" & sqlText(txbInv.Text) & "','" & sqlText(txbMapPacking.Text) &
                "'," & SerialNum & ",'release')"
            If DBCommand(DBCmd) = False Then
                Return True
            End If
        Next

        Return False
    End Function

    ''' <summary>
    ''' Saves mass mode one set at a time from mapping_list; each entry is a 2-D string array of one
    ''' set's items. Returns True on the first failure; sets saved before it are not undone.
    ''' </summary>
    Private Function apiMassSave() As Boolean       'api Direct Accesss
        Dim jsonText As String
        Dim mesReturn As String
        ' cnt numbers the sets. It builds the Order_Code suffix and selects the MES id in
        ' SetIdCode.
        For cnt As Integer = 0 To mapping_list.Count - 1
            ' In datas, columns 0 to 5 are read per item row, while invoice (6) and packing (7)
            ' come from row 0 only.
            Dim datas(,) As String = DirectCast(mapping_list.Item(cnt), String(,))

            'Insert 전 데이터 값에 대한 작업 변환 및 데이터 코드 확인 작업 (set or end)
            Dim ser As String = ""

            'Insert 값 체크
            Dim setCode As String = ProdSelect(ProdList.OrderCode) & "/" & cnt + 1                    'Set Code
            ' Keeps the text before the first space, or the whole text where it has none.
            Dim preparedDate As String = Mid(ProdSelect(ProdList.BuyDate), 1, InStr(ProdSelect(ProdList.BuyDate) & " ", " ") - 1) '날짜만
            ' Recomputed for each set in the same format as in compareSave.
            Dim nowToday As String = Format(Now, "yyyy") & "-" & Format(Now, "MM") & "-" & Format(Now, "dd") 'Release Date

            For i As Integer = 0 To datas.GetLength(1) - 1                          '데이터 Insert 진행(DB)
                ' The ProdSelect fields are read by fixed index: 2 and 3 account, 4 and 5 orderer
                ' (5 also fills Receiver_Name), 6 phone, 7 zip, 8 address. setCode gets "/1", "/2"
                ' and so on, because + binds tighter than &, so cnt + 1 is added before joining.
                DBCmd = "INSERT INTO " & mysqlAddress.applyOrderDB & "( DATETIME
                                                         , Order_Code
                                                         , DATE
                                                         , Account_Code
                                                         , Account_Name
                                                         , Orderer_Code
                                                         , Orderer_Name
                                                         , Receiver_Name
                                                         , Phone_Number
                                                         , ZipCode
                                                         , Address
                                                         , Shipment_Date
                                                         , Item_Code
                                                         , Item_Name
                                                         , Item_Count
                                                         , Apply_Face
                                                         , Apply_Eye
                                                         , Invoice_Number
                                                         , Packing_Code
                                                         , Serial_Number
                                                         , release_state
                                                         ) 
                                                   VALUE ( Now() , '" & sqlText(setCode) & "', '" & sqlText(preparedDate) & "', '" & sqlText(ProdSelect(2)) & "', '" & sqlText(ProdSelect(3)) & "', '" & sqlText(ProdSelect(4)) & "', '" & sqlText(ProdSelect(5)) & "', '" & sqlText(ProdSelect(5)) & "', '" & sqlText(ProdSelect(6)) & "', '" & sqlText(ProdSelect(7)) & "', '" & sqlText(ProdSelect(8)) & "', '" & nowToday & "', '" & sqlText(datas(0, i)) & "', '" & sqlText(datas(1, i)) & "', '" & sqlText(datas(2, i)) & "', '" & sqlText(datas(3, i)) & "', '" & sqlText(datas(4, i)) & "', '" & sqlText(datas(6, 0)) & "', '" & sqlText(datas(7, 0)) & "', '" & sqlText(datas(5, i)) & "', 'release')"
                ' AndAlso skips DBCommand when the API box is unchecked, so no row is inserted in
                ' that mode; the UPDATE below is used instead.
                If ckbAPIUse.Checked AndAlso DBCommand(DBCmd) = False Then                              'DB 데이터 통신 이상시 종료
                    MsgBox("전표 데이터 등록 도중 오류가 발생하였습니다.", MsgBoxStyle.Exclamation)
                    Return True
                End If

                ' Collects the set's id_Serial values joined by "/", e.g. "a/b", to send as one
                ' serial list.
                If datas(itemInfoList.id_Serial, i) <> Nothing And datas(itemInfoList.id_Serial, i) <> String.Empty Then                      '시리얼번호 기입
                    If ser = String.Empty Then ser = datas(itemInfoList.id_Serial, i) Else ser = ser & "/" & datas(itemInfoList.id_Serial, i)
                End If
            Next

            ' Without the MES the slip's own rows, one per set, each take one set's shipment.
            If ckbAPIUse.Checked = False Then
                ' Values are passed as MySqlParameter objects. LIMIT 1 with release_state IS NULL
                ' claims one unreleased row, and once it is set to 'release' the next set's update
                ' takes another row. Continue For skips the MES call.
                DBCmd = "UPDATE " & applyOrderDB & " SET Shipment_Date = @day, Invoice_Number = @inv, Packing_Code = @pack, Serial_Number = @ser, release_state = 'release' WHERE Order_Code = @code AND release_state IS NULL LIMIT 1"
                If DBCommand(DBCmd, New MySqlParameter("@day", nowToday), New MySqlParameter("@inv", datas(itemInfoList.invoice_number, 0)), New MySqlParameter("@pack", datas(itemInfoList.packing_code, 0)), New MySqlParameter("@ser", ser), New MySqlParameter("@code", ProdSelect(ProdList.OrderCode))) = False Then Return True
                Continue For
            End If

            'json식 구현
            jsonText = "{""expectedOutCount"": 1,""serialNumber"":""" & ser & """,""invoiceNumber"":""" & datas(itemInfoList.invoice_number, 0) & """}"
            ' Each set is sent as one unit with expectedOutCount 1, to the MES id that SetIdCode
            ' holds for its position.
            mesReturn = apiRequest_PUT(jsonText, SetIdCode(cnt))
            If mesReturn = "-1" Then
                MsgBox("MES에 해당 데이터가 존재하지 않습니다. 확인하여 주십시오.", MsgBoxStyle.Exclamation)
                Return True
            End If
        Next

        Return False
    End Function

    ''' <summary>
    ''' In map mode with set codes, sends one PUT per serial. The id_Serial and serial texts of an
    ''' item are split on "/" in step, so the serial text needs at least as many parts as the id
    ''' text. The invoice comes from txbLabelCode, not txbInv.
    ''' </summary>
    Private Function apiSerialSave() As Boolean     'api 전표 직결 모드
        If rdbMap.Checked Then
            '단일 코드 1 제품 삭제 - 전용 모듈 생성
            'updated 2020-03-26
            If setCodeUse Then      '전표로 사용 기존 이동
                Dim jsonText As String
                Dim mesReturn As String

                For i As Integer = 0 To ChkItemSet.GetLength(1) - 1
                    ' <> String.Empty is also False for Nothing, so items with no serial are
                    ' skipped.
                    If ChkItemSet(itemInfoList.serial, i) <> String.Empty Then
                        Dim apiCode As String = ChkItemSet(itemInfoList.id_Serial, i)
                        Dim tempSer As String = ChkItemSet(itemInfoList.serial, i)

                        ' UBound of the split is the number of "/" separators. For "a/b/c" dataNum
                        ' is 2, giving three passes.
                        Dim dataNum As Integer = UBound(Split(apiCode, "/"))
                        For num As Integer = 0 To dataNum
                            Dim apiCodeAry As String
                            Dim serialAry As String
                            ' Each pass before the last cuts the first part off both texts. With
                            ' ids "a/b" and serials "s1/s2", pass 0 sends a with s1 and leaves "b"
                            ' and "s2" for the last pass.
                            If num < dataNum Then
                                apiCodeAry = Mid(apiCode, 1, InStr(apiCode, "/") - 1)
                                serialAry = Mid(tempSer, 1, InStr(tempSer, "/") - 1)
                                apiCode = Mid(apiCode, InStr(apiCode, "/") + 1, apiCode.Length)
                                tempSer = Mid(tempSer, InStr(tempSer, "/") + 1, tempSer.Length)
                            Else
                                apiCodeAry = Mid(apiCode, 1, apiCode.Length)
                                serialAry = Mid(tempSer, 1, tempSer.Length)
                            End If

                            '입력 값 완료 확인
                            jsonText = "{""expectedOutCount"": " & 1 & ",""serialNumber"":""" & serialAry & """,""invoiceNumber"":""" & txbLabelCode.Text & """}"
                            mesReturn = apiRequest_PUT(jsonText, apiCodeAry)
                            If mesReturn = "-1" Then
                                MsgBox("MES에 해당 데이터가 존재하지 않습니다. 확인하여 주십시오.", MsgBoxStyle.Exclamation)
                                Return True
                            End If
                        Next
                    End If
                Next
            End If
        End If
        Return False
    End Function

    ''' <summary>
    ''' Hands the serials scanned for each ChkItemSet item out to apiItemSet entries. Each entry is
    ''' matched by item code, or by its code appearing in the pk_Type text of a type-0 item.
    ''' SerCodeAdd keeps the serials not yet handed out, so later apiItemSet entries take what
    ''' earlier ones left.
    ''' </summary>
    Private Sub apiSerialData()
        '시리얼 코드 추가 입력
        '입력 조건 -> 하나의 제품에 데이터가 비어있는 제품에 하나씩 매칭 미적용시 (상태 업데이트)
        'updated 2020-03-20
        Dim SerCodeAdd(ChkItemSet.GetLength(1) - 1) As String
        ' Works on a copy, so ChkItemSet's serial text stays whole for apiItemReg's separator
        ' count.
        For i As Integer = 0 To ChkItemSet.GetLength(1) - 1
            SerCodeAdd(i) = ChkItemSet(itemInfoList.serial, i)
        Next

        For ag As Integer = 0 To apiItemSet.GetLength(1) - 1                            '상태 비교 api 관리시 하나로
            For co As Integer = 0 To ChkItemSet.GetLength(1) - 1                        '전표 번호로 비교
                If apiItemSet(itemInfoList.code, ag) = ChkItemSet(itemInfoList.code, co) Then
                    SerCodeAdd(co) = apiItemReg(SerCodeAdd(co), co, ag)                 'Ser 작업 수행
                Else                                                                    '메모로 비교 후 ser 작업
                    If InStr(ChkItemSet(itemInfoList.pk_Type, co), apiItemSet(itemInfoList.code, ag)) > 0 Then             'memo 비교
                        If ChkItemSet(itemInfoList.type, co) = 0 Then                                   'apiSer, 확인 후 등록
                            SerCodeAdd(co) = apiItemReg(SerCodeAdd(co), co, ag)
                        End If
                    End If
                End If
            Next
        Next
    End Sub

    ''' <summary>
    ''' For a type-0 item, moves as many serials from serStr as the api entry's count and returns
    ''' the rest. SpCount counts the "/" in the item's full serial text, not in serStr. For
    ''' "s1/s2/s3" (SpCount 2) and count 2, s1 and s2 are appended and "s3" is returned. Other types
    ''' mark the entry "1" and return serStr unchanged.
    ''' </summary>
    Private Function apiItemReg(serStr As String, chkNum As Short, apiNum As Short) As String
        '상태 체크 후 해당 제품이라면 빈자리에 시리얼 번호 등록
        If ChkItemSet(itemInfoList.type, chkNum) = 0 Then
            Dim SpCount As Short = UBound(Split(ChkItemSet(itemInfoList.serial, chkNum), "/"))

            ' Type "0" later makes mesDataReg include the serial list in the JSON.
            apiItemSet(itemInfoList.type, apiNum) = "0"                                                                  'SerCode 여부 체크

            For p As Double = 0 To apiItemSet(itemInfoList.count, apiNum) - 1                                             'Loop Count : 갯수만큼 loop
                ' When p reaches SpCount, the whole remainder is appended as the last serial and
                ' serStr is not shortened.
                If p = SpCount Then
                    If apiItemSet(itemInfoList.serial, apiNum) = String.Empty Then apiItemSet(itemInfoList.serial, apiNum) = serStr Else apiItemSet(itemInfoList.serial, apiNum) = apiItemSet(itemInfoList.serial, apiNum) & "/" & serStr
                Else                                                                                    '이후 ser 뽑음.
                    Dim serCodeNum As String = Mid(serStr, 1, InStr(serStr, "/") - 1)
                    serStr = Mid(serStr, InStr(serStr, "/") + 1, serStr.Length)

                    If apiItemSet(itemInfoList.serial, apiNum) = String.Empty Then apiItemSet(itemInfoList.serial, apiNum) = serCodeNum Else apiItemSet(itemInfoList.serial, apiNum) = apiItemSet(itemInfoList.serial, apiNum) & "/" & serCodeNum
                End If
            Next
        Else
            apiItemSet(itemInfoList.type, apiNum) = "1"
        End If

        ' A Nothing input also compares equal to String.Empty, so the caller gets "" rather than
        ' Nothing.
        If serStr = String.Empty Then
            Return String.Empty
        Else
            Return serStr
        End If
    End Function

    ''' <summary>
    ''' Slip-plus-invoice mode without the API: each item's existing rows for this slip get the
    ''' invoice number, shipment date and release state. Every row matching both the slip code and
    ''' the item code is updated. Returns True on the first failed command.
    ''' </summary>
    Private Function dbSaveInv(ByVal nowToday As String) As Boolean            '송장번호만 등록한다.
        '해당 사항이 없다면 데이터 베이스에 제품 확인 및 입력
        For i As Integer = 0 To ChkItemSet.GetLength(1) - 1             '제품 click 체크
            DBCmd = "UPDATE " & mysqlAddress.applyOrderDB & " SET Shipment_Date = '" & nowToday & "', Invoice_Number = '" & sqlText(txbInv.Text) & "', release_state = 'release' WHERE Order_Code = '" & sqlText(txbMapState.Text) & "' AND Item_Code = '" & sqlText(ChkItemSet(itemInfoList.code, i)) & "'"
            If DBCommand(DBCmd) = False Then
                MsgBox("데이터베이스에 없는 제품이 포함되어 있습니다.", MsgBoxStyle.Critical)
                Return True
            End If
        Next

        Return False
    End Function

End Class
