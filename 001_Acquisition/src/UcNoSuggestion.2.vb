Imports WALAILib
Imports BelsaVik
Partial Public Class UcNoSuggestion
    Inherits System.Windows.Forms.UserControl

    Dim formID As String = GlobalVar._UcNoSuggestion
    Private objResource As New Resource
    Private objSuggestion As New AcqSuggestionClass
    Private objClass As New AcqClass
    Private objPolicy As New Policy
    Private objItem As New AcqMgnItem
    Private WarningTextTH As String = MessageLanguage.getMessage(Me.GetType, "ไม่ระบุ")
    Private WarningTextENG As String = MessageLanguage.getMessage(Me.GetType, "ไม่ระบุ")
    Private WarningResponse As Boolean = True
    Private editmode As Boolean = False
    Private SGDT As DataTable = New DataTable
    Private BudgetID As String = ""
    Private UserID As String = ""
    Private strSQL As String = "" 'กำหนดตัวแปร
    Private SGMode As String = "New"
    Private cPage As Integer = 1
    Private List As ArrayList = New ArrayList
    Private SGIDList As String = ""
    Private SGID As String = ""
    Private result As Integer = 0
    Private SGIDFlag As Integer = 0
    Private ModeSearch As Boolean = False
    Private objBook As New UserControl
    Private objComputer As New UserControl
    Private objMap As New UserControl
    Private NODT As New DataTable

    Public Sub New()

        ' This call is required by the designer.
        InitializeComponent()
        ' These resets repeat the ones at the top of Refresh, which is called right below.
        cmbListNum.SelectedIndex = 0
        cmbSearchType.SelectedIndex = 0
        SplitContainer1.Panel2Collapsed = True
        Me.Refresh()
    End Sub
    ''' <summary>
    ''' Overrides Control.Refresh, so any call to Refresh reloads every filter list from the
    ''' database, resets the page size and search type, and requeries the first page.
    ''' </summary>
    Public Overrides Sub Refresh()
        cmbListNum.SelectedIndex = 0
        cmbSearchType.SelectedIndex = 0
        SplitContainer1.Panel2Collapsed = True

        Call Load_location()
        Call Load_MaterialType()
        Call Load_SearchPriority()
        Call Load_BudgetSearch()
        Call Load_PatronSearch()
        Call Load_CycleSearch()
        Try
            ' On the first call objBook is still the plain UserControl from its declaration, so
            ' that placeholder is what gets disposed here.
            If objBook IsNot Nothing Then

                ' The panel is cleared before the old view is disposed, so it never holds a
                ' disposed control.
                pnlDetail.Controls.Clear()
                objBook.Dispose()

            End If
            objBook = New UcBook("view")
            ' The panel takes the size of the new book view before the view is docked to fill it.
            pnlDetail.Size = objBook.Size
            pnlDetail.Controls.Add(objBook)
            objBook.Dock = DockStyle.Fill
        Catch ex As Exception

        End Try

        ' "9999" is the same key given to the extra patron row below, so these arguments match
        ' that selection. Results are limited to the signed-in officer's location.
        Call Query_Suggestion(0, "", 0, "", objClass.GetOfficerLocation(Member.Users.UserID), "9999", "9999", "9999", "", "", "9999")
        Call Load_Suggestion(0)

    End Sub
    Private Sub Load_PatronSearch()
        Dim db As New Database.DbExecute

        Try
            Dim dt As New DataTable

            ' Under the "en" culture each name part prefers English and falls back to Thai.
            ' Otherwise Thai comes first. The fallback is per part, so one name can mix both
            ' languages.
            If LocalSettings.Default.SysCulture.ToString() = "en" Then
                strSQL = "select distinct a.SUGGESTUSERID ,nvl(p.fnameeng,p.FNAMETHAI) || ' ' || nvl(p.lnameeng,p.LNAMETHAI) as USERSUGGEST "
                strSQL += " from lib_acqsuggestion a,lib_ptmember p,lib_ptuser u"
                strSQL += " where a.SUGGESTUSERID = u.userid and u.memberid=p.memberid"
                ' Only patrons with at least one suggestion at sgstatus 0 appear. DISTINCT gives
                ' one row per user id and name pair.
                strSQL += " And a.sgstatus=0"
                ' The sort applies only to the query rows. The extra row is appended afterwards,
                ' so it is listed last.
                strSQL += " order by USERSUGGEST"
            Else
                strSQL = "select distinct a.SUGGESTUSERID ,nvl(p.FNAMETHAI,p.fnameeng) || ' ' || nvl(p.LNAMETHAI,p.lnameeng) as USERSUGGEST "
                strSQL += " from lib_acqsuggestion a,lib_ptmember p,lib_ptuser u"
                strSQL += " where a.SUGGESTUSERID = u.userid and u.memberid=p.memberid"
                strSQL += " And a.sgstatus=0"
                strSQL += " order by USERSUGGEST"
            End If

            dt = db.GetRows(strSQL)


            Dim nr As DataRow

            If dt Is Nothing OrElse dt.Rows.Count() = 0 Then

                nr = dt.NewRow()
                ' "9999" must stay in step with the SelectedValue below and the arguments passed
                ' to Query_Suggestion in Refresh.
                nr("SUGGESTUSERID") = "9999"
                nr("USERSUGGEST") = MessageLanguage.getMessage(Me.GetType, "[ทั้งหมด]")

                dt.Rows.Add(nr)

                cmbPatron.DataSource = dt
                cmbPatron.DisplayMember = dt.Columns("USERSUGGEST").ToString
                cmbPatron.ValueMember = dt.Columns("SUGGESTUSERID").ToString
                ' SelectedValue is set only after ValueMember, because a ListControl refuses
                ' SelectedValue while ValueMember is empty.
                cmbPatron.SelectedValue = "9999"
            Else
                nr = dt.NewRow()
                nr("SUGGESTUSERID") = "9999"
                nr("USERSUGGEST") = MessageLanguage.getMessage(Me.GetType, "[ทั้งหมด]")

                dt.Rows.Add(nr)

                cmbPatron.DataSource = dt
                cmbPatron.DisplayMember = dt.Columns("USERSUGGEST").ToString
                cmbPatron.ValueMember = dt.Columns("SUGGESTUSERID").ToString
                cmbPatron.SelectedValue = "9999"
            End If
        Catch ex As Exception
            ' The error code has the form "06.<formID>.1.1", followed by the exception text on a
            ' new line.
            MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "06", formID, 1, 1) + vbNewLine + ex.Message, "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        End Try
    End Sub

End Class
