' Sets up a budget transaction form and moves its budget tree between years. The constructor reads
' an approval flag, the highest unit and budget ids, the active budget year and the list of all
' budget years. It then loads the colour legend and the budget tree for curYear and curUnitid.
' LoadYear reuses the yDt year list to show the earliest, latest or a named year, and sets the
' four navigation buttons to match.
Imports BelsaVik.Database
Imports BelsaVik
Partial Public Class FrmBudgetTransaction
    Inherits BelsaVik._inheritForm
    Implements BelsaVik.ItfAcquisition

    Dim APVFLAG As String = ""
    Dim objPolicy As New AcqPolicy
    Dim objClass As New AcqClass
    Dim id As Integer = 1 'UPBT'
    Dim trvCtrl As New TreeNodeCtrl

    Dim strSQL As String = ""
    Dim ds As New DataSet
    Dim dt As New DataTable("Result")
    Dim tvdt As New DataTable("TreeNodeData")
    Dim cdt As New DataTable("Cast")
    Dim mode As String = ""
    Public Sub New(ByVal year As String)

        ' This call is required by the designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.

        Me.Cursor = Cursors.WaitCursor

        ' Disposing the tab at index 3 takes it off the form before TabPage2 may be removed below;
        ' with fewer than four tabs this throws.
        TabControl1.TabPages.Item(3).Dispose()

        ' curStatus is a String, so this stores "1".
        curStatus = 1

        Dim db As New Database.DbExecute
        strSQL = objPolicy.GetParameter("BRAPVFLAG")
        APVFLAG = db.GetResult(strSQL)
        ' Only the exact text "0" hides TabPage2; an empty result or any other value keeps it.
        If APVFLAG = "0" Then
            TabControl1.TabPages.Remove(TabPage2)
        End If


        '查询语句
        strSQL = "SELECT MAX(UNITID) FROM LIB_ACQUNIT"
        maxUnitID = db.GetResult(strSQL)

        ' MAX over an empty LIB_ACQUNIT gives "", so the id is forced to "0" and all four
        ' navigation buttons are disabled.
        If maxUnitID = "" Then
            maxUnitID = "0"
            btnFirst.Enabled = False
            btnPrev.Enabled = False
            btnNext.Enabled = False
            btnLast.Enabled = False
        Else
            btnFirst.Enabled = True
            btnPrev.Enabled = True
            btnNext.Enabled = True
            btnLast.Enabled = True
        End If


        strSQL = "SELECT MAX(BUDGETID) FROM LIB_ACQBUDGET"
        maxBudgetID = db.GetResult(strSQL)
        ' curBudgetid is copied before the empty check, so with no budgets it stays "" while
        ' maxBudgetID becomes "0".
        curBudgetid = maxBudgetID
        If maxBudgetID = "" Then
            maxBudgetID = "0"
        End If

        ' The Integer length is used as a condition, so any non-empty year takes this branch and
        ' is shown as given, while myBudgetID takes the id of the STATUS=1 budget.
        If year.Length Then
            strSQL = "SELECT budgetid FROM LIB_ACQBUDGET WHERE STATUS=1"
            myBudgetID = db.GetResult(strSQL)

            curYear = year
            txtYearNav.Text = curYear

        Else

            strSQL = "SELECT YEAR FROM LIB_ACQBUDGET WHERE STATUS=1"
            curYear = db.GetResult(strSQL)
            If curYear = "" Then
                txtYearNav.Text = ""
            Else
                ' Keeps only the first four characters of the active year; a shorter value throws
                ' here.
                curYear = curYear.Substring(0, 4)
                txtYearNav.Text = curYear
            End If

        End If

        strSQL = "SELECT YEAR FROM LIB_ACQBUDGET"
        ' yDt holds every budget year; LoadYear uses it for the minimum, the maximum and lookups.
        yDt = db.GetRows(strSQL)

        objPolicy.Load_budgetColorSetting(trvNote, imgIcon)
        ' curUnitid has had no value assigned by this point, so the tree loads with an empty unit
        ' id.
        objPolicy.LoadBudgetStruct(curYear, curUnitid, trvBudget, imgIcon)

        Me.Cursor = Cursors.Default

    End Sub

    Public ReadOnly Property getForm() As System.Windows.Forms.Form Implements ItfAcquisition.getForm
        Get
            Return Me
        End Get
    End Property

    Public WriteOnly Property ParentPanel() As System.Windows.Forms.Panel Implements ItfAcquisition.ParentPanel
        Set(ByVal value As System.Windows.Forms.Panel)
            Me._parentPanel = value
        End Set
    End Property

    Dim countBudget As Integer = 0
    Dim mainBudgetID As String = ""
    Dim maxUnitID As String = ""
    Dim maxBudgetID As String = ""
    Dim curYear As String = ""

    Dim yDt As New DataTable("year")
    Dim navYear As String = ""
    ''' <summary>
    ''' first wins over last; only when both are False is year looked up in yDt.
    ''' </summary>
    Private Sub LoadYear(ByVal year As String, ByVal first As Boolean, ByVal last As Boolean)

        ' Any exception is shown in a message. The buttons and tree then keep whatever state was set before
        ' the failure.
        Try

            If first Then
                ' On an empty yDt, Compute returns DBNull and ToString gives "", so the tree is
                ' loaded for an empty year.
                Dim tmp_year = yDt.Compute("MIN(YEAR)", "").ToString
                txtYearNav.Text = tmp_year
                btnFirst.Enabled = False
                btnPrev.Enabled = False
                btnNext.Enabled = True
                btnLast.Enabled = True

                objPolicy.LoadBudgetStruct(tmp_year, curUnitid, trvBudget, imgIcon)

            ElseIf last Then

                Dim tmp_year = yDt.Compute("MAX(YEAR)", "").ToString
                txtYearNav.Text = tmp_year
                btnFirst.Enabled = True
                btnPrev.Enabled = True
                btnNext.Enabled = False
                btnLast.Enabled = False

                objPolicy.LoadBudgetStruct(tmp_year, curUnitid, trvBudget, imgIcon)

            Else
                ' An empty year returns without changing the buttons or the tree.
                If year = "" Then Exit Sub
                ' YEAR is compared with the year as a quoted literal; no match shows a not-found
                ' message and leaves the buttons and tree as they were.
                dr2 = yDt.Select("YEAR = '" & year & "'")
                If dr2.Length = 0 Then
                    MessageBox.Show(getMessage("ไม่พบงบประมาณ {0}", year))
                    Return
                End If

                Dim dr2item = dr2(0)
                navYear = dr2item.Item("YEAR").ToString
                txtYearNav.Text = navYear

                ' A matched year enables all four buttons, even when it is the earliest or latest
                ' year.
                btnFirst.Enabled = True
                btnPrev.Enabled = True
                btnNext.Enabled = True
                btnLast.Enabled = True

                objPolicy.LoadBudgetStruct(navYear, curUnitid, trvBudget, imgIcon)

            End If

        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
    End Sub

    Dim gDt As New DataTable("GDT")

    Dim allBudget As New DataTable("allBudget")
    Dim allUnit As New DataTable("allUnit")
    Dim btnEditG As New DataGridViewImageColumn
    Dim btnDeleteG As New DataGridViewImageColumn

    Dim obj As New TreeNodeCtrl
    Dim myBudgetID As String = ""
    Dim RootParent As String = ""
    Dim _STATUS As String = ""
    Dim UserID As String = ""
    Dim myunit As String = ""
    Dim _BORID As String = ""
    Dim _BorrowerUnit As String = ""
    Dim _lenderUnit As String = ""
    Dim _payAmount As String = ""
    Dim _payName As String = ""
    Dim _payUnit As String = ""
    Dim _payToUnit As String = ""
    Dim _payCode As String = ""
    Dim _payToCode As String = ""
    Dim _payBudget As String = ""
    Dim _payToBudget As String = ""
    Dim curBorID As String = ""


    Dim _pBalance As String = ""
    Dim _pBalancetemp As String = ""
    Dim _ptBalance As String = ""
    Dim _ptBalancetemp As String = ""

    Dim _UPID As String = ""
    Dim arr As New ArrayList
    Dim TFDOCID As String = ""
    Dim LNDOCID As String = ""


    Dim curBudgetid As String = ""
    Dim curStatus As String = ""
    Dim curUnitid As String = ""
    Dim borrowFlag As Boolean = False
    Dim findroot As New DataTable

    Dim PatronId As String = ""
    Dim _approver As String = ""
    Dim _level As String = ""
    Dim _ParentUP As String = ""
    Dim _unitid As String = ""


End Class
