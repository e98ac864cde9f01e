' Loads the expected item list for a scanned slip or packing code and checks what was packed
' against it. orderSearch picks the path by the code's shape. A code of packingLength runs
' packing, orderer, serial and consumable lookups. An ERP- or MES-prefixed slip code is loaded
' either from the MES web API (mesRunning, mesDateSet, mesParsing, mesShotSearch) or from the
' database. Expected items live in the shared two-dimensional ChkItemSet and packed ones in
' packItemSet, with itemInfoList rows and one column per item, and statePackmsCompare matches the
' two. Most helpers return True on failure, but comSearchOut, comSearchCount and serialDivision
' return True on success, and their callers invert it.
Imports State_Comparision_Ver_1._0._0.MySQLModule
Imports State_Comparision_Ver_1._0._0.mesAPIModule
Imports Newtonsoft.Json.Linq

Partial Public Class frm_Main
    Inherits System.Windows.Forms.Form

    'SQL 문

    '제품 데이터 관련 부분이다.

    '제품의 개수를 확인하는 부분이다.
    Private Function statePackmsCompare() As Boolean
        ' packable is reset for each packed column and read after the loop over expected columns,
        ' both to leave that loop and to decide whether the packed column failed.
        Dim packable As Boolean
        ' Returns True when the packed list does not match the expected list, False when it does.
        ' Each packed column must find an expected column, not yet taken by another packed column,
        ' with the same code and equal rows 2, 3 and 4. The first packed column that finds none is
        ' marked red and ends the check.
        Dim taken(ChkItemSet.GetLength(1) - 1) As Boolean
        ' Column counts must be equal first; since each packed column then claims a distinct
        ' expected column, equal counts make the pairing one-to-one.
        If ChkItemSet.GetLength(1) = packItemSet.GetLength(1) Then
            For packCnt = 0 To packItemSet.GetLength(1) - 1
                packable = False
                For chkCnt = 0 To ChkItemSet.GetLength(1) - 1
                    Dim tmpProdCode As String

                    '/ 구분자로 구분 명으로 시작 제목과 수못 저장
                    Dim cutData As String = packItemSet(itemInfoList.code, packCnt)
                    ' A packed code may hold several codes joined by "/", as comSearchOut builds
                    ' for consumables, and the column matches when any segment equals the expected
                    ' code. slashCount is the number of slashes, so slashCount + 1 segments are
                    ' visited: for "A1/A2" against expected "A2", i = 0 takes "A1" leaving "A2",
                    ' and i = 1 takes the remainder "A2", which matches.
                    Dim slashCount As Int16 = UBound(Split(packItemSet(itemInfoList.code, packCnt), "/"))
                    For i = 0 To slashCount
                        If i = slashCount Then
                            ' The last segment is whatever text remains after the earlier segments
                            ' were cut off.
                            tmpProdCode = Microsoft.VisualBasic.Mid(cutData, 1, cutData.Length)
                        Else
                            ' Take the text before the first slash, then drop it and the slash
                            ' from cutData.
                            tmpProdCode = Microsoft.VisualBasic.Mid(cutData, 1, InStr(cutData, "/") - 1)
                            cutData = Microsoft.VisualBasic.Mid(cutData, InStr(cutData, "/") + 1, cutData.Length)
                        End If

                        If tmpProdCode = ChkItemSet(itemInfoList.code, chkCnt) And Not taken(chkCnt) Then
                            If ChkItemSet(itemInfoList.count, chkCnt) = packItemSet(itemInfoList.count, packCnt) Then
                                If ChkItemSet(itemInfoList.face, chkCnt) = packItemSet(itemInfoList.face, packCnt) Then
                                    If ChkItemSet(itemInfoList.eye, chkCnt) = packItemSet(itemInfoList.eye, packCnt) Then

                                        '코드 체크 부분
                                        'string.IsNullOrEmpty() 문자가 비어있으면 true
                                        'string.IsNullOrWhiteSpace() 문자가 비어있거나 space Bar 로 구성되면 true
                                        If ChkItemSet(itemInfoList.id_Serial, chkCnt) = String.Empty Then
                                            ChkItemSet(itemInfoList.id_Serial, chkCnt) = packItemSet(itemInfoList.id_Serial, packCnt)
                                        Else
                                            ' Each pack of the shipment matches the expected
                                            ' column again. Its row 5 then collects all their
                                            ' codes joined by "/".
                                            ChkItemSet(itemInfoList.id_Serial, chkCnt) &= "/" & packItemSet(itemInfoList.id_Serial, packCnt)
                                        End If
                                        packable = True
                                        taken(chkCnt) = True
                                        ' This leaves only the segment loop. The check on packable
                                        ' below also leaves the loop over expected columns, so
                                        ' each packed column is matched at most once.
                                        Exit For
                                    End If
                                End If
                            End If
                        End If
                    Next
                    If packable = True Then
                        Exit For
                    End If
                Next
                If packable = False Then
                    ' Only the first four text boxes of the failing packed row are colored.
                    For txtboxColorchange = 0 To 3
                        txbArrayList(packCnt, txtboxColorchange).BackColor = Color.Red
                    Next
                    gbMapPkInfo.BackColor = Color.Red
                    MsgBox("맞지 않는 제품이 포장되어 있습니다. 확인하여 주십시오.", MsgBoxStyle.Critical)
                    ' Returning here leaves later packed columns unchecked, while expected columns
                    ' matched so far keep the serials already written into them.
                    Return True
                End If
            Next
            Return False
        Else
            ' On a count mismatch, every packed row is flagged in its text box at index
            ' txbList.Count, and no pairing is tried.
            For indexChk = 0 To packItemSet.GetLength(1) - 1
                txbArrayList(indexChk, txbList.Count).BackColor = Color.Red
            Next
            gbMapPkInfo.BackColor = Color.Red
            MsgBox("항목 개수가 맞지 않습니다.", MsgBoxStyle.Critical)
            Return True
        End If
    End Function

    '전표 번호 입력을 검사하고, 입력된 번호에 대한 제품 리스트를 출력하는 부분이다. 전표번호에서 주문자 정보로 1차 검색 후, 주문자 데이터가 없을 시 제품 데이터 검색으로 변환하여 진행한다.
    Private Function orderSearch(ByVal codeData As String) As Boolean
        '코드데이터 텍스트 길이 체크
        '포장코드인지 아닌지 판단한다.
        If codeData.Length = packingLength Then
            ' Each helper here returns True when it fails, and orderSearch then returns False so
            ' the form is not filled.
            If packingCompare(codeData) Then
                Return False
            End If

            Dim searchResult As String
            ' orderPackingCompare yields "FAIL" to stop, "NOLINK" to run nolinkOutput instead of
            ' an orderer search, or otherwise a value that orderer_Search looks up.
            searchResult = orderPackingCompare(codeData)
            If searchResult = "FAIL" Then
                Return False
            ElseIf searchResult = "NOLINK" Then
                nolinkOutput()
            Else
                If orderer_Search(searchResult) Then
                    Return False
                End If
            End If

            ' Serials, then consumables, are read by the packing code itself, and
            ' ListSetting(True) runs only after both succeeded.
            If packingSearch(codeData) Then
                Return False
            End If


            If comSearch(codeData) Then
                Return False
            End If


            If ListSetting(True) Then
                MsgBox("제품 리스트 생성 중 오류가 발생하였습니다.", MsgBoxStyle.Critical)
                Return False
            End If

        Else
            ' The ERP prefix is compared on seven characters and the MES prefix on three; Mid
            ' returns the whole string when it is shorter, so a short code fails both tests and
            ' gets the format message.
            If Microsoft.VisualBasic.Mid(codeData, 1, 7) = firstState(firstStateList.ERP) Or Microsoft.VisualBasic.Mid(codeData, 1, 3) = firstState(firstStateList.MES) Then
                ' The checkbox picks the source: the MES web API, or the database lookups in the
                ' order existing-data check, orderer, products.
                If ckbAPIUse.Checked = True Then
                    If mesRunning(codeData) Then
                        Return False
                    End If
                Else
                    If ExistDataCompare(codeData) Then
                        Return False
                    End If

                    If orderer_Search(codeData) Then
                        Return False
                    End If

                    If Product_Search(codeData) Then
                        MsgBox("해당 전표코드의 제품 데이터가 존재하지 않습니다.", MsgBoxStyle.Critical)
                        Return False
                    End If
                End If

                ' Unlike the packing path, a ListSetting failure here returns without a message.
                If ListSetting(True) Then
                    Return False
                End If
            Else
                MsgBox("전표번호 양식과 맞지 않습니다. 전표번호를 확인하여 주십시오.", MsgBoxStyle.Exclamation)
                Return False
            End If
        End If

        '화면구성에 필요한 부분
        txbChkState.Text = ProdSelect(ProdList.OrderCode)

        ' ProdSelect was filled by whichever path ran above; on the MES path its order code slot
        ' is set by mesRunning only after parsing.
        txbChkCode.Text = ProdSelect(ProdList.OrdererCode)
        txbChkOrderer.Text = ProdSelect(ProdList.OrdererName)
        txbChkAcc.Text = ProdSelect(ProdList.AccountName)
        txbChkDate.Text = ProdSelect(ProdList.BuyDate)
        txbChkRefer.Text = ProdSelect(ProdList.Refer)
        txbChkAD.Text = ProdSelect(ProdList.Address)

        ' True tells the caller the slip was loaded and shown.
        Return True
    End Function

    Private Function mesRunning(ByVal codeData As String) As Boolean
        ' mesDate is cleared because mesDateSet leaves it untouched whenever it rejects the code
        ' before parsing a date.
        mesDate = Nothing

        If mesDateSet(codeData) Then
            MsgBox("MES 형식과 맞지 않는 코드 번호입니다.", MsgBoxStyle.Exclamation)
            Return True
        Else
            ' Records are requested from the slip's date up to the next day; both Date values
            ' become text through the default Date-to-String conversion.
            Dim getContentMes As String = "createdAtFrom=" & mesDate & "&createdAtTo=" & mesDate.AddDays(1) & ""


            Dim request As String
            request = apiRequest_GET(apiItemOutURL, getContentMes)

            ' A reply of "-1" is taken as no registered data and ends the lookup.
            If request = "-1" Then
                MsgBox("등록된 데이터가 존재하지 않습니다.", MsgBoxStyle.Exclamation)
                Return True
            End If

            ' mesParsing recreates ChkItemSet and ProdSelect, so the shot lookup and the order
            ' code assignment must follow it; done earlier, both would be overwritten.
            If mesParsing(request, codeData) Then
                Return True
            Else
                mesShotSearch()
                ProdSelect(ProdList.OrderCode) = codeData
                Return False
            End If

        End If
    End Function

    ''' <summary>
    ''' Fills the face and eye rows of every expected column from the product list table by item
    ''' code; an item with no row there gets 0 for both, which statePackmsCompare then compares as
    ''' is.
    ''' </summary>
    Private Sub mesShotSearch()
        For vChk = 0 To ChkItemSet.GetLength(1) - 1
            ' Backslashes and single quotes in the item code are doubled so it stays inside the
            ' quoted SQL literal.
            DBCmd = "SELECT FaceShot,EyeShot FROM " & applyPlistDB & " WHERE ItemCode = '" & Replace(Replace(ChkItemSet(itemInfoList.code, vChk), "\", "\\"), "'", "''") & "'"
            If DBQueryReader(DBCmd) <> 0 Then
                ' sqlDataQuery holds the selected columns in order, so index 0 is FaceShot and 1
                ' is EyeShot.
                ChkItemSet(itemInfoList.face, vChk) = sqlDataQuery(0)
                ChkItemSet(itemInfoList.eye, vChk) = sqlDataQuery(1)
            Else
                ChkItemSet(itemInfoList.face, vChk) = 0
                ChkItemSet(itemInfoList.eye, vChk) = 0
            End If
        Next
    End Sub

    ''' <summary>
    ''' Builds ChkItemSet columns and ProdSelect header fields from the MES reply, keeping only
    ''' records whose order sheet code equals codeData and whose state is not "canceled"; any
    ''' failure shows a message and returns True.
    ''' </summary>
    Private Function mesParsing(ByVal pData As String, ByVal codeData As String) As Boolean
        Dim tmpStr As String
        Try
            Dim i As Short = 0
            Dim notFoundIndex As Boolean = False

            '지도 모드, 검사 모드 여부에 따른 상품 배열 세팅
            If rdbState.Checked = True Then
                ' Row count follows the mode: 6 rows in state mode, 11 in map mode, 12 otherwise;
                ' the ReDim Preserve calls below keep that row count and only add columns.
                ChkItemSet = New String(5, 0) {}
            ElseIf rdbMap.Checked = True Then
                ChkItemSet = New String(10, 0) {}
            Else
                ChkItemSet = New String(11, 0) {}
            End If

            ' ProdSelect is replaced with 10 empty slots, discarding any earlier header.
            ProdSelect = New String(9) {}

            '연결모드 체크부분
            Dim firstParsing As JObject = JObject.Parse(pData)
            ' The reply must carry the code token "SUCCESS"; its data token is itself JSON text
            ' whose row token lists the records, and a row list of "[]" means nothing exists in
            ' the date range.
            tmpStr = firstParsing.SelectToken(apiCommand(parsingCode.code)).ToString

            If tmpStr <> "SUCCESS" Then
                MsgBox("Data를 불러오는데 실패하였습니다.", MsgBoxStyle.Critical)
                Return True
            End If

            tmpStr = firstParsing.SelectToken(apiCommand(parsingCode.data)).ToString
            firstParsing = JObject.Parse(tmpStr)
            tmpStr = firstParsing.SelectToken(apiCommand(parsingCode.row)).ToString

            If tmpStr = "[]" Then
                MsgBox("MES에 존재하지 않은 데이터입니다.", MsgBoxStyle.Exclamation)
                Return True
            End If

            '전체 리스트 구성 부분
            Dim fullList As JArray = JArray.Parse(tmpStr)
            ' Records for other slips created on the same date come back too; each record's order
            ' detail holds an order sheet whose code is compared with codeData.
            For fullIndex = 0 To fullList.Count - 1
                Dim itemData As String
                Dim itemParse As JObject
                itemData = fullList(fullIndex).Item(apiCommand(parsingCode.orderDetail)).ToString

                ' A JSON null detail becomes an empty string, which VB treats as equal to Nothing,
                ' so such records are skipped entirely.
                If itemData <> Nothing Then
                    itemParse = JObject.Parse(itemData)
                    itemData = itemParse.SelectToken(apiCommand(parsingCode.orderSheet)).ToString
                    itemParse = JObject.Parse(itemData)
                    tmpStr = itemParse.SelectToken(apiCommand(parsingCode.code)).ToString

                    'Searchpoint 문자열을 추출 후 들어온 문자열과 대조 진행
                    If tmpStr = codeData Then
                        Dim checkData As String
                        checkData = fullList(fullIndex).Item(apiCommand(parsingCode.state)).ToString
                        '아이템을 입력할 경우 여기서 데이터 추출이 필요하다. 데이터 추출 시 조건문 작성을 통해 해당 라인 데이터를 불러와야 한다.
                        '조건 추가 부분
                        If checkData <> "canceled" Then
                            '배열 추가 부분
                            If rdbState.Checked = True Then
                                ' i is the next free column; column 0 already exists, so the first
                                ' kept record fills it without growing the array.
                                ReDim Preserve ChkItemSet(5, i)
                            ElseIf rdbMap.Checked = True Then
                                ReDim Preserve ChkItemSet(10, i)
                            Else
                                ReDim Preserve ChkItemSet(11, i)
                            End If
                            'Quantity 부분
                            ChkItemSet(itemInfoList.id_Serial, i) = fullList(fullIndex).Item(apiCommand(parsingCode.id)).ToString

                            '전표파싱 부분
                            ProdSelect(ProdList.OrdererCode) = itemParse.SelectToken(apiCommand(parsingCode.ordererCode)).ToString
                            ' Header fields are overwritten by every kept record, so the values of
                            ' the last kept record remain.
                            ProdSelect(ProdList.OrdererName) = itemParse.SelectToken(apiCommand(parsingCode.ordererName)).ToString
                            ProdSelect(ProdList.phone) = itemParse.SelectToken(apiCommand(parsingCode.phone)).ToString
                            ProdSelect(ProdList.zip) = itemParse.SelectToken(apiCommand(parsingCode.zip)).ToString
                            ProdSelect(ProdList.Address) = itemParse.SelectToken(apiCommand(parsingCode.address)).ToString

                            ChkItemSet(itemInfoList.count, i) = fullList(fullIndex).Item(apiCommand(parsingCode.itemcount)).ToString

                            ProdSelect(ProdList.BuyDate) = fullList(fullIndex).Item(apiCommand(parsingCode.regDate)).ToString

                            Dim orderer As String
                            orderer = fullList(fullIndex).Item(apiCommand(parsingCode.accuount)).ToString
                            ' The account object is optional and leaves both account fields empty
                            ' when absent, whereas a record without an item object fails the whole
                            ' parse.
                            If orderer <> Nothing Then
                                '전표파싱 부분
                                itemParse = JObject.Parse(orderer)
                                ProdSelect(ProdList.AccountCode) = itemParse.SelectToken(apiCommand(parsingCode.code)).ToString 'Client
                                ProdSelect(ProdList.AccountName) = itemParse.SelectToken(apiCommand(parsingCode.name)).ToString 'Vendor
                            Else
                                ProdSelect(ProdList.AccountCode) = String.Empty
                                ProdSelect(ProdList.AccountName) = String.Empty
                            End If


                            Dim pCode As String
                            pCode = fullList(fullIndex).Item(apiCommand(parsingCode.item)).ToString
                            If pCode <> Nothing Then
                                '전표파싱 부분
                                itemParse = JObject.Parse(pCode)
                                ChkItemSet(itemInfoList.code, i) = itemParse.SelectToken(apiCommand(parsingCode.code)).ToString
                                ChkItemSet(itemInfoList.name, i) = itemParse.SelectToken(apiCommand(parsingCode.name)).ToString
                            Else
                                MsgBox("등록 데이터 중 제품이 등록되어 있지 않는 항목이 존재합니다.", MsgBoxStyle.Exclamation)
                                Return True
                            End If


                            ' A kept record advances the column index and clears notFoundIndex.
                            i += 1
                            notFoundIndex = False
                        End If
                    Else
                        ' The flag is set only while column 0 has no code yet, and a later kept
                        ' record clears it, so in effect the parse fails when no record was kept
                        ' and a record for another slip was seen; if every matching record is
                        ' canceled and none differ, the result is success with one empty column.
                        If ChkItemSet(itemInfoList.code, 0) = "" Then
                            notFoundIndex = True

                        End If
                    End If

                End If

            Next

            If notFoundIndex Then
                MsgBox("등록된 코드 번호가 존재하지 않습니다. 번호를 확인하여 주십시오.", MsgBoxStyle.Exclamation)
                Return True
            End If

            Return False
        Catch ex As Exception
            ' Any exception, such as from malformed JSON, is reported and counts as failure.
            MsgBox("MES 데이터를 처리하는 도중 오류가 발생하였습니다." & vbNewLine & ex.Message)
            Return True
        End Try
    End Function

    ''' <summary>
    ''' Reads the slip date from an MES code into mesDate and returns False on success. The code
    ''' needs the MES prefix and a dash, with six characters between them read as yymmdd in the
    ''' 2000s; the length formula assumes the prefix starts the code, as orderSearch requires. With
    ''' a three-character prefix followed by 240115-0007, the dash is at position 10, so Mid takes
    ''' 10 - 3 - 1 = 6 characters from position 4, giving 240115 and then 2024-01-15.
    ''' </summary>
    Private Function mesDateSet(ByVal codeData As String) As Boolean
        ' Split yields more than one piece only when the separator occurs in the code.
        If UBound(Split(codeData, firstState(firstStateList.MES))) > 0 Then
            If UBound(Split(codeData, "-")) > 0 Then
                Dim mesTempDate As String
                mesTempDate = Mid(codeData, InStr(codeData, firstState(firstStateList.MES)) + firstState(firstStateList.MES).Length, (InStr(codeData, "-") - firstState(firstStateList.MES).Length - 1))
                If mesTempDate.Length = 6 Then
                    ' 20 & ... concatenates as text, putting the century in front of the two-digit
                    ' year.
                    mesTempDate = 20 & Mid(mesTempDate, 1, 2) & "-" _
                        & Mid(mesTempDate, 3, 2) & "-" _
                        & Mid(mesTempDate, 5, 2)

                    ' A date that does not exist, such as month 13, is rejected like any other form.
                    If Not Date.TryParse(mesTempDate, mesDate) Then Return True

                    Return False
                End If
            End If
        End If

        Return True
    End Function

    '소모품 관련 부분이다.
    'packing Data가 존재하는 데이터에서 소모품을 갖고온다.
    Private Function comSearch(ByVal codeData As String) As Boolean
        ' comSearchCount and comSearchOut return True on success; comSearch inverts this to fit
        ' orderSearch's True-on-failure rule.
        If comSearchCount(codeData) Then
            If comSearchOut() Then
                Return False
            Else
                Return True
            End If
        Else
            Return True
        End If
    End Function

    ''' <summary>
    ''' For each consumable with a nonzero count, looks up its item rows and appends one column to
    ''' ChkItemSet in state mode, or to packItemSet otherwise.
    ''' </summary>
    Private Function comSearchOut() As Boolean
        Try
            Dim ProductCode As String = Nothing
            Dim ProductName As String = Nothing

            ' The loop index is used as ProdCode, so each consumable's identity is its position in
            ' comSearchCount's SELECT list.
            For chkComIndex = 0 To cCountList_max_index
                ProductCode = Nothing
                ProductName = Nothing
                If cCountData(chkComIndex) <> 0 Then
                    DBCmd = "SELECT ItemCode,ItemName FROM " & applyClistDB & " WHERE ProdCode = '" & chkComIndex & "'"
                    If DBQueryReader(DBCmd) <> 0 Then
                        ' Even positions of sqlDataQuery are taken as ItemCode and odd ones as
                        ' ItemName. All codes are joined with "/" so statePackmsCompare can match
                        ' any of them, while the shortest name is kept: rows (A1, Gel 50) and (A2,
                        ' Gel) give code A1/A2 and name Gel.
                        For i2 = 0 To (sqlDataQuery.Length) - 1
                            If i2 Mod (2) = 0 Then
                                If ProductCode = Nothing Then
                                    ProductCode = sqlDataQuery(i2)
                                Else
                                    ProductCode = ProductCode & "/" & sqlDataQuery(i2)
                                End If
                            Else
                                If ProductName = Nothing Then
                                    ProductName = sqlDataQuery(i2)
                                Else
                                    If ProductName.Length > sqlDataQuery(i2).ToString.Length Then ProductName = sqlDataQuery(i2)
                                End If
                            End If
                        Next
                        If rdbState.Checked = True Then
                            ' An empty code in column 0 means nothing was added yet, so the array
                            ' is recreated with 9 rows and one column; otherwise one column is
                            ' appended. Consumables get 0 for face and eye and pk_Type 1.
                            If ChkItemSet(itemInfoList.code, 0) = Nothing Then
                                ReDim ChkItemSet(8, 0)
                                ChkItemSet(itemInfoList.code, 0) = ProductCode '품번
                                ChkItemSet(itemInfoList.name, 0) = ProductName '품명
                                ChkItemSet(itemInfoList.count, 0) = cCountData(chkComIndex) '수량
                                ChkItemSet(itemInfoList.face, 0) = 0 'SP
                                ChkItemSet(itemInfoList.eye, 0) = 0 'EP
                                ChkItemSet(itemInfoList.pk_Type, 0) = 1
                            Else
                                Dim addindex As Int16 = ChkItemSet.GetLength(1)
                                ReDim Preserve ChkItemSet(8, addindex)
                                ChkItemSet(itemInfoList.code, addindex) = ProductCode '품번
                                ChkItemSet(itemInfoList.name, addindex) = ProductName '품명
                                ChkItemSet(itemInfoList.count, addindex) = cCountData(chkComIndex) '수량
                                ChkItemSet(itemInfoList.face, addindex) = 0 'SP
                                ChkItemSet(itemInfoList.eye, addindex) = 0 'EP
                                ChkItemSet(itemInfoList.pk_Type, addindex) = 1
                            End If
                        Else
                            ' Outside state mode the same pattern fills packItemSet instead.
                            If packItemSet(itemInfoList.code, 0) = Nothing Then
                                ReDim packItemSet(8, 0)
                                packItemSet(itemInfoList.code, 0) = ProductCode '품번
                                packItemSet(itemInfoList.name, 0) = ProductName '품명
                                packItemSet(itemInfoList.count, 0) = cCountData(chkComIndex) '수량
                                packItemSet(itemInfoList.face, 0) = 0 'SP
                                packItemSet(itemInfoList.eye, 0) = 0 'EP
                                packItemSet(itemInfoList.pk_Type, 0) = 1
                            Else
                                Dim addindex As Int16 = packItemSet.GetLength(1)
                                ReDim Preserve packItemSet(8, addindex)
                                packItemSet(itemInfoList.code, addindex) = ProductCode '품번
                                packItemSet(itemInfoList.name, addindex) = ProductName '품명
                                packItemSet(itemInfoList.count, addindex) = cCountData(chkComIndex) '수량
                                packItemSet(itemInfoList.face, addindex) = 0 'SP
                                packItemSet(itemInfoList.eye, addindex) = 0 'EP
                                packItemSet(itemInfoList.pk_Type, addindex) = 1
                            End If


                        End If

                    Else
                        ' A consumable with a count but no item rows stops the whole load; columns
                        ' appended before it remain.
                        MsgBox("존재하지 않은 소모품 항목이 존재합니다.", MsgBoxStyle.Exclamation)
                        Return False
                    End If
                End If
            Next
            Return True
        Catch ex As Exception
            MsgBox("소모품 항목을 불러오는 도중 오류가 발생하였습니다. :: " & ex.Message, MsgBoxStyle.Critical)
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Reads all consumable counts of the packing code in one query, with escaping as in
    ''' mesShotSearch; position i of the SELECT list becomes cCountData(i).
    ''' </summary>
    Private Function comSearchCount(ByVal codeData As String) As Boolean
        DBCmd = "SELECT Mask5Cnt
                       ,Mask10Cnt
                       ,HairBandCnt
                       ,GelCnt
                       ,MiniGelCnt
                       ,AmpleCnt
                       ,CreamCnt
                       ,UmbrellaCnt
                       ,FenCnt
                       ,ChargerCnt
                       ,CableCnt
                       ,TonerCnt
                       ,Case_PRO_Black
                       ,Case_PRO_Beige
                       ,Case_PRO_Red
                       ,Case_PRO_Pink
                       ,Case_MAX_Black
                       ,Case_MAX_Apr
                       ,Case_MAX_Mint
                       ,Case_MAX_Beige
                       ,SoothingGelCnt
                       ,Carton0_Cnt
                       ,Carton1_Cnt
                       ,Carton2_Cnt
                       ,Carton3_Cnt
                       ,Carton4_Cnt
                       ,Carton5_Cnt
                       ,Carton6_Cnt
                       ,Shopbag_Cnt
                       ,CosShopbag_Cnt
                       ,DustBagCnt
                       ,Case_MAX_Purple
                       ,Case_PRO_SnakeBlakc
                       ,KollagenCnt
                       ,KollagenSetCnt
                       ,Kollagen_PCnt
                       ,KollagenSet_PCnt
                       ,CleansingWaterCnt
                       ,TonerPadCnt
                       ,Case_MAX_SafBK_Cnt
                       ,Hologram_1Cnt
                       ,Hologram_3Cnt
                       ,Hologram_5Cnt
                       ,Case_MAX_SafPp_Cnt
                       ,Case_MAX_Yellow
                       ,Kollagen_Pe1Cnt
                       ,Kollagen_Pe3Cnt
                       ,Kollagen_Pe5Cnt
                       ,ATCircleCaseCnt
                       ,APSquareCaseCnt
                       ,Case_MAX_Peach
                       ,MasSoothingCnt
                       ,Case_MAX_SMintCnt
                       ,MeshPouchCnt
                       ,FirmingAmpCnt
                       ,HyaluronicAmpCnt
                       ,nightshotcnt
                       ,morningshotcnt
                       ,casemaxwoodicnt
                       ,Elicolltonercnt
                       ,Elicollampcnt
                       ,Elicollcreamcnt
                       ,Elihyaltonercnt
                       ,Elihyalampcnt
                       ,Elihyalcreamcnt
                       ,Dayshotcnt
                       ,Beautyshopbagcnt
                       ,Gummycnt
                       ,Stickjellycnt
                       ,Newyearbagcnt
                       ,Emsbeltcnt
                       ,Beltbagcnt
                       ,Dayshot2cnt
                       ,Elixircnt
                       ,Elixirpremiumcnt
                       ,Emsbeltcontrollsetcnt
                       ,FabricBagcnt
                       ,Goldshopbagcnt
                       ,MorNigshotsetcnt
                       ,CTBoxcnt
                       ,ElesqLiftingTonercnt
                       ,ElesqLiftingCeamcnt
                       ,ElesqLiftingECreamcnt
                       ,ElesqLiftingAmpcnt
                       ,ElesqAquaTonercnt
                       ,ElesqAquaCeamcnt
                       ,ElesqAquaECreamcnt
                       ,ElesqAquaAmpcnt
                       ,Carton8_Cnt
                       ,KeyringCnt
                       ,DoenaLiftingTonercnt
                       ,DoenaLiftingAmpcnt
                       ,DoenaLiftingCreamcnt
                       ,FirmingCollagenGelcnt 
                       ,KeyringSallyCnt 
                       ,BeautykitHairbandCnt 
                       ,BeautykitMirrorSCnt 
                       ,BeautykitMirrorLCnt
                       ,BloomingMoistureGel150Cnt
                       ,FirmingCollagenGel150Cnt
                       ,TweedCaseCnt
                       ,BloomingMoistureGel250Cnt
                   FROM " & applySalesDB & " WHERE PackingCode = '" & Replace(Replace(codeData, "\", "\\"), "'", "''") & "'"

        If DBQueryReader(DBCmd) <> 0 Then
            For i = 0 To cCountList_max_index
                ' Val reads the leading number of each value and gives 0 for text without one, and
                ' comSearchOut skips zero counts.
                cCountData(i) = Val(sqlDataQuery(i))
            Next
            Return True
        Else
            MsgBox("소모품 관련 데이터를 확인할 수 없습니다.", MsgBoxStyle.Exclamation)
            Return False
        End If
    End Function

    'SerialKey 관련 부분이다.
    ' packing Data가 존재하는 데이터에서 serial Code를 추출한 뒤 이를 비교, serial_item 테이블로 이동.
    Private Function packingSearch(ByVal codeData As String) As Boolean
        ' serialPacking must succeed before serialDivision runs; serialDivision returns True on
        ' success, inverted here as in comSearch.
        If serialPacking(codeData) Then
            If serialDivision() Then
                Return False
            Else
                Return True
            End If
        Else
            Return True
        End If
    End Function

    ''' <summary>
    ''' Splits each merged serial entry of pSerialData on "/" and passes every serial to
    ''' serialSearch one at a time; entries equal to "0" are skipped, and the first serialSearch
    ''' failure ends with False.
    ''' </summary>
    Private Function serialDivision() As Boolean
        'Merge된 시리얼 코드에서 /로 묶인 부분이 존재하는 지 확인 후 분해
        For indexPSerial = 0 To pSerialList_max_index
            Dim slashCount As Int16
            Dim findSerial As String = pSerialData(indexPSerial)
            If findSerial <> "0" Then
                Dim line() As String = Split(findSerial, "/")
                slashCount = UBound(line)
                ' The same cutting as in statePackmsCompare: for S1/S2/S3, slashCount is 2, i = 0
                ' takes S1 leaving S2/S3, i = 1 takes S2, and i = 2 takes the remaining S3.
                For i = 0 To slashCount
                    Dim tmpSerialCode As String
                    If i = slashCount Then
                        tmpSerialCode = findSerial
                    Else
                        tmpSerialCode = Microsoft.VisualBasic.Mid(findSerial, 1, InStr(findSerial, "/") - 1)
                        findSerial = Microsoft.VisualBasic.Mid(findSerial, InStr(findSerial, "/") + 1, findSerial.Length)
                    End If

                    '작업 부분
                    For clearChkItemIndex = 0 To 8
                        ' chkItem slots 0 to 8 are cleared before each serialSearch so nothing
                        ' from the previous serial carries over.
                        chkItem(clearChkItemIndex) = Nothing
                    Next
                    ' serialSearch returning True means success here, and the empty branch moves
                    ' on to the next serial.
                    If serialSearch(tmpSerialCode) Then

                    Else
                        Return False
                    End If
                    '작업 부분 종료
                Next
            End If
        Next
        Return True
    End Function
End Class
