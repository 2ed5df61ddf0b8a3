' Keeps the claim form's shared state (page counters that start at 1, totals that start at 0, and
' data holders) and builds the form. The constructor loads page pageNo1, resets three selectors to
' their first entry and then calls setDate.
Imports System.Data.Odbc
Partial Public NotInheritable Class FrmMainClaim
    Inherits BelsaVik._inheritForm

#Region "Var"
    Dim str As String
    Dim DBRef As SerialDBRef
    Dim dtsub As New DataTable
    Dim DS As New DataSet
    ''' <summary>
    ''' Page counters are numbered from 1, so the first page is 1, not 0.
    ''' </summary>
    Dim pageNo As Integer = 1
    Dim pageNo1 As Integer = 1
    Dim pageNo2 As Integer = 1
    Dim pageMax As Integer = 1
    Dim str2 As String, Message As String = ""
    Dim Title As String = "", Attach As String = ""
    Dim DocNO As String = ""
    Dim HCIID As String
    Public Selected As Boolean
    Public vdLang As String = "tha"


    Dim ckVdid As String = ""
    Dim acqtype As String = ""
    Dim vdName As String = ""


    Dim Fc As New SRLFunction
    Dim selectDT As New DataTable("Result")
    Dim myds As New DsClaimListNew

    Dim FirstVdid As String = ""
    Dim FirstCheck As Boolean = False

    Dim CHISID As String = ""
    Dim CLISTID As String = ""
    Dim SrlDS As New DataSet

    Dim Chkvdid As String = ""


    Dim pageMax1 As Integer = 1
    Dim pageRow1 As Integer = 1
    Dim pageCount1 As Integer = 1
    Dim total As Integer = 0
    Public total2 As Integer = 0
    Dim total3 As Integer = 0

    Dim RowSelected As Integer

#End Region

#Region "New - Load"

    ''' <summary>
    ''' InitializeComponent must run first so that the controls exist before loadData and the
    ''' selector assignments use them.
    ''' </summary>
    Public Sub New()

        ' This call is required by the designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.

        loadData(pageNo1)
        ' These run after the first load and pick index 0, the first entry of each list.
        tscPage1.SelectedIndex = 0
        tscPage.SelectedIndex = 0
        cmbIndex.SelectedIndex = 0
        setDate()

    End Sub


#End Region

End Class
