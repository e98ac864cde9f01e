''' <summary>
''' Holds the fully qualified database.table names the program can put into SQL text, plus two enums
''' with arrays sized to match them. Every table except the PKCode table has a private main name and
''' a private test name in a parallel schema. The public apply fields start out set to the main
''' names. pSerialData and cCountData are sized from their enums when the module initializes, so
''' each enum member indexes its own slot and adding a member grows the array with no other edit.
''' </summary>
Module mysqlAddress
    Private Const MainNonTDDB As String = "telranorTesterDB.telranorNonTDTbl"
    Private Const TestNonTDDB As String = "telranorTesterServerDB.telranorNonTDTbl"

    ''' <summary>
    ''' Main and test names differ only in the schema part, telranorOrderDB against
    ''' telranorOrderTestDB here and telranorTesterDB against telranorTesterServerDB for the rest,
    ''' so the same SQL text works against either.
    ''' </summary>
    Private mainOrderDB As String = "telranorOrderDB.telranorOrderTbl"
    Private testOrderDB As String = "telranorOrderTestDB.telranorOrderTbl"

    Private mainSalesDB As String = "telranorTesterDB.telranorSalesPackingTbl"
    Private testSalesDB As String = "telranorTesterServerDB.telranorSalesPackingTbl"

    Private mainProdDB As String = "telranorTesterDB.telranorProductTbl"
    Private testProdDB As String = "telranorTesterServerDB.telranorProductTbl"

    Private mainCartDB As String = "telranorTesterDB.telranorCartridgeTbl"
    Private testCartDB As String = "telranorTesterServerDB.telranorCartridgeTbl"

    Private mainPlistDB As String = "telranorTesterDB.telranorProdList"
    Private testPlistDB As String = "telranorTesterServerDB.telranorProdList"

    Private mainClistDB As String = "telranorTesterDB.telranorComponentTbl"
    Private testClistDB As String = "telranorTesterServerDB.telranorComponentTbl"

    ''' <summary>
    ''' The PKCode table has only a main-schema name in this module.
    ''' </summary>
    Private mainPKCodeDB As String = "telranorTesterDB.telranorPKCodeTbl"

    ''' <summary>
    ''' Each apply field copies its private name once at initialization. Reassigning a main or test
    ''' field afterwards does not change the apply value; the apply field itself must be set.
    ''' </summary>
    Public applyOrderDB As String = mainOrderDB
    Public applySalesDB As String = mainSalesDB
    Public applyProdDB As String = mainProdDB
    Public applyCartDB As String = mainCartDB
    Public applyPlistDB As String = mainPlistDB
    Public applyClistDB As String = mainClistDB
    Public applyPKCodeDB As String = mainPKCodeDB
    Public applyNonTDDB As String = MainNonTDDB

    ''' <summary>
    ''' Members are numbered 0 to 15 in declaration order. MAXIMUM is an ordinary member with value
    ''' 7, not a count of members.
    ''' </summary>
    Public Enum pSerialList
        DivSet
        ProFace
        ProEye
        ProBody
        LuxFace
        LuxEye
        LuxBody
        MAXIMUM
        AlphaSet
        AlphaFace
        AlphaEye
        AlphaBody
        Alto
        Effect
        EffectV3
        MaximumAlpha
    End Enum

    ''' <summary>
    ''' GetNames finds 16 members, giving 15. A VB array declares its upper bound, so pSerialData
    ''' has 16 slots, 0 to 15, one per member.
    ''' </summary>
    Public pSerialList_max_index As Integer = [Enum].GetNames(GetType(pSerialList)).Length - 1
    Public pSerialData(pSerialList_max_index) As String

    ''' <summary>
    ''' Members number from 0 in declaration order, so inserting one in the middle renumbers every
    ''' member after it and shifts its slot in cCountData.
    ''' </summary>
    Public Enum cCountList
        Mask5Cnt
        Mask10Cnt
        HairBandCnt
        GelCnt
        MiniGelCnt
        AmpleCnt
        CreamCnt
        UmbrellaCnt
        FenCnt
        ChargerCnt
        CableCnt
        TonerCnt
        Case_PRO_Black
        Case_PRO_Beige
        Case_PRO_Red
        Case_PRO_Pink
        Case_MAX_Black
        Case_MAX_Apr
        Case_MAX_Mint
        Case_MAX_Beige
        SoothingGelCnt
        Carton0_Cnt
        Carton1_Cnt
        Carton2_Cnt
        Carton3_Cnt
        Carton4_Cnt
        Carton5_Cnt
        Carton6_Cnt
        Shopbag_Cnt
        CosShopbag_Cnt
        DustBagCnt
        maxPurple
        proSnakeBlack
        kollagen
        kollagenSet
        kollagen_P
        kollagenSet_P
        cleansingWater
        tonerPad
        MaxSaffianoBK
        hologram1
        hologram3
        hologram5
        MaxSaffianoPp
        Case_MAX_Yellow
        Kollagen_Pe1
        Kollagen_Pe3
        Kollagen_Pe5
        ATCircleCase
        APSquareCase
        MaxPeach
        MassageSoothing
        Case_Max_SMint
        MeshPouch
        FirmingAmp
        HyaluronicAmp
        nightshotcnt
        morningshotcnt
        casemaxwoodicnt
        Elicolltonercnt
        Elicollampcnt
        Elicollcreamcnt
        Elihyaltonercnt
        Elihyalampcnt
        Elihyalcreamcnt
        dayshotcnt
        Beautyshotbagcnt
        Gummycnt
        Stickjellycnt
        Newyearbagcnt
        Emsbeltcnt
        beltbagcnt
        Dayshot2cnt
        Elixircnt
        Elixirpremium
        Emsbeltcontrollset
        FabricBag
        Goldshopbag
        MorNigshotset
        CTBox
        ElesqLiftingToner
        ElesqLiftingCeam
        ElesqLiftingECream
        ElesqLiftingAmp
        ElesqAquaToner
        ElesqAquaCeam
        ElesqAquaECream
        ElesqAquaAmp
        car8
        keyring
        DoenaLiftingToner
        DoenaLiftingAmp
        DoenaLiftingCream
        FirmingCollagenGel
        keyringSally
        beautykitHairband
        beautykitMirrorS
        beautykitMirrorL
        bloomingMoistureGel150
        firmingCollagenGel150
        tweedCase
        bloomingMoistureGel250
    End Enum

    ''' <summary>
    ''' The enum has 102 members, so this is 101 and cCountData holds 102 Integers.
    ''' </summary>
    Public cCountList_max_index As Integer = [Enum].GetNames(GetType(cCountList)).Length - 1
    Public cCountData(cCountList_max_index) As Integer

End Module
