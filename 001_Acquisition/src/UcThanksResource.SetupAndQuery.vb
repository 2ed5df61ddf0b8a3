' Builds a user control that lists resource records for preparing thank-you letters, filtered by
' status, type, location and donor. The constructor collapses the second split panel, sets the
' list-size and search-type combos to their first entries, then calls Refresh. Refresh fills the
' material-type, location and donor combos, swaps in a fresh UcCMPBook detail panel, runs
' Query_CMP into the shared CMPDT table, and then loads the item list. The location and donor
' lists each get an extra "9999" entry, the same value Query_CMP uses as its default for those
' filters.
Imports System.Data.OleDb
Imports System.Math
Imports BelsaVik
Imports BelsaVik.Member
Imports BelsaVik.Database
Imports Font_ENG2THAI.ENG2THAI
Imports System.Linq

Partial Public Class UcThanksResource
    Inherits System.Windows.Forms.UserControl

#Region " Variable "
    ''' <summary>
    ''' Used as the second segment of the error codes shown in the message boxes, as in
    ''' "06.&lt;formID&gt;.3.1" for a Query_CMP failure.
    ''' </summary>
    Private formID As String = GlobalVar._UcThanksResource
    Dim objCompliment As New Compliment
    Dim objVendor As New Vendor
    Dim objSuggestion As New AcqSuggestionClass
    Dim objResource As New Resource
    Dim objPolicy As New Policy
    Dim objItem As New AcqMgnItem
    Dim objClass As New AcqClass
    Dim List As New ArrayList
    Private SGIDList As String = ""
    Dim strSQL As String = ""
    Dim SelectDoner As String = ""


    Dim ACQITEMID As String = ""
    ''' <summary>
    ''' Holds the most recent Query_CMP result, with an extra "repeat" column appended after each
    ''' query.
    ''' </summary>
    Dim CMPDT As New DataTable
    Dim ACQBIBID As String = ""
    Private memberid As String = ""


    Dim curQTY As Integer = 0
    Dim currentKey As String = ""

    Dim ModeSearch As Boolean = False

    ''' <summary>
    ''' status and SGTYPE are the default filters Refresh passes to Query_CMP as its status and type
    ''' arguments.
    ''' </summary>
    Dim status As Integer = 1
    Dim SGTYPE As Integer = 2
    Dim CMPLIST As New ArrayList
    Dim strCMPLIST As String = ""

    Dim editmode As Boolean = False

#End Region

    Public Sub New()

        ' This call is required by the designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        SplitContainer1.Panel2Collapsed = True

        cmbListNum.SelectedIndex = 0
        cmbSearchType.SelectedIndex = 0

        ' Calling Refresh here means the combos are filled and the first query runs as soon as the
        ' control is constructed.
        Refresh()
    End Sub

    Public Overrides Sub Refresh()

        Load_MaterialType()
        Load_location()
        Load_Doner()


        Try
            ' The previous detail control is removed and disposed before a new one is made, so
            ' repeated refreshes do not stack detail controls in pnlDetail.
            If objBook IsNot Nothing Then
                pnlDetail.Controls.Clear()
                objBook.Dispose()

            End If

            objBook = New UcCMPBook("new")

            ' The panel takes the new control's size before docking, and Fill then keeps the
            ' control matched to the panel.
            pnlDetail.Size = objBook.Size
            pnlDetail.Controls.Add(objBook)
            objBook.Dock = DockStyle.Fill

        Catch ex As Exception

        End Try

        ' Only the officer's location is passed, so vendor, search type and keyword keep their
        ' defaults of "9999", 999 and "".
        Query_CMP(status, SGTYPE, "", objClass.GetOfficerLocation(BelsaVik.Member.Users.UserID))
        Load_ComplimentItem(0)

    End Sub


