''' <summary>
''' Writes the rows a test needs into the program's MariaDB schemas and the MES's PostgreSQL tables.
''' </summary>
Public Module TestData
    Public Const OrderTbl As String = "telranorOrderDB.telranorOrderTbl"
    Public Const Mask5 As String = "CM-MASK5"
    Public Const Mask10 As String = "CM-MASK10"

    ''' <summary>An order slip: one row per item, each item (code, name, count, face, eye).</summary>
    Public Sub AddOrder(slip As String, releaseState As String, ParamArray items()() As Object)
        For Each item In items
            Harness.MySql("INSERT INTO " & OrderTbl & " (`DATETIME`, Order_Code, `Date`, Account_Code, Account_Name, Orderer_Code, Orderer_Name," &
                          " Phone_Number, ZipCode, Address, Refer, Item_Code, Item_Name, Item_Count, Apply_Face, Apply_Eye, release_state)" &
                          " VALUES (NOW(), @p0, '2026-12-01', 'AC-7', '한빛상사', 'CU-42', '김하나', '010-1234-5678', '04524', '서울시 중구 세종대로 1'," &
                          " '문 앞', @p1, @p2, @p3, @p4, @p5, @p6)", slip, item(0), item(1), item(2), item(3), item(4), releaseState)
        Next
    End Sub

    ''' <summary>
    ''' A set product (model 1, type 0) of the given colour: its list entry, and a new serial with
    ''' its face and eye cartridges, the eye's serial sorting first. Returns the serial.
    ''' </summary>
    Public Function AddSetSerial(color As String, itemCode As String, face As Integer, eye As Integer) As String
        Harness.MySql("DELETE FROM telranorTesterDB.telranorProdList WHERE ProdCode = @p0 OR ItemCode = @p1", "10" & color, itemCode)
        Harness.MySql("INSERT INTO telranorTesterDB.telranorProdList VALUES (@p0, @p1, @p2, @p3, @p4)", itemCode, "10" & color, "세트 " & itemCode, face, eye)
        Dim serial = Harness.NewCode("10", 10) & color & "1"
        Harness.MySql("INSERT INTO telranorTesterDB.telranorProductTbl VALUES (@p0, @p1, @p2)", serial, serial & "F", serial & "E")
        Harness.MySql("INSERT INTO telranorTesterDB.telranorCartridgeTbl VALUES (@p0, @p1), (@p2, @p3)", serial & "F", face, serial & "E", eye)
        Return serial
    End Function

    ''' <summary>The two consumables the tests pack: index 0 (Mask5Cnt) and 1 (Mask10Cnt).</summary>
    Public Sub AddConsumables()
        Harness.MySql("DELETE FROM telranorTesterDB.telranorComponentTbl WHERE ProdCode IN ('0', '1')")
        Harness.MySql("INSERT INTO telranorTesterDB.telranorComponentTbl VALUES (@p0, '0', '마스크 5매'), (@p1, '1', '마스크 10매')", Mask5, Mask10)
    End Sub

    ''' <summary>A packing of the given serials (joined with "/") and masks.</summary>
    Public Sub AddPacking(packing As String, serials As String, mask5 As Integer, Optional mask10 As Integer = 0)
        Harness.MySql("INSERT INTO telranorTesterDB.telranorSalesPackingTbl (PackingCode, `Data`, Main_Product_SN, Mask5Cnt, Mask10Cnt)" &
                      " VALUES (@p0, '2026-12-10', @p1, @p2, @p3)", packing, serials, mask5, mask10)
    End Sub

    Public Sub AddSetParts(pkCode As String, ParamArray parts()() As Object)
        For Each part In parts
            Harness.MySql("INSERT INTO telranorTesterDB.telranorPKCodeTbl VALUES (@p0, @p1, @p2)", pkCode, part(0), part(1))
        Next
    End Sub

    ''' <summary>The rows of a slip: item, count, invoice, packing, serials, release state, shipment date.</summary>
    Public Function OrderRows(slip As String) As List(Of String())
        Return Harness.MySqlRows("SELECT Item_Code, Item_Count, IFNULL(Invoice_Number, ''), IFNULL(Packing_Code, ''), IFNULL(Serial_Number, '')," &
                                 " IFNULL(release_state, ''), IFNULL(DATE_FORMAT(Shipment_Date, '%Y-%m-%d'), '') FROM " & OrderTbl &
                                 " WHERE Order_Code = @p0 ORDER BY Item_Code", slip)
    End Function

    Public Function Today() As String
        Return Now.ToString("yyyy-MM-dd")
    End Function

    ''' <summary>A MES user, kept by the MES stand-in.</summary>
    Public Sub AddMesUser(userId As String, password As String)
        Harness.PgRows("INSERT INTO mes_users VALUES (@p0, @p1) ON CONFLICT (userid) DO UPDATE SET password = @p1", userId, password)
    End Sub

    ''' <summary>
    ''' A MES order sheet with one outflow per item (code, name, count, state), created now. Returns
    ''' the outflow ids.
    ''' </summary>
    Public Function AddMesOrder(slip As String, ParamArray items()() As Object) As List(Of Integer)
        Dim company = Harness.PgRows("INSERT INTO companies (code, name) VALUES ('PT-9', '바른유통') RETURNING id")(0)(0)
        Dim sheet = Harness.PgRows("INSERT INTO order_sheets (code, customer_id, partner_id, receiver_name, receiver_phone_number, receiver_zip_code, receiver_address)" &
                                   " VALUES (@p0, 'MC-31', @p1, '이수민', '010-9876-5432', '48058', '부산시 해운대구 1') RETURNING id", slip, CInt(company))(0)(0)
        Dim ids As New List(Of Integer)
        For Each item In items
            Dim itemId = Harness.PgRows("INSERT INTO items (code, name) VALUES (@p0, @p1) RETURNING id", item(0), item(1))(0)(0)
            Dim detail = Harness.PgRows("INSERT INTO order_details (order_sheet_id, item_id) VALUES (@p0, @p1) RETURNING id", CInt(sheet), CInt(itemId))(0)(0)
            ids.Add(CInt(Harness.PgRows("INSERT INTO item_outflows (order_detail_id, state, expected_out_count, description) VALUES (@p0, @p1, @p2, '빠른배송') RETURNING id",
                                        CInt(detail), item(3), item(2))(0)(0)))
        Next
        Return ids
    End Function

    ''' <summary>A slip code as the MES writes it: ORD, today's yymmdd, "-" and a number.</summary>
    Public Function MesSlip() As String
        Return "ORD" & Now.ToString("yyMMdd") & "-" & Harness.NewCode("", 7)
    End Function

    Public Function Outflow(id As Integer) As String()
        Return Harness.PgRows("SELECT state, expected_out_count, COALESCE(serial_number, ''), COALESCE(invoice_number, '') FROM item_outflows WHERE id = @p0", id)(0)
    End Function
End Module
