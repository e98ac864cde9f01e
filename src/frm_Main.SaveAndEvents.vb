' Writes a checked order's shipment data into the MySQL order table, compares packed items against
' the order's items, and drives the form's mode switches and resets. Order rows live in ChkItemSet
' and packed rows in packItemSet, both indexed as (field, row) through itemInfoList.
' statePackCompare copies each matched packed row's serial into ChkItemSet, and dbSave then writes
' it. In set-code mode, dbSave needs setCodeInsert to fill defaultData first and ends with
' setCodeDelete. SQL is built as text in the shared DBCmd field, with quoted values passed through
' SqlText, and the mode handlers clear state through resetFunc or MassReset.
Imports MySql.Data.MySqlClient

Partial Public Class frm_Main
    Inherits System.Windows.Forms.Form



    ''' <summary>
    ''' Escapes a value for use inside a single-quoted MySQL literal. Nothing passes through
    ''' unchanged, and concatenating it with &amp; gives an empty literal.
    ''' </summary>
    Private Shared Function SqlText(value As String) As String
        If value Is Nothing Then
            Return value
        End If
        Return MySqlHelper.EscapeString(value)
    End Function

    ''' <summary>
    ''' Returns False on success and True on any failure, the reverse of setCodeInsert and
    ''' setCodeDelete. Each order row i of ChkItemSet maps to one table row keyed by order code
    ''' (txbMapState) and item code. nowToday, the invoice box and the packing box are written to
    ''' every such row.
    ''' </summary>
    Private Function dbSave(nowToday As String) As Boolean
        Dim SerialNum As String

        ' Set-code mode may carry order items that have no row yet, so it inserts or updates each
        ' item and then removes the PK-prefixed rows. Otherwise every item must already exist and
        ' is only updated.
        If (setCodeUse = True) Then
            If (setCodeInsert() = True) Then
                For i As Integer = 0 To ChkItemSet.GetLength(1) - 1
                    ' Counts existing rows for this order and item to choose between INSERT and
                    ' UPDATE below.
                    DBCmd = "SELECT COUNT(Order_Code) FROM " & applyOrderDB & " WHERE Order_Code = '" & SqlText(txbMapState.Text) & "'" & " AND Item_Code = '" & SqlText(ChkItemSet(itemInfoList.code, i)) & "'"
                    Dim existCount As String = DBQueryScalar(DBCmd)
                    ' A failed scalar query shows up as the text "False". The method then stops
                    ' and reports failure before any write for this item.
                    If (existCount = "False") Then
                        MsgBox("세트 데이터를 저장하는 도중 오류가 발생하였습니다.", vbCritical)
                        Return True
                    End If

                    ' In VB a string equal to Nothing also matches the empty string, so a blank
                    ' serial is written as SQL NULL rather than as ''.
                    If (ChkItemSet(itemInfoList.serial, i) = Nothing) Then
                        SerialNum = "NULL"
                    Else
                        SerialNum = "'" & SqlText(ChkItemSet(itemInfoList.serial, i)) & "'"
                    End If

                    ' existCount is text compared with a number, so "0" selects INSERT and any
                    ' other count selects UPDATE.
                    If (existCount = 0) Then
                        ' The customer and address columns come from defaultData, already quoted
                        ' or NULL from setCodeInsert, so they are joined without extra quotes. The
                        ' item fields come from the order row, and release_state starts as
                        ' 'release'.
                        DBCmd = "INSERT INTO " & applyOrderDB & "(DATETIME,Order_Code,DATE,Account_Code,Account_Name,Charge_Code,Warehouse,Orderer_Code,Orderer_Name,Country,Receiver_Name,Phone_Number,ZipCode,Address,Refer,Shipment_Date,Item_Code,Item_Name,Item_Count,Apply_Face,Apply_Eye,Invoice_Number,Packing_Code,Serial_Number,release_state) VALUE(Now(),'" & SqlText(txbMapState.Text) & "'," & defaultData(defaultList.regDate) & "," & defaultData(defaultList.accCode) & "," & defaultData(defaultList.accName) & "," & defaultData(defaultList.chrCode) & "," & defaultData(defaultList.warehouse) & "," & defaultData(defaultList.ordCode) & "," & defaultData(defaultList.ordName) & "," & defaultData(defaultList.country) & "," & defaultData(defaultList.recName) & "," & defaultData(defaultList.phone) & "," & defaultData(defaultList.zip) & "," & defaultData(defaultList.address) & "," & defaultData(defaultList.refer) & ",'" & SqlText(nowToday) & "','" & SqlText(ChkItemSet(itemInfoList.code, i)) & "','" & SqlText(ChkItemSet(itemInfoList.name, i)) & "','" & SqlText(ChkItemSet(itemInfoList.count, i)) & "','" & SqlText(ChkItemSet(itemInfoList.face, i)) & "','" & SqlText(ChkItemSet(itemInfoList.eye, i)) & "','" & SqlText(txbInv.Text) & "','" & SqlText(txbMapPacking.Text) & "'," & SerialNum & ",'release'" & ")"
                    Else
                        ' An existing row keeps its customer columns. Only shipment date, count,
                        ' invoice, packing, serial and release state change.
                        DBCmd = "UPDATE " & applyOrderDB & " SET Shipment_Date = '" & SqlText(nowToday) & "', Item_Count = '" & SqlText(ChkItemSet(itemInfoList.count, i)) & "', Invoice_Number = '" & SqlText(txbInv.Text) & "', Packing_Code= '" & SqlText(txbMapPacking.Text) & "',Serial_Number= " & SerialNum & ",release_state='release'" & " WHERE Order_Code = '" & SqlText(txbMapState.Text) & "'" & " AND Item_Code = '" & SqlText(ChkItemSet(itemInfoList.code, i)) & "'"
                    End If

                    ' A failed write ends the loop at once, so rows handled earlier in this call
                    ' stay written.
                    If DBCommand(DBCmd) = False Then
                        MsgBox("세트 코드에 대한 데이터를 저장하는 도중 오류가 발생하였습니다.", vbCritical)
                        Return True
                    End If
                Next
                ' Runs only after every item was written. Its True means success, which becomes
                ' this method's False.
                If (setCodeDelete() = True) Then
                    Return False    '정상적으로 작동 후 실행되는 구문임
                Else
                    Return True
                End If
            Else
                Return True
            End If
        Else
            For i As Integer = 0 To ChkItemSet.GetLength(1) - 1
                If (ChkItemSet(itemInfoList.serial, i) = Nothing) Then
                    SerialNum = "NULL"
                Else
                    SerialNum = "'" & SqlText(ChkItemSet(itemInfoList.serial, i)) & "'"
                End If

                ' Unlike the set-code UPDATE, Item_Count is not written here.
                DBCmd = "UPDATE " & applyOrderDB & " SET Shipment_Date = '" & SqlText(nowToday) & "', Invoice_Number = '" & SqlText(txbInv.Text) & "', Packing_Code = '" & SqlText(txbMapPacking.Text) & "', Serial_Number = " & SerialNum & ", release_state = 'release'" & " WHERE Order_Code = '" & SqlText(txbMapState.Text) & "'" & " AND Item_Code = '" & SqlText(ChkItemSet(itemInfoList.code, i)) & "'"
                ' Any failed command is reported as a product missing from the database.
                If DBCommand(DBCmd) = False Then
                    MsgBox("데이터베이스에 없는 제품이 포함되어 있습니다.", MsgBoxStyle.Critical)
                    Return True
                End If
            Next
            Return False
        End If
    End Function

    ''' <summary>
    ''' Removes every row of the current order whose item code starts with PK. True means the delete
    ''' ran, the opposite sense of dbSave's result.
    ''' </summary>
    Private Function setCodeDelete() As Boolean
        DBCmd = "DELETE FROM " & applyOrderDB & " WHERE Order_Code = '" & SqlText(txbMapState.Text) & "'" & " AND Item_Code LIKE 'PK%'"
        If (DBCommand(DBCmd)) Then
            Return True
        Else
            MsgBox("세트 코드를 삭제하는 과정에서 오류가 발생하였습니다.", vbCritical)
            Return False
        End If
    End Function

    ''' <summary>
    ''' Loads the customer columns of the current order into defaultData as ready-made SQL literals
    ''' for dbSave's INSERT. Returns True when the query succeeded.
    ''' </summary>
    Private Function setCodeInsert() As Boolean
        ' Slots 0 to 12 match the thirteen columns selected below, and they are blanked first so
        ' no value from an earlier order remains.
        For i As Integer = 0 To 12
            defaultData(i) = String.Empty
        Next
        ' GROUP BY Order_Code collapses the order's rows to one, so each column is taken from a
        ' single existing row of the order.
        DBCmd = "SELECT DATE,Account_Code,Account_Name,Charge_Code,Warehouse,Orderer_Code,Orderer_Name,Country,Receiver_Name,Phone_Number,ZipCode,Address,Refer FROM " & applyOrderDB & " WHERE Order_Code = '" & SqlText(txbMapState.Text) & "'" & " GROUP BY Order_Code"
        If (DBQueryReader(DBCmd)) Then
            ' Values are read from sqlDataQuery at the same index as their column in the SELECT,
            ' so the defaultList positions used by dbSave must follow that column order.
            For i As Integer = 0 To sqlDataQuery.Length - 1
                ' A value whose text is "0" becomes the literal NULL, and any other value, even an
                ' empty one, becomes a quoted, escaped string. Example: "0" gives NULL, and X
                ' gives 'X'.
                If (sqlDataQuery(i).ToString = "0") Then
                    defaultData(i) = "NULL"
                Else
                    defaultData(i) = "'" & SqlText(String.Empty & sqlDataQuery(i)) & "'"
                End If
            Next
            Return True
        Else
            MsgBox("구매 고객에 대한 데이터가 존재하지 않습니다.", vbCritical)
            Return False
        End If
    End Function

    ''' <summary>
    ''' Returns True on mismatch. The checks run in order: same number of rows, same total quantity,
    ''' then each packed row must match one order row, not yet matched, on item code and fields 2, 3
    ''' and 4. Only the first unmatched packed row is marked before returning.
    ''' </summary>
    Private Function statePackCompare() As Boolean
        ' taken(k) marks order rows already matched, so two identical packed rows cannot both
        ' claim one order row.
        Dim taken(ChkItemSet.GetLength(1) - 1) As Boolean
        ' Row counts are compared before totals, so a total mismatch is only reported when the row
        ' counts agree.
        If (ChkItemSet.GetLength(1) = packItemSet.GetLength(1)) Then
            If (stateFullCount = packFullCount) Then '주문서 대한 총 개수와 포장번호에 따른 총 개수가 일치하는 경우
                For i As Integer = 0 To packItemSet.GetLength(1) - 1 'i는 포장번호에 대한 루프
                    Dim chkCheck As Boolean = False

                    For k As Integer = 0 To ChkItemSet.GetLength(1) - 1 'k는 주문서 데이터에 대한 루프
                        Dim chkMid As String

                        ' A packed item code may list several codes separated by "/". chkItemCnt
                        ' is the number of slashes, so the j loop visits each piece. Example:
                        ' "A/B/C" gives chkItemCnt 2 and the pieces "A" (leaving "B/C"), "B"
                        ' (leaving "C"), then "C".
                        Dim cutData As String = packItemSet(itemInfoList.code, i)
                        Dim chkItemCnt As Short = UBound(Split(packItemSet(itemInfoList.code, i), "/"))
                        For j As Integer = 0 To chkItemCnt 'j는 주문서 한 줄에 대한 루프
                            If (j = chkItemCnt) Then
                                chkMid = Mid(cutData, 1, cutData.Length)
                            Else
                                ' Takes the text before the first slash, then drops it together
                                ' with the slash. Mid with a length past the end returns the rest.
                                chkMid = Mid(cutData, 1, (InStr(cutData, "/") - 1))
                                cutData = Mid(cutData, InStr(cutData, "/") + 1, cutData.Length)
                            End If

                            ' Any piece may match an order row with the same code that is still
                            ' free, but only when count, face and eye are equal as well.
                            If (chkMid = ChkItemSet(itemInfoList.code, k) And Not taken(k)) Then
                                If (ChkItemSet(itemInfoList.count, k) = packItemSet(itemInfoList.count, i)) Then
                                    If (ChkItemSet(itemInfoList.face, k) = packItemSet(itemInfoList.face, i)) Then
                                        If (ChkItemSet(itemInfoList.eye, k) = packItemSet(itemInfoList.eye, i)) Then
                                            ' A match copies the packed row's field 8 and serial
                                            ' (field 5) into the order row, and dbSave later
                                            ' writes field 10 as Serial_Number. Each order row
                                            ' takes one packed row.
                                            ChkItemSet(itemInfoList.type, k) = packItemSet(itemInfoList.pk_Type, i)
                                            ChkItemSet(itemInfoList.serial, k) = packItemSet(itemInfoList.id_Serial, i)
                                            taken(k) = True
                                            chkCheck = True
                                            ' Leaves the piece loop. The check below then leaves
                                            ' the order-row loop, so each packed row claims at
                                            ' most one order row.
                                            Exit For
                                        End If
                                    End If
                                End If
                            End If
                        Next
                        If (chkCheck = True) Then
                            Exit For
                        End If
                    Next
                    ' Only the first four cells of the failing packed row turn red, and later
                    ' packed rows are not checked.
                    If (chkCheck = False) Then
                        For j As Integer = 0 To 3
                            txbArrayList(i, j).BackColor = Color.Red
                        Next
                        gbMapPkInfo.BackColor = Color.Red
                        MsgBox("맞지 않는 제품이 포장되어 있습니다. 확인하여 주십시오.", MsgBoxStyle.Critical)
                        Return True
                    End If
                Next
                Return False
            Else
                ' Marks the count cell of every packed row along with the group box.
                For i As Integer = 0 To packItemSet.GetLength(1) - 1
                    txbArrayList(i, txbList.Count).BackColor = Color.Red
                Next
                gbMapPkInfo.BackColor = Color.Red
                MsgBox("전체 수량이 맞지 않습니다.", MsgBoxStyle.Critical)
                Return True
            End If
        Else
            ' Same marking as a total mismatch, but with the row-count message.
            For i As Integer = 0 To packItemSet.GetLength(1) - 1
                txbArrayList(i, txbList.Count).BackColor = Color.Red
            Next
            gbMapPkInfo.BackColor = Color.Red
            MsgBox("항목 개수가 맞지 않습니다.", MsgBoxStyle.Critical)
            Return True
        End If
    End Function

    ''' <summary>
    ''' Works out how many dynamic rows panel i holds and removes them through TxbClearFunc. A panel
    ''' with no rows is left alone.
    ''' </summary>
    Private Sub StateTxbClear(i As Short)
        Dim setCheck As Boolean = False
        Dim compareValue As Short = 0
        Dim loopCount As Integer = 0

        txbNameValue(i)
        If (i = funcList.search) Then
            compareValue = 6
            ' Panel 0 has six fixed controls plus six per row (four where ModifyListSwitch left out
            ' the buttons), and the other panels have four per row. Example: 18 controls on panel 0
            ' give (18 - 6) / 6 = 2 rows, and 12 on panel 1 give 3.
            loopCount = (setPanel(i).Controls.Count - compareValue) / If(ModifyListSwitch, 4, compareValue)
        Else
            compareValue = 4
            ' / gives a Double that is rounded when stored in the Integer, so the control count is
            ' expected to be an exact multiple of four.
            loopCount = setPanel(i).Controls.Count / compareValue
        End If
        If (loopCount <> 0) Then
            setCheck = True
        Else
            setCheck = False
        End If

        If (setCheck = True) Then
            TxbClearFunc(i, setPanel(i), loopCount)
        End If
    End Sub

    ''' <summary>
    ''' Disposes each row's controls by name, built from the txbSetName prefix and the row index,
    ''' from the last row down to row 0. Disposing a WinForms control also removes it from its
    ''' parent panel. On the search panel without ModifyListSwitch, each row also has Modify and
    ''' Remove buttons, which matches the six-per-row count in StateTxbClear.
    ''' </summary>
    Private Sub TxbClearFunc(setType As Short, setpanel As Panel, txbCount As Integer)
        For i As Integer = txbCount - 1 To 0 Step -1
            If (setType = funcList.search And Not ModifyListSwitch) Then
                setpanel.Controls(txbSetName(txbList.Name) & i).Dispose()
                setpanel.Controls(txbSetName(txbList.Count) & i).Dispose()
                setpanel.Controls(txbSetName(txbList.Face) & i).Dispose()
                setpanel.Controls(txbSetName(txbList.Eye) & i).Dispose()
                setpanel.Controls(txbSetName(txbList.Modify) & i).Dispose()
                setpanel.Controls(txbSetName(txbList.Remove) & i).Dispose()
            Else
                setpanel.Controls(txbSetName(txbList.Name) & i).Dispose()
                setpanel.Controls(txbSetName(txbList.Count) & i).Dispose()
                setpanel.Controls(txbSetName(txbList.Face) & i).Dispose()
                setpanel.Controls(txbSetName(txbList.Eye) & i).Dispose()
            End If
        Next
    End Sub

    ''' <summary>
    ''' Resets the comparison arrays and counters and blanks the order boxes. It then repaints the
    ''' boxes at once so the cleared view appears before any work that follows.
    ''' </summary>
    Private Sub compareClear()
        compareValueClean()
        compareTxbClean()
        compareTxbRefresh()
    End Sub

    Private Sub compareTxbRefresh()
        txbChkState.Refresh()
        txbChkCode.Refresh()
        txbChkOrderer.Refresh()
        txbChkAcc.Refresh()
        txbChkDate.Refresh()
        txbChkRefer.Refresh()
        txbChkAD.Refresh()
    End Sub

    Private Sub compareTxbClean()
        txbChkState.Text = Nothing
        txbChkCode.Text = Nothing
        txbChkOrderer.Text = Nothing
        txbChkAcc.Text = Nothing
        txbChkDate.Text = Nothing
        txbChkRefer.Text = Nothing
        txbChkAD.Text = Nothing
    End Sub

    Private Sub compareValueClean()
        ' State mode also resets apiItemSet, while the other modes drop set-code mode and clear
        ' the invoice box. ReDim without Preserve discards the old contents.
        If (rdbState.Checked = True) Then
            ReDim ChkItemSet(0, 0)
            ReDim packItemSet(0, 0)
            ReDim apiItemSet(0, 0)
        Else
            ReDim ChkItemSet(0, 0)
            ReDim packItemSet(0, 0)
            setCodeUse = False
            txbInv.BackColor = SystemColors.Window
            txbInv.Text = String.Empty
        End If
        stateFullCount = 0
        packFullCount = 0
        setCodeUse = False

        For i As Integer = 0 To ProdSelect.Length - 1
            ProdSelect(i) = Nothing
        Next

        ' pSerialList_max_index is an inclusive upper bound.
        For i As Integer = 0 To pSerialList_max_index
            pSerialData(i) = Nothing
        Next

        For i As Integer = 0 To chkItem.Length - 1
            chkItem(i) = Nothing
        Next
    End Sub

    Private Sub btnLogin_Click(sender As Object, e As EventArgs) Handles btnLogin.Click  '로그인 버튼을 누름으로써 로그인폼을 실행한다.
        ' Toggles between logging in and out. A confirmed login turns the API option on and
        ' unlocks it and the Postgre option, and a cancelled dialog leaves those controls
        ' unchanged. Logout unchecks and locks both.
        If (loginState <> True) Then
            If (loginForm.ShowDialog = DialogResult.OK) Then
                loginState = True
                ckbAPIUse.Checked = True
                ckbAPIUse.Enabled = True
                ckbPostgre.Enabled = True
                lbAPIUse.Text = "ON"
                btnLogin.Text = "LogOut"
            Else
                loginState = False
            End If
        Else
            loginState = False
            ckbAPIUse.Checked = False
            ckbAPIUse.Enabled = False
            ckbPostgre.Checked = False
            ckbPostgre.Enabled = False
            lbAPIUse.Text = "OFF"
            btnLogin.Text = "Login"
        End If

        ' Runs after either path, so any change of login state discards the current scan.
        resetFunc()
        txbStateRead.Focus()
    End Sub

    ''' <summary>
    ''' CheckedChanged fires for both the button being cleared and the one being set, so one mode
    ''' switch can run resetFunc more than once.
    ''' </summary>
    Private Sub rdbState_CheckedChanged(sender As Object, e As EventArgs) Handles rdbState.CheckedChanged
        If (rdbState.Checked = True) Then
            pnOrderCheck.Visible = True
            pnOrderCheck.Location = New System.Drawing.Point(2, 196)
            pnPacking.Visible = False
            gbMapOption.Visible = False
            pnMass.Visible = False
            gb_map_state.BackColor = SystemColors.Control
            rdbStatePack.Checked = False
        End If
        resetFunc()
        txbStateRead.Focus()
    End Sub

    Private Sub rdbMap_CheckedChanged(sender As Object, e As EventArgs) Handles rdbMap.CheckedChanged
        If (rdbMap.Checked = True) Then
            pnOrderCheck.Visible = False
            pnPacking.Visible = True
            pnPacking.Location = New System.Drawing.Point(2, 196)
            pnMass.Visible = False
            gbMapOption.Visible = True
            ' When the value changes, setting rdbStatePack raises its own CheckedChanged, which
            ' moves the logo and invoice box and runs another reset.
            rdbStatePack.Checked = True
        End If
        resetFunc()
        txbStateRead.Focus()
    End Sub

    Private Sub rdbMass_CheckedChanged(sender As Object, e As EventArgs) Handles rdbMass.CheckedChanged
        If (rdbMass.Checked = True) Then
            pnOrderCheck.Visible = False
            pnPacking.Visible = False
            pnMass.Location = New System.Drawing.Point(2, 196)
            pnMass.Visible = True
            gbMapOption.Visible = False
            rdbStatePack.Checked = False
        End If
        ' Setting False and then True makes ckbBarcode_CheckedChanged run with Checked True even
        ' when the box was already checked, so ckbAuto ends checked and enabled.
        ckbBarcode.Checked = False
        ckbBarcode.Checked = True

        ' Mass mode resets through MassReset rather than resetFunc.
        MassReset()
        txbStateRead.Focus()
    End Sub

    Private Sub ckbBarcode_CheckedChanged(sender As Object, e As EventArgs) Handles ckbBarcode.CheckedChanged
        If (ckbBarcode.Checked = True) Then
            ckbAuto.Checked = True
            ckbAuto.Enabled = True
        Else
            ckbAuto.Checked = False
            ckbAuto.Enabled = False
        End If
        txbStateRead.Focus()
    End Sub

    Private Sub ckbAuto_CheckedChanged(sender As Object, e As EventArgs) Handles ckbAuto.CheckedChanged
        ' In auto mode the search button is hidden and the reset button takes its place. Otherwise
        ' reset sits to its right.
        If (ckbAuto.Checked = True) Then
            btnSearch.Visible = False
            btnSearch.Location = New System.Drawing.Point(1365, 90)
            pnBarcode.Location = New System.Drawing.Point(245, 80)
            btnReset.Location = New System.Drawing.Point(1365, 90)
        Else
            btnSearch.Visible = True
            btnSearch.Location = New System.Drawing.Point(1365, 90)
            pnBarcode.Location = New System.Drawing.Point(245, 80)
            btnReset.Location = New System.Drawing.Point(1555, 90)
        End If
        txbStateRead.Focus()
    End Sub

    Private Sub rdbStateInv_CheckedChanged(sender As Object, e As EventArgs) Handles rdbStateInv.CheckedChanged
        ' Invoice-only mode locks the packing group and swaps the logo and invoice box into the
        ' positions opposite to those set by rdbStatePack.
        If (rdbStateInv.Checked = True) Then
            gbMapPacking.Enabled = False
            ptbLogo.Location = New System.Drawing.Point(954, 638)
            gbInvoice.Location = New System.Drawing.Point(3, 622)
        End If
        resetFunc()
        txbStateRead.Focus()
    End Sub

    Private Sub rdbStatePack_CheckedChanged(sender As Object, e As EventArgs) Handles rdbStatePack.CheckedChanged
        If (rdbStatePack.Checked = True) Then
            gbMapPacking.Enabled = True
            ptbLogo.Location = New System.Drawing.Point(3, 638)
            gbInvoice.Location = New System.Drawing.Point(954, 622)
        End If
        resetFunc()
        txbStateRead.Focus()
    End Sub

    ''' <summary>
    ''' Clears the read box and the comparison state, resets the current mode's area, then removes
    ''' the dynamic rows of panels 0 to 2. compareValueClean runs twice, once here and once inside
    ''' compareClear.
    ''' </summary>
    Private Sub resetFunc()
        txbStateRead.BackColor = SystemColors.Window
        txbStateRead.Text = String.Empty
        compareValueClean()
        compareClear()
        If (rdbMass.Checked) Then
            MassReset()
        Else
            mappingReset()
        End If
        For i As Short = 0 To 2
            StateTxbClear(i)
        Next
        txbStateRead.Focus()
    End Sub

    Private Sub btnReset_Click(sender As Object, e As EventArgs) Handles btnReset.Click
        resetFunc()
        txbStateRead.Focus()
    End Sub

    ''' <summary>
    ''' Any of these display boxes that gains focus hands it straight back to txbStateRead, so typed
    ''' or scanned input always lands in the read box.
    ''' </summary>
    Private Sub txbChkState_GotFocus(sender As Object, e As EventArgs) Handles txbChkDate.GotFocus, txbChkAcc.GotFocus, txbChkOrderer.GotFocus, txbChkCode.GotFocus, txbChkState.GotFocus, txbChkAD.GotFocus, txbChkRefer.GotFocus, txbMapRefer.GotFocus, txbMapAccount.GotFocus, txbMapOrder.GotFocus, txbMapState.GotFocus, txbMapDate.GotFocus, txbMapPacking.GotFocus, txbMapPkDate.GotFocus, txbInv.GotFocus, txbMsPacking.GotFocus, txbMsPkDate.GotFocus, txbMsRefer.GotFocus, txbMsAccount.GotFocus, txbMsOrder.GotFocus, txbMsState.GotFocus, txbMsDate.GotFocus, txbLeftOver.GotFocus, txbWork.GotFocus, txbRequest.GotFocus, txbLabelCode.GotFocus
        txbStateRead.Focus()
    End Sub

    Private Sub ckbAPIUse_CheckedChanged(sender As Object, e As EventArgs) Handles ckbAPIUse.CheckedChanged
        txbStateRead.Focus()
    End Sub

    ''' <summary>
    ''' The End statement stops the process at once, without raising form closing events or
    ''' disposing the form.
    ''' </summary>
    Private Sub btnExit_Click(sender As Object, e As EventArgs) Handles btnExit.Click
        End
    End Sub

    ''' <summary>
    ''' Disposes the designer's components container. The Finally makes sure the base Form is
    ''' disposed even if that call throws.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()>
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub
End Class