#Region "Load_Data"
    Private Sub Load_location()
        Try
            Dim dbExec As New BelsaVik.Database.DbExecute
            Dim dt As New DataTable

            strSQL = objPolicy.Location()
            dt = dbExec.GetRows(strSQL)

            ' When no locations come back, the combo is left unbound and no "9999" entry is added.
            If dt Is Nothing OrElse dt.Rows.Count = 0 Then
            Else

                ' The "9999" entry is appended after the queried rows, so it appears last in the
                ' list.
                Dim dr As DataRow = dt.NewRow()
                dr("LOCATIONID") = "9999"
                dr("LOCATIONNAME") = MessageLanguage.getMessage(Me.GetType, "[ทั้งหมด]")
                dt.Rows.Add(dr)

                cmblocation.DataSource = dt
                cmblocation.DisplayMember = dt.Columns("LOCATIONNAME").ToString
                cmblocation.ValueMember = dt.Columns("LOCATIONID").ToString
                ' Preselects the signed-in officer's location rather than the "9999" entry.
                SelectValue(cmblocation, objClass.GetOfficerLocation(Users.UserID))
            End If

        Catch ex As Exception
            MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "06", formID, 1, 1) + ControlChars.NewLine + ex.Message, "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        End Try
    End Sub

    Private Sub Load_Doner()

        Try
            Dim objDBExecute As New DbExecute
            Dim dt As New DataTable
            Dim dr As DataRow

            strSQL = objVendor.QueryDoner("")
            dt = objDBExecute.GetRows(strSQL)
            ' A Nothing result is replaced by an empty two-column table, so the "9999" row can
            ' still be added.
            If dt Is Nothing Then
                dt = New DataTable
                dt.Columns.Add("VDID", GetType(String))
                dt.Columns.Add("VDNAME", GetType(String))
            End If

            ' Both branches add the "9999" row and select it, so the donor combo always has at
            ' least that one entry.
            If dt Is Nothing OrElse dt.Rows.Count = 0 Then
                dr = dt.NewRow()
                dr("VDID") = "9999"
                dr("VDNAME") = MessageLanguage.getMessage(Me.GetType, "[ทั้งหมด]")
                dt.Rows.Add(dr)

                cmbSearchVendor.DataSource = dt
                cmbSearchVendor.DisplayMember = dt.Columns("VDNAME").ToString
                cmbSearchVendor.ValueMember = dt.Columns("VDID").ToString
                SelectValue(cmbSearchVendor, "9999")
            Else
                dr = dt.NewRow()
                dr("VDID") = "9999"
                dr("VDNAME") = MessageLanguage.getMessage(Me.GetType, "[ทั้งหมด]")
                dt.Rows.Add(dr)
                cmbSearchVendor.DataSource = dt
                cmbSearchVendor.DisplayMember = dt.Columns("VDNAME").ToString
                cmbSearchVendor.ValueMember = dt.Columns("VDID").ToString
                SelectValue(cmbSearchVendor, "9999")

            End If


        Catch ex As Exception
            MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "06", formID, 2, 1) + ControlChars.NewLine + ex.Message, "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        End Try

    End Sub

    Private Sub Query_CMP(ByVal status As Integer, ByVal cmptype As Integer, ByVal sgid As String, Optional ByVal locationid As String = "9999", Optional ByVal vdid As String = "9999", Optional ByVal searchtype As Integer = 999, Optional ByVal keyword As String = "")
        Try
            CMPDT = objCompliment.QueryCompliment(status, cmptype, sgid, locationid, vdid, searchtype, keyword)

            ' The count is taken before the "repeat" column is added. Adding a column leaves the
            ' row count unchanged.
            rowCount = If(CMPDT Is Nothing, 0, CMPDT.Rows.Count)
            If CMPDT IsNot Nothing Then CMPDT.Columns.Add("repeat", GetType(String))

            '--set count data--
            If CMPDT Is Nothing OrElse CMPDT.Rows.Count = 0 Then
                rowCount = 0
                grbDgv.Text = MessageLanguage.getMessage(Me.GetType, "รายการทรัพยากรสำหรับจัดทำหนังสือขอบคุณ ({0})", rowCount)
                ' The edit-detail button is enabled only when the query returned at least one row.
                tsbEditDetail.Enabled = False
            Else

                grbDgv.Text = MessageLanguage.getMessage(Me.GetType, "รายการทรัพยากรสำหรับจัดทำหนังสือขอบคุณ ({0})", rowCount)
                tsbEditDetail.Enabled = True

            End If

        Catch ex As Exception
            MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "06", formID, 3, 1) + ControlChars.NewLine + ex.Message, "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        End Try

    End Sub
#End Region

End Class
