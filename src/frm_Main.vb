Imports MySql.Data.MySqlClient

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Public Class frm_Main
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Public, unlike the two strings after it, so code outside the form can read or set it.
    ''' </summary>
    Public programName As String
    Private programVer As String
    Private apiItemOutURL As String

    'Control Array - Panel
    Private setPanel As Panel()
    Private loginState As Boolean

    Private Const stateLength As Short = 13
    Private Const packingLength As Short = 12

    'SQL String Command
    Private DBCmd As String

    ''' <summary>
    ''' Declared without bounds, so this two-dimensional TextBox grid is Nothing until it is sized
    ''' with ReDim or assigned; indexing it earlier throws.
    ''' </summary>
    Private txbArrayList As TextBox(,)

    ''' <summary>
    ''' Each flag starts as False, the Boolean default, until code sets it.
    ''' </summary>
    Private mapStateOK As Boolean
    Private mapPackOk As Boolean
    Private mapInvOk As Boolean

    Private stateFullCount As Integer
    Private packFullCount As Integer

    'Orderer Check Use Count Setting
    Private TDUseCompare As Boolean

    ''' <summary>
    ''' Compile-time Short constants; StoreLimitCount (10) sits below StoreLimitMax (14).
    ''' </summary>
    Private Const invLimitCount As Short = 6
    Private Const StoreLimitCount As Short = 10
    Private Const StoreLimitMax As Short = 14

    'Invoice Modify Panel Enable
    Private ModifySwitch As Boolean

    'Modify List Menu Enable
    Private ModifyListSwitch As Boolean

    'list delete function use
    Private DelFuncSwitch As Boolean

    'ERP Sales order item Code Save Array
    Private chkItem() As String

    ''' <summary>
    ''' Two-dimensional string arrays, each Nothing until sized with ReDim or assigned.
    ''' </summary>
    Private ChkItemSet(,) As String
    Private packItemSet(,) As String

    'Invoice info Save Array
    Private apiItemSet(,) As String

    ''' <summary>
    ''' Elements are typed as Object, so each must be cast before members of its real type are used.
    ''' </summary>
    Private mapping_list As List(Of Object)
    Private btnArrayList As Button(,)

    Private Const btnCount As Short = 2
    Private Const indexDefault As Short = 16
    Private Const indexRange As Short = 6
    Private Const prodMapStartCol As Short = 3
    Private Const prodMapHeight As Short = 39
    Private Const maplocplus As Short = 5

    Private prodInfoWidth() As Short
    Private prodInfoRow() As Short

    Private Const locplus As Short = 10
    Private Const prodInfoHeight As Short = 49
    Private Const prodInfoStartCol As Short = 57

    Private firstState() As String

    Private Const modelPosition As Short = 1
    Private Const typePosition As Short = 2
    Private Const colorPosition As Short = 11

    Private txbSetName() As String
    Private ProdSelect() As String
    ''' <summary>
    ''' Until assigned, this holds Date.MinValue, the first day of year 1.
    ''' </summary>
    Private mesDate As Date

    ''' <summary>
    ''' Public counters with different widths: InputCnt is a 64-bit Long, InputCntVal a 32-bit
    ''' Integer.
    ''' </summary>
    Public InputCnt As Long
    Public InputCntVal As Integer

    Private apiCommand() As String
    Private setCodeUse As Boolean

    Private defaultData() As String

    Private StartFunc As Boolean
    Private invSuccess As Boolean
    Private packSuccess As Boolean
    Private stateSuccess As Boolean
    Private fullSuccess As Boolean

    Private RequestCount As Integer
    Private WorkCount As Integer
    Private LeftOverCount As Integer

    ''' <summary>
    ''' Each TimeSpan starts at TimeSpan.Zero until assigned.
    ''' </summary>
    Private StartTime As TimeSpan
    Private EndTime As TimeSpan
    Private UseTime As TimeSpan
    Private AverTime As TimeSpan

    Private SetPKCode As String
    ''' <summary>
    ''' Unsized Integer array, Nothing until it is created.
    ''' </summary>
    Private SetIdCode() As Integer

    Private components As System.ComponentModel.IContainer

End Class
