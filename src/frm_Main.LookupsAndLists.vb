' Looks up packing, cartridge, product-list and order records in MySQL, stores the results in the
' form's shared arrays, and builds panel rows of text boxes and buttons from those arrays. A
' scanned serial goes first through serialSearch, which puts its face and eye shot counts in
' chkItem, and then through prodListSet, which merges it into ChkItemSet or packItemSet depending
' on rdbState. ListSetting and packListSetting turn those arrays into controls, and the
' double-click and button handlers act on the controls and write edits back to the order table.
' serialSearch, prodListSet and serialPacking return True on success. The other Boolean functions
' return False when the lookup passed and True otherwise, usually after a message.
Imports System.ComponentModel
Imports System.Text.RegularExpressions
Imports MySql.Data.MySqlClient
Imports Newtonsoft.Json

Partial Public Class frm_Main
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Sorts a serial by its model and type characters, fills chkItem's face and eye slots with
    ''' shot counts, and then passes it to prodListSet. It returns False after a message when any
    ''' step fails.
    ''' </summary>
    Private Function serialSearch(serialData As String) As Boolean
        ' Mid counts from 1, so modelPosition and typePosition are 1-based character positions in
        ' the serial.
        Dim Diff_prodMain As String = Mid(serialData, modelPosition, 1)
        Dim Diff_subDiv As String = Mid(serialData, typePosition, 1)
        Dim singleShotMatch As String

        ' For these three models, a set serial reads two counts from the database, and every other
        ' type is handled as one cartridge.
        If Diff_prodMain = modelList.PRO Or Diff_prodMain = modelList.LUX Or Diff_prodMain = modelList.Alpha Then
            If Diff_subDiv = typeList.prodSet_V1 Then
                ' One row holds the face cartridge's count, then the eye cartridge's, even where both
                ' are the same cartridge.
                DBCmd = "SELECT fc.Ct_Max_ShotCnt, ec.Ct_Max_ShotCnt FROM " & applyProdDB & " AS pd JOIN " & applyCartDB & " AS fc ON fc.Product_SN = pd.FaceCart_SN JOIN " & applyCartDB & " AS ec ON ec.Product_SN = pd.EyeCart_SN WHERE pd.Product_SN = @serial"
                ' The inner joins return no row when either the face or the eye cartridge serial
                ' is missing from the cartridge table. Such a set ends in the Else branch.
                If DBQueryReader(DBCmd, New MySqlParameter("@serial", serialData)) Then
                    ' sqlDataQuery holds the columns in SELECT order: index 0 is the face
                    ' cartridge's count and index 1 is the eye cartridge's count.
                    chkItem(itemInfoList.face) = sqlDataQuery(0)
                    chkItem(itemInfoList.eye) = sqlDataQuery(1)
                Else
                    MsgBox("세트 제품의 샷 수를 알 수 없습니다.", MsgBoxStyle.Exclamation)
                    Return False
                End If
            Else
                ' A single cartridge of these products has its own shot count.
                TDUseCompare = True
                singleShotMatch = singleCartShot(serialData)
                If singleShotMatch = "FAIL" Then Return False
                ' Face V2 and body serials fill only the face slot, and eye serials fill only the
                ' eye slot. The empty slot gets "0", so the pair shows which cartridge was
                ' scanned.
                If Diff_subDiv = typeList.prodFace_V2 Or Diff_subDiv = typeList.prodBody Then
                    chkItem(itemInfoList.face) = singleShotMatch
                    chkItem(itemInfoList.eye) = "0"
                ElseIf Diff_subDiv = typeList.prodEye Then
                    chkItem(itemInfoList.face) = "0"
                    chkItem(itemInfoList.eye) = singleShotMatch
                Else
                    MsgBox("형식에 맞지 않은 바코드가 존재합니다.", MsgBoxStyle.Critical)
                    Return False
                End If
            End If
        Else
            ' Of the remaining models, only MAXIMUM looks its count up. For all others
            ' singleCartShot returns "0" without querying.
            If Diff_prodMain = modelList.MAXIMUM Then
                TDUseCompare = True
            Else
                TDUseCompare = False
            End If
            singleShotMatch = singleCartShot(serialData)
            If singleShotMatch = "FAIL" Then Return False
            ' In VB, And binds tighter than Or, so this reads as: set, or face V2, or (Effect and
            ' body). Here face and eye both receive the same count.
            If Diff_subDiv = typeList.prodSet_V1 Or Diff_subDiv = typeList.prodFace_V2 Or Diff_prodMain = modelList.Effect And Diff_subDiv = typeList.prodBody Then
                chkItem(itemInfoList.face) = singleShotMatch
                chkItem(itemInfoList.eye) = singleShotMatch
            Else
                MsgBox("형식에 맞지 않은 바코드가 존재합니다.", MsgBoxStyle.Critical)
                Return False
            End If
        End If

        ' prodListSet reads chkItem, so it must run only after both slots have been filled above.
        If Not prodListSet(Diff_prodMain, Diff_subDiv, serialData) Then
            Return False
        End If

        Return True
    End Function

    ''' <summary>
    ''' Adds the product of one packed serial to the list that comSearchOut also fills: ChkItemSet
    ''' in state mode, packItemSet otherwise. The ProdCode is the serial's model, type and colour
    ''' characters; all ItemCodes of it are joined with "/" and the shortest name is kept. A serial
    ''' with the code and the shots (chkItem(3), chkItem(4)) of a column already there adds 1 to its
    ''' count and its serial to row 5. Returns False, after a message, when the ProdCode has no row.
    ''' </summary>
    Private Function prodListSet(prodMain As String, subDiv As String, serialData As String) As Boolean
        Dim ProductCode As String = Nothing
        Dim ProductName As String = Nothing
        Dim prodCode As String = prodMain & subDiv & Mid(serialData, colorPosition, 1)

        DBCmd = "SELECT ItemCode,ItemName FROM " & applyPlistDB & " WHERE ProdCode = @prodCode"
        ' The reader result is compared with 0 here, so a lookup that finds no row for the
        ' three-character code counts as missing.
        If DBQueryReader(DBCmd, New MySqlParameter("@prodCode", prodCode)) = 0 Then
            MsgBox("제품 목록에 없는 제품입니다. (" & serialData & ")", MsgBoxStyle.Exclamation)
            Return False
        End If
        ' sqlDataQuery is flat, with ItemCode and ItemName alternating, so Step 2 visits one row
        ' per pass. For example, rows (A1, "Face Kit") and (A2, "Kit") give ProductCode "A1/A2"
        ' and name "Kit".
        For i = 0 To sqlDataQuery.Length - 1 Step 2
            If ProductCode = Nothing Then ProductCode = sqlDataQuery(i) Else ProductCode = ProductCode & "/" & sqlDataQuery(i)
            ' Only a strictly shorter name replaces the current one, so when two names are equally
            ' short the first one is kept.
            If ProductName = Nothing OrElse ProductName.Length > sqlDataQuery(i + 1).ToString.Length Then ProductName = sqlDataQuery(i + 1)
        Next

        ' itemSet starts as a reference to the chosen field's array. Each ReDim below allocates a
        ' new array, though, which is why the result must be written back at the end.
        Dim itemSet(,) As String = If(rdbState.Checked, ChkItemSet, packItemSet)
        Dim col As Integer = 0
        ' An empty code in column 0 marks a list with no product yet, so a fresh array with nine
        ' rows and one column is made and col stays 0.
        If itemSet(itemInfoList.code, 0) = Nothing Then
            ReDim itemSet(8, 0)
        Else
            For col = 0 To itemSet.GetLength(1) - 1
                ' A column matches only when the code and both shot counts are equal. The same
                ' product scanned with different counts therefore gets a separate column.
                If itemSet(itemInfoList.code, col) = ProductCode And itemSet(itemInfoList.face, col) = chkItem(itemInfoList.face) And itemSet(itemInfoList.eye, col) = chkItem(itemInfoList.eye) Then
                    itemSet(itemInfoList.count, col) = itemSet(itemInfoList.count, col) + 1
                    itemSet(itemInfoList.id_Serial, col) = itemSet(itemInfoList.id_Serial, col) & "/" & serialData
                    Return True
                End If
            Next
            ' When no column matches, the loop leaves col equal to the old column count, so this
            ' adds exactly one column at that index. For example, 3 columns end the loop with col
            ' = 3, and the new bound 3 gives 4 columns. Preserve can only grow the last dimension,
            ' which is why columns hold products.
            ReDim Preserve itemSet(8, col)
        End If
        itemSet(itemInfoList.code, col) = ProductCode
        itemSet(itemInfoList.name, col) = ProductName
        itemSet(itemInfoList.count, col) = 1
        itemSet(itemInfoList.face, col) = chkItem(itemInfoList.face)
        itemSet(itemInfoList.eye, col) = chkItem(itemInfoList.eye)
        itemSet(itemInfoList.id_Serial, col) = serialData
        itemSet(itemInfoList.pk_Type, col) = 0
        ' This write-back is required because after a ReDim, itemSet no longer refers to the
        ' field's array.
        If rdbState.Checked Then ChkItemSet = itemSet Else packItemSet = itemSet
        Return True
    End Function

    ''' <summary>
    ''' Returns the cartridge's Ct_Max_ShotCnt as text when TDUseCompare is set, "0" without any
    ''' query when it is not, and "FAIL" after a message when the lookup gives nothing usable.
    ''' </summary>
    Private Function singleCartShot(serialData As String) As String
        Dim singleShotMatch As String
        ' serialSearch sets TDUseCompare before every call: True for the single cartridges of
        ' products 1, 2 and 4 and for product 3.
        If TDUseCompare = True Then
            DBCmd = "SELECT Ct_Max_ShotCnt FROM " & applyCartDB & " WHERE Product_SN = '" & EscapeSql(serialData) & "'"
            singleShotMatch = DBQueryScalar(DBCmd)
            ' DBQueryScalar signals failure with the text "False", and a cartridge with no count
            ' with an empty one. This function passes on its own "FAIL" sentinel instead.
            If singleShotMatch = "False" Or singleShotMatch = String.Empty Then
                MsgBox("단일 제품의 샷 수를 알 수 없습니다.", MsgBoxStyle.Exclamation)
                Return "FAIL"
            Else
                Return singleShotMatch
            End If
        Else
            Return "0"
        End If
    End Function

    ''' <summary>
    ''' Copies the sales row for a packing code into pSerialData. Slot i receives column i of the
    ''' SELECT, so reordering or inserting columns shifts which serial lands in each slot. The loop
    ''' runs from 0 to pSerialList_max_index.
    ''' </summary>
    Private Function serialPacking(codeData As String) As Boolean
        DBCmd = "SELECT Main_Product_SN
                       ,Pro_Face_Serial
                       ,Pro_Eye_Serial
                       ,Pro_Body_Serial
                       ,Lux_Face_Serial
                       ,Lux_Eye_Serial
                       ,Lux_Body_Serial
                       ,MAXIMUM_SN
                       ,Alpha_Set_Serial
                       ,Alpha_Face_Serial
                       ,Alpha_Eye_Serial
                       ,Alpha_Body_Serial
                       ,Alto_Serial
                       ,Effect_serial 
                       ,EffectV3_Serial
                       ,MAXIMUM_ALPHA_SN
                  FROM " & applySalesDB & " WHERE PackingCode = '" & EscapeSql(codeData) & "'"

        If DBQueryReader(DBCmd) Then
            For i = 0 To pSerialList_max_index
                pSerialData(i) = sqlDataQuery(i)
            Next
        Else
            MsgBox("패킹 시리얼 번호를 검색하는 도중 오류가 발생하였습니다.")
            Return False
        End If
        Return True
    End Function

    ''' <summary>
    ''' Returns True, which blocks the caller, when the count query fails or when any order row
    ''' already carries this packing code. Val turns the count text into a number, and text it
    ''' cannot read as a number becomes 0, which passes.
    ''' </summary>
    Private Function mappingCompare(codeData As String) As Boolean
        Dim mapMatchCnt As String
        DBCmd = "SELECT COUNT(Order_Code) FROM " & applyOrderDB & " WHERE Packing_Code = '" & EscapeSql(codeData) & "'"
        mapMatchCnt = DBQueryScalar(DBCmd)
        If mapMatchCnt = "False" Then
            MsgBox("해당 데이터를 데이터베이스로 확인할 수 없습니다.", MsgBoxStyle.Critical)
            Return True
        Else
            If Val(mapMatchCnt) > 0 Then
                MsgBox("이미 고객과 연결된 제품입니다.", MsgBoxStyle.Exclamation)
                Return True
            End If
        End If
        Return False
    End Function

    ''' <summary>
    ''' Returns the one order code linked to the packing code, "FAIL" after a message when more than
    ''' one order holds it, or "NOLINK" when no order row holds it.
    ''' </summary>
    Private Function orderPackingCompare(codeData As String) As String
        DBCmd = "SELECT Order_Code FROM " & applyOrderDB & " WHERE Packing_Code = '" & EscapeSql(codeData) & "' GROUP BY Order_Code"
        If DBQueryReader(DBCmd) Then
            ' GROUP BY makes each order appear once and the query has one column, so the array
            ' length equals the number of distinct orders.
            If sqlDataQuery.Length = 1 Then
                Return sqlDataQuery(0)
            Else
                MsgBox("중복 맵핑된 고객이 존재합니다. 데이터를 확인하여 주십시오.", MsgBoxStyle.Exclamation)
                Return "FAIL"
            End If
        Else
            Return "NOLINK"
        End If
    End Function

    ''' <summary>
    ''' Returns True when the sales lookup fails or finds no row for the packing code, and False
    ''' when at least one exists.
    ''' </summary>
    Private Function packingCompare(codeData As String) As Boolean
        Dim checkPacking As String
        DBCmd = "SELECT COUNT(PackingCode) FROM " & applySalesDB & " WHERE PackingCode = '" & EscapeSql(codeData) & "'"
        checkPacking = DBQueryScalar(DBCmd)

        If checkPacking = "False" Then
            MsgBox("패킹 데이터를 불러오는 도중 오류가 발생하였습니다.")
            Return True
        Else
            ' The count arrives as text and is compared with the number 0 through VB's implicit
            ' conversion.
            If checkPacking = 0 Then
                MsgBox("패킹 내역이 존재하지 않습니다.", MsgBoxStyle.Exclamation)
                Return True
            End If
        End If
        Return False
    End Function

    ''' <summary>
    ''' Builds four read-only text boxes for each column of ChkItemSet (type True) or packItemSet
    ''' (type False) on the given panel, and adds each column's count to stateFullCount or
    ''' packFullCount. It returns False on success and True after a message if an exception occurs.
    ''' valueType is not read here.
    ''' </summary>
    Private Function packListSetting(pntype As Panel, valueType As Int16, type As Boolean) As Boolean
        Try
            Dim yVal As Integer = 0
            Dim maxIndex As Integer
            Dim txbValue As TextBox

            ' Only the pack branch reallocates txbArrayList, so in state mode the boxes are not
            ' stored there.
            If type Then
                maxIndex = ChkItemSet.GetLength(1) - 1
                StateTxbClear(funcList.mapstate)
            Else
                maxIndex = packItemSet.GetLength(1) - 1
                StateTxbClear(funcList.mappack)
                ReDim txbArrayList(maxIndex, 3)
            End If

            For i = 0 To maxIndex
                For j = 0 To 3
                    txbValue = New TextBox
                    ' The first row starts at prodMapStartCol. Later rows move down once, at j =
                    ' 0, so all four boxes of a row share one y value. For example, a start of 10,
                    ' a height of 30 and a gap of 5 place rows at 10, 45 and 80.
                    If i = 0 Then
                        yVal = prodMapStartCol
                    Else
                        If j = 0 Then yVal = yVal + prodMapHeight + maplocplus
                    End If
                    ' The box name is the column's txbSetName prefix followed by the row index.
                    ' Other handlers find controls on the panel by names built this way.
                    txbValue.Name = txbSetName(j) & i
                    pntype.Controls.Add(txbValue)
                    txbValue.Font = New Font("함초롱바탕", 18, FontStyle.Bold)
                    txbValue.Size = New Size(prodInfoWidth(j), prodMapHeight)
                    ' Box j shows array row j + 1, so row 0 of the item array is never displayed.
                    txbValue.Location = New Point(prodInfoRow(j), yVal)
                    If type Then
                        txbValue.Text = ChkItemSet(j + 1, i)
                        ' The count is added only when j is 2, which means once per column. The
                        ' totals are never zeroed in this method.
                        If j = 2 Then stateFullCount += ChkItemSet(itemInfoList.count, i)
                    Else
                        txbValue.Text = packItemSet(j + 1, i)
                        txbArrayList(i, j) = txbValue
                        If j = 2 Then packFullCount += packItemSet(itemInfoList.count, i)
                    End If
                    txbValue.ReadOnly = True
                    txbValue.BackColor = Color.White

                Next
            Next
            packListSetting = False
        Catch ex As Exception
            MsgBox("리스트를 생성하는 도중 오류가 발생하였습니다. :: " & ex.Message, MsgBoxStyle.Critical)
            packListSetting = True
        End Try
    End Function

    ''' <summary>
    ''' When the API checkbox is on, copies rows 0 to 10 of every ChkItemSet column into a new
    ''' apiItemSet. This needs the eleven-row layout that Product_Search creates outside state mode.
    ''' </summary>
    Private Sub apiBackupData()
        If ckbAPIUse.Checked Then
            ReDim apiItemSet(10, ChkItemSet.GetLength(1) - 1)
            For i = 0 To ChkItemSet.GetLength(1) - 1
                For j = 0 To 10
                    apiItemSet(j, i) = ChkItemSet(j, i)
                Next
            Next
        End If
    End Sub

    ''' <summary>
    ''' Rebuilds pnProdInfo from ChkItemSet. Each row gets four read-only boxes (j 0 to 3), and,
    ''' unless ModifyListSwitch is set, two buttons (j 4 and 5) that start disabled until the
    ''' double-click handlers enable them. It returns False on success and True after a message.
    ''' type is not read.
    ''' </summary>
    Private Function ListSetting(type As Boolean) As Boolean
        Try
            Dim yVal As Integer = 0
            Dim txbValue As TextBox
            Dim btnSetting As Button

            StateTxbClear(funcList.search)
            txbNameValue(funcList.search)

            ' Both control arrays are reallocated to the current number of product columns, so
            ' handlers can index them by row.
            ReDim txbArrayList(ChkItemSet.GetLength(1) - 1, 3)
            ReDim btnArrayList(ChkItemSet.GetLength(1) - 1, 1)

            For i = 0 To ChkItemSet.GetLength(1) - 1
                For j = 0 To 5

                    txbValue = New TextBox
                    btnSetting = New Button

                    If i = 0 Then
                        yVal = prodInfoStartCol
                    Else
                        ' Rows here are spaced by prodInfoHeight plus locplus, and the y value
                        ' changes only at j = 0.
                        If j = 0 Then yVal = yVal + prodInfoHeight + locplus
                    End If

                    If j >= 0 And j <= 3 Then
                        txbValue.Name = txbSetName(j) & i
                        pnProdInfo.Controls.Add(txbValue)
                        txbArrayList(i, j) = txbValue
                        txbValue.Font = New Font("함초롱바탕", 24, FontStyle.Bold)
                        txbValue.Size = New Size(prodInfoWidth(j), prodInfoHeight)
                        txbValue.Location = New Point(prodInfoRow(j), yVal)
                        txbValue.Text = ChkItemSet(j + 1, i)
                        txbValue.ReadOnly = True
                        txbValue.BackColor = Color.White
                    Else
                        If Not ModifyListSwitch Then
                            btnSetting.Name = txbSetName(j) & i
                            ' The button at txbList.Modify gets ModifyClick and the other gets
                            ' DeleteClick. j - 4 maps columns 4 and 5 to slots 0 and 1 of
                            ' btnArrayList.
                            If j = txbList.Modify Then
                                btnSetting.Text = "수정"
                                AddHandler btnSetting.Click, AddressOf ModifyClick
                            Else
                                btnSetting.Text = "제거"
                                AddHandler btnSetting.Click, AddressOf DeleteClick
                            End If
                            pnProdInfo.Controls.Add(btnSetting)
                            btnArrayList(i, j - 4) = btnSetting
                            btnSetting.Font = New Font("함초롱바탕", 18, FontStyle.Bold)
                            btnSetting.Size = New Size(prodInfoWidth(j), prodInfoHeight)
                            ' Buttons sit 3 pixels above the text boxes of the same row.
                            btnSetting.Location = New Point(prodInfoRow(j), yVal - 3)
                            btnSetting.Enabled = False
                        End If
                    End If
                Next
            Next

            Return False
        Catch ex As Exception
            MsgBox("리스트를 생성하는 도중 오류가 발생하였습니다. :: " & ex.Message, MsgBoxStyle.Critical)
            Return True
        End Try
    End Function

    ''' <summary>
    ''' Puts the Data column of the packing row into the map tab's date box when rdbMap is checked,
    ''' and into the other tab's date box otherwise. It returns True only when the query fails.
    ''' </summary>
    Private Function packDateSearch(DataCode As String) As Boolean
        Dim packDate As String
        DBCmd = "SELECT `Data` FROM " & applySalesDB & " WHERE PackingCode = '" & EscapeSql(DataCode) & "'"
        packDate = DBQueryScalar(DBCmd)
        If packDate = "False" Then
            MsgBox("해당 데이터를 데이터베이스에서 찾을 수 없습니다.", MsgBoxStyle.Critical)
            Return True
        Else
            If rdbMap.Checked Then
                txbMapPkDate.Text = packDate
            Else
                txbMsPkDate.Text = packDate
            End If

        End If

        Return False
    End Function

    ''' <summary>
    ''' Loads every item row of an order into ChkItemSet, five values per column in SELECT order:
    ''' code, name, count, face, eye. State mode makes rows 0 to 4. Otherwise rows 0 to 10 are made,
    ''' and rows 5 to 10 stay Nothing here. For example, two order lines give 10 values, a bound of
    ''' 1, and two columns.
    ''' </summary>
    Private Function Product_Search(DataCode As String) As Boolean
        Dim ind As Integer = 0
        DBCmd = "SELECT Item_Code,Item_Name,Item_Count,Apply_Face,Apply_Eye FROM " & applyOrderDB & " WHERE Order_Code = '" & EscapeSql(DataCode) & "'"
        If DBQueryReader(DBCmd) Then
            Dim valCnt As Integer = sqlDataQuery.Length
            If rdbState.Checked Then
                ' "/" yields a Double, which VB rounds when it is used as a bound. With whole
                ' rows, valCnt is a multiple of 5, so the result is exact.
                ReDim ChkItemSet(4, valCnt / 5 - 1)
            Else
                ReDim ChkItemSet(10, valCnt / 5 - 1)
            End If
            For i = 0 To ChkItemSet.GetLength(1) - 1
                For j = 0 To 4
                    ' ind walks the flat result once, so column i receives values 5i to 5i + 4.
                    ChkItemSet(j, i) = sqlDataQuery(ind)
                    ind = ind + 1
                Next
            Next
            Return False
        Else
            Return True
        End If
    End Function

    ''' <summary>
    ''' Copies the first ten result values, that is, one row's customer fields, into ProdSelect and
    ''' restores the group box colour. When there is no row, it marks every field "N/A", turns the
    ''' box red and returns True.
    ''' </summary>
    Private Function orderer_Search(DataCode As String) As Boolean
        DBCmd = "SELECT distinct Order_Code,Date,Account_Code,Account_Name,Orderer_Code,Orderer_Name,Phone_Number,ZipCode,Address,Refer FROM " & applyOrderDB & " WHERE Order_Code = '" & EscapeSql(DataCode) & "'"
        If DBQueryReader(DBCmd) Then
            ProdSelect(ProdList.OrderCode) = sqlDataQuery(0)
            ProdSelect(ProdList.BuyDate) = sqlDataQuery(1)
            ProdSelect(ProdList.AccountCode) = sqlDataQuery(2)
            ProdSelect(ProdList.AccountName) = sqlDataQuery(3)
            ProdSelect(ProdList.OrdererCode) = sqlDataQuery(4)
            ProdSelect(ProdList.OrdererName) = sqlDataQuery(5)
            ProdSelect(ProdList.phone) = sqlDataQuery(6)
            ProdSelect(ProdList.zip) = sqlDataQuery(7)
            ProdSelect(ProdList.Address) = sqlDataQuery(8)
            ProdSelect(ProdList.Refer) = sqlDataQuery(9)
            gb_map_state.BackColor = SystemColors.Control
        Else
            nolinkOutput()
            MsgBox("해당 전표코드에 대한 데이터가 존재하지 않습니다.", MsgBoxStyle.Critical)
            Return True
        End If

        Return False
    End Function

    ''' <summary>
    ''' Fills all ten customer fields with "N/A" and colours the group box red to show that no order
    ''' is linked.
    ''' </summary>
    Private Sub nolinkOutput()
        ProdSelect(ProdList.OrderCode) = "N/A"
        ProdSelect(ProdList.BuyDate) = "N/A"
        ProdSelect(ProdList.AccountCode) = "N/A"
        ProdSelect(ProdList.AccountName) = "N/A"
        ProdSelect(ProdList.OrdererCode) = "N/A"
        ProdSelect(ProdList.OrdererName) = "N/A"
        ProdSelect(ProdList.phone) = "N/A"
        ProdSelect(ProdList.zip) = "N/A"
        ProdSelect(ProdList.Address) = "N/A"
        ProdSelect(ProdList.Refer) = "N/A"
        gb_map_state.BackColor = Color.Red
    End Sub

    ''' <summary>
    ''' Returns True after a message when the order has no row whose release_state is 'release'.
    ''' </summary>
    Private Function releaseDataCompare(DataCode As String) As Boolean
        DBCmd = "SELECT COUNT(Order_Code) FROM " & applyOrderDB & " WHERE Order_Code = @code AND release_state = 'release'"
        If DBQueryScalar(DBCmd, New MySqlParameter("@code", DataCode)) = 0 Then
            MsgBox("데이터가 존재하지 않습니다. 데이터를 확인하여 주십시오.", MsgBoxStyle.Exclamation)
            Return True
        End If

        Return False
    End Function

    ''' <summary>
    ''' Returns True after a message when any invoice number of the order is non-zero. A failed or
    ''' empty lookup leaves matchInv False, so that case passes.
    ''' </summary>
    Private Function completeCompare(DataCode As String) As Boolean
        Dim matchInv As Boolean = False
        DBCmd = "SELECT Invoice_Number FROM " & applyOrderDB & " WHERE Order_Code = '" & EscapeSql(DataCode) & "'"
        If DBQueryReader(DBCmd) Then
            For i = 0 To sqlDataQuery.Length - 1
                If sqlDataQuery(i) <> 0 Then
                    matchInv = True
                End If
            Next
        End If
        If matchInv Then
            MsgBox("이미 송장 등록이 되어있는 제품이 존재합니다.", MsgBoxStyle.Exclamation)
            Return True
        Else
            Return False
        End If
    End Function

    ''' <summary>
    ''' Returns True when the lookup fails or when the order code already has any row, so only a
    ''' code that has never been stored passes.
    ''' </summary>
    Private Function ExistApiCompare(DataCode As String) As Boolean
        Dim existApi As String
        DBCmd = "SELECT COUNT(Order_Code) FROM " & applyOrderDB & " WHERE Order_Code = '" & EscapeSql(DataCode) & "'"
        existApi = DBQueryScalar(DBCmd)

        If existApi = "False" Then
            MsgBox("데이터를 찾는 도중 오류가 발생하였습니다.", MsgBoxStyle.Critical)
            Return True
        Else
            If existApi > 0 Then
                MsgBox("해당 번호는 처리된 번호입니다.", MsgBoxStyle.Exclamation)
                Return True
            End If
        End If

        Return False
    End Function

    ''' <summary>
    ''' Picks the first count by mode. Map plus invoice needs released rows, map plus pack needs
    ''' rows with a null release_state, and any other mode takes any row. When that count is 0, an
    ''' unfiltered count separates a missing order from an order that exists but is in the other
    ''' state. Both cases return True. For example, in map/pack mode a released order gives 0 and
    ''' then a count above 0, so the "already registered" message is shown.
    ''' </summary>
    Private Function ExistDataCompare(DataCode As String) As Boolean
        Dim ExistMsg As String
        If rdbMap.Checked And rdbStateInv.Checked Then
            DBCmd = "SELECT COUNT(distinct Order_Code) FROM " & applyOrderDB & " WHERE Order_Code = '" & EscapeSql(DataCode) & "' AND release_state = 'release'"
        ElseIf rdbMap.Checked And rdbStatePack.Checked Then
            DBCmd = "SELECT COUNT(distinct Order_Code) FROM " & applyOrderDB & " WHERE Order_Code = '" & EscapeSql(DataCode) & "' AND release_state IS null"
        Else
            DBCmd = "SELECT COUNT(distinct Order_Code) FROM " & applyOrderDB & " WHERE Order_Code = '" & EscapeSql(DataCode) & "'"
        End If
        ExistMsg = DBQueryScalar(DBCmd)

        If ExistMsg = "False" Then
            MsgBox("데이터를 찾는 도중 오류가 발생하였습니다.", MsgBoxStyle.Critical)
            Return True
        Else
            If ExistMsg = 0 Then
                DBCmd = "SELECT COUNT(Order_Code) FROM " & applyOrderDB & " WHERE Order_Code = '" & EscapeSql(DataCode) & "'"
                ExistMsg = DBQueryScalar(DBCmd)
                If ExistMsg = "False" Then
                    MsgBox("데이터를 찾는 도중 오류가 발생하였습니다.", MsgBoxStyle.Critical)
                    Return True
                Else
                    If ExistMsg = 0 Then
                        MsgBox("데이터가 존재하지 않습니다. 데이터를 확인하여 주십시오.", MsgBoxStyle.Exclamation)
                        Return True
                    Else
                        MsgBox("이미 등록 완료된 데이터 입니다.", MsgBoxStyle.Exclamation)
                        Return True
                    End If
                End If
            End If
        End If

        Return False
    End Function

    ''' <summary>
    ''' Returns True when no row is left for the order code, which is how modifyResetList detects
    ''' that a delete removed the last item. Text other than "0", including the failure text,
    ''' returns False.
    ''' </summary>
    Private Function delOrder_Search(ordCode As String) As Boolean
        DBCmd = "SELECT COUNT(Order_Code) FROM " & applyOrderDB & " WHERE Order_Code = '" & EscapeSql(ordCode) & "'"
        If DBQueryScalar(DBCmd) = "0" Then
            Return True
        End If

        Return False
    End Function

    Private Sub lbProdRmv_DoubleClick(sender As Object, e As EventArgs) Handles lbProdRmv.DoubleClick
        ' No editing is allowed while txbChkState shows "N/A", the value written when no order is
        ' linked.
        If txbChkState.Text = "N/A" Then
            MsgBox("패킹 번호는 수정이 불가능 합니다.", MsgBoxStyle.Exclamation)
            Return
        End If
        ' The panel holds six controls per row plus six more, so subtracting 6 and dividing by 6
        ' gives the row count. For example, 18 controls mean 2 rows. The remove buttons are then
        ' found by name.
        Dim indexVal As Integer = (pnProdInfo.Controls.Count - 6) / 6
        ' Each double-click flips the switch, so remove buttons alternate between enabled and
        ' disabled.
        DelFuncSwitch = Not DelFuncSwitch
        If DelFuncSwitch Then
            For i = indexVal - 1 To 0 Step -1
                pnProdInfo.Controls(txbSetName(txbList.Remove) & i).Enabled = True
            Next
        Else
            For i = indexVal - 1 To 0 Step -1
                pnProdInfo.Controls(txbSetName(txbList.Remove) & i).Enabled = False
            Next
        End If
    End Sub

    Private Sub lbProdMdf_DoubleClick(sender As Object, e As EventArgs) Handles lbProdMdf.DoubleClick
        If txbChkState.Text = "N/A" Then
            MsgBox("패킹 번호는 수정이 불가능 합니다.", MsgBoxStyle.Exclamation)
            Return
        End If

        ' A list built with ModifyListSwitch has four boxes a row and no buttons.
        Dim indexVal As Integer = (pnProdInfo.Controls.Count - 6) / If(ModifyListSwitch, 4, 6)
        ' Turning modify on makes the count, face and eye boxes editable and enables the modify
        ' buttons. Turning it off locks them again.
        ModifySwitch = Not ModifySwitch
        If ModifySwitch Then
            For i = indexVal - 1 To 0 Step -1
                txbArrayList(i, txbList.Count).ReadOnly = False
                txbArrayList(i, txbList.Face).ReadOnly = False
                txbArrayList(i, txbList.Eye).ReadOnly = False
                If Not ModifyListSwitch Then pnProdInfo.Controls(txbSetName(txbList.Modify) & i).Enabled = True
            Next
        Else
            For i = indexVal - 1 To 0 Step -1
                txbArrayList(i, txbList.Count).ReadOnly = True
                txbArrayList(i, txbList.Face).ReadOnly = True
                txbArrayList(i, txbList.Eye).ReadOnly = True
                If Not ModifyListSwitch Then pnProdInfo.Controls(txbSetName(txbList.Modify) & i).Enabled = False
            Next
            If ModifyListSwitch Then
                ' A list without buttons is rebuilt from ChkItemSet, so typed values that were
                ' never saved are replaced by the stored ones.
                ListSetting(True)
            End If
        End If
    End Sub

    Private Sub DeleteClick(sender As Object, e As EventArgs)
        ' The row comes from the button's TabIndex: indexDefault is subtracted, then the result is
        ' divided by indexRange. The division gives a Double that is rounded to the nearest whole
        ' number when stored in Int16, so TabIndex must step by indexRange per row.
        Dim idx As Int16 = DirectCast(sender, Button).TabIndex - indexDefault
        idx = idx / indexRange

        DBCmd = "SELECT Packing_Code FROM " & applyOrderDB & " WHERE Order_Code = '" & EscapeSql(txbChkState.Text) & "' AND Item_Code = '" & EscapeSql(ChkItemSet(itemInfoList.code, idx)) & "'"
        Dim checkPackingCode As String = DBQueryScalar(DBCmd)
        ' An item is removed only while its Packing_Code is blank. A row that already has a
        ' packing code shows the "already completed" message instead.
        If checkPackingCode.Replace(" ", "") = "" Or checkPackingCode = String.Empty Then
            ' The row is not deleted. Its Order_Code gets a "null_" prefix, so later lookups by
            ' the plain order code no longer find it.
            DBCmd = "UPDATE " & applyOrderDB & " SET Order_Code = 'null_" & EscapeSql(txbChkState.Text) & "' WHERE Order_Code = '" & EscapeSql(txbChkState.Text) & "' AND Item_Code = '" & EscapeSql(ChkItemSet(itemInfoList.code, idx)) & "'"

            If DBCommand(DBCmd) Then
                ' modifyResetList reloads the order after the change, and its True result means
                ' reloading failed, not the delete.
                If modifyResetList(txbChkState.Text) Then
                    MsgBox("데이터 불러오기 실패, 관리자 문의", MsgBoxStyle.Critical)
                Else
                    MsgBox("삭제 완료", MsgBoxStyle.Information)
                End If
            Else
                MsgBox("삭제 실패", MsgBoxStyle.Exclamation)
            End If
        Else
            MsgBox("이미 등록 완료된 데이터는 삭제할 수 없습니다.", MsgBoxStyle.Exclamation)
        End If
    End Sub

    ''' <summary>
    ''' Reloads an order after a delete. If no item is left, the list is cleared and False is
    ''' returned. Otherwise the customer data, items and rows are reloaded in that order, and the
    ''' first failure returns True after a message.
    ''' </summary>
    Private Function modifyResetList(codeData As String) As Boolean
        If delOrder_Search(codeData) Then
            StateTxbClear(funcList.search)
            Return False
        Else
            If orderer_Search(codeData) Then
                MsgBox("해당 전표코드의 고객 데이터가 존재하지 않습니다.", MsgBoxStyle.Critical)
                Return True
            End If

            If Product_Search(codeData) Then
                MsgBox("해당 전표코드의 제품 데이터가 존재하지 않습니다.", MsgBoxStyle.Critical)
                Return True
            Else
                If ListSetting(True) Then
                    MsgBox("전표 데이터 리스트화 진행중 오류가 발생하였습니다.", MsgBoxStyle.Critical)
                    Return True
                End If
            End If

            Return False
        End If
    End Function

    Private Sub ModifyClick(sender As Object, e As EventArgs)
        Dim idx As Int16 = DirectCast(sender, Button).TabIndex - indexDefault
        idx = idx / indexRange
        ' Writes the row's count, face and eye box texts to the matching order item. ChkItemSet is
        ' not updated, so the array keeps the old values until the list is reloaded.
        DBCmd = "UPDATE " & applyOrderDB & " SET Item_Count = '" & EscapeSql(txbArrayList(idx, txbList.Count).Text) & "', Apply_Face = '" & EscapeSql(txbArrayList(idx, txbList.Face).Text) & "', Apply_Eye = '" & EscapeSql(txbArrayList(idx, txbList.Eye).Text) & "' WHERE Order_Code = '" & EscapeSql(txbChkState.Text) & "' AND Item_Code = '" & EscapeSql(ChkItemSet(itemInfoList.code, idx)) & "'"
        If DBCommand(DBCmd) Then
            MsgBox("수정 완료", MsgBoxStyle.Information)
        Else
            MsgBox("수정 실패", MsgBoxStyle.Exclamation)
        End If
    End Sub

    ''' <summary>
    ''' Turns Nothing into an empty string before MySqlHelper.EscapeString escapes special
    ''' characters. Callers still put the result inside single quotes.
    ''' </summary>
    Private Shared Function EscapeSql(value As String) As String
        If value Is Nothing Then Return String.Empty
        Return MySqlHelper.EscapeString(value)
    End Function

    ''' <summary>
    ''' Clears the three mapping flags, the map boxes, the top info and the compare values. Both
    ''' item lists shrink to a single empty element, and the invoice box is emptied and given its
    ''' default colour.
    ''' </summary>
    Private Sub mappingReset()
        mapStateOK = False
        mapPackOk = False
        mapInvOk = False

        StateTxbClear(funcList.mapstate)
        StateTxbClear(funcList.mappack)
        topInfoClear()
        compareValueClean()
        ReDim ChkItemSet(0, 0)
        ReDim packItemSet(0, 0)
        setCodeUse = False
        txbInv.BackColor = SystemColors.Window
        txbInv.Text = String.Empty
    End Sub
End Class
