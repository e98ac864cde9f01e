Partial Class frm_Main
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Slots in ProdSelect, in the same order as the columns of orderer_Search's SELECT, so the
    ''' query and this enum must change together.
    ''' </summary>
    Private Enum ProdList As Integer
        OrderCode = 0
        BuyDate = 1
        AccountCode = 2
        AccountName = 3
        OrdererCode = 4
        OrdererName = 5
        phone = 6
        zip = 7
        Address = 8
        Refer = 9
    End Enum

    Private Enum defaultList As Integer
        regDate = 0
        accCode = 1
        accName = 2
        chrCode = 3
        warehouse = 4
        ordCode = 5
        ordName = 6
        country = 7
        recName = 8
        phone = 9
        zip = 10
        address = 11
        refer = 12
    End Enum

    Private Enum directData As Integer
        state = 0
        code = 1
        name = 2
        count = 3
        id = 4
    End Enum

    Private Enum firstStateList As Integer
        ERP = 0
        MES = 1
    End Enum

    ''' <summary>
    ''' Passed to StateTxbClear to choose which boxes to clear: search for the edit list, mapstate
    ''' for state mode and mappack for packing mode.
    ''' </summary>
    Private Enum funcList As Integer
        search = 0
        mapstate = 1
        mappack = 2
        msstate = 3
        mspack = 4
    End Enum

    Private Enum invList As Integer
        cj2 = 3
        hanjin = 4
        hanjin2 = 5
        cj = 6
    End Enum

    ''' <summary>
    ''' Row indexes into ChkItemSet, packItemSet and chkItem. prodListSet sizes its arrays as (8,
    ''' n), so only values 0 to 8 fit there.
    ''' </summary>
    Private Enum itemInfoList As Integer
        code = 0
        name = 1
        count = 2
        face = 3
        eye = 4
        id_Serial = 5
        invoice_number = 6
        packing_code = 7
        pk_Type = 8
        type = 9
        serial = 10
        nowcount = 11
    End Enum

    ''' <summary>
    ''' Compared with the serial character taken by Mid at modelPosition, so the text "3" matches
    ''' MAXIMUM.
    ''' </summary>
    Private Enum modelList As Integer
        PRO = 1
        LUX = 2
        MAXIMUM = 3
        Alpha = 4
        Alto = 5
        Effect = 6
        MAXIMUM_ALPHA = 7
    End Enum

    Private Enum parsingCode As Integer
        data = 0
        row = 1
        id = 2
        itemcount = 3
        regDate = 4
        accuount = 5
        code = 6
        name = 7
        orderDetail = 8
        orderSheet = 9
        ordererCode = 10
        ordererName = 11
        phone = 12
        zip = 13
        address = 14
        item = 15
        state = 16
    End Enum

    ''' <summary>
    ''' One list row: textboxes at 0 to 3, the modify button at 4 and the remove button at 5, also
    ''' used to index txbSetName.
    ''' </summary>
    Private Enum txbList As Integer
        Name = 0
        Count = 1
        Face = 2
        Eye = 3
        Modify = 4
        Remove = 5
    End Enum

    ''' <summary>
    ''' Matched against the serial character at typePosition.
    ''' </summary>
    Private Enum typeList As Integer
        prodSet_V1 = 0
        prodFace_V2 = 1
        prodEye = 2
        prodBody = 3
    End Enum
End Class
