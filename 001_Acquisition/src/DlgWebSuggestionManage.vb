' Shows the details of one acquisition suggestion, identified by the ID passed to the constructor,
' in a dialog. On Load, LoadPolicy first binds the language, location and priority combo boxes
' from lookup tables. GetDetailRecordView then fills the text boxes and passes the stored codes to
' SelectValue for those combos. Both steps query through the single acqRecord instance. Cancel
' closes the dialog.
Imports BelsaVik
Imports BelsaVik.LibItem
Imports CommonLib

Public Class DlgWebSuggestionManage

    Private Property SGID As String
    Private Property dtLanguage As DataTable
    Private Property dtLocation As DataTable
    Private Property dtPiority As DataTable
    Dim acqRecord As New ACQ_RECORD()

    ''' <summary>
    ''' Stores the ID in the backing field _SGID so that GetDetailRecordView can look up the record
    ''' when the form loads.
    ''' </summary>
    Public Sub New(SGID As String)
        ' This call is required by the designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        _SGID = SGID
    End Sub

    Private Sub DlgWebSuggestionManage_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' Runs before GetDetailRecordView so the combo lists are already bound when stored codes
        ' are selected in them.
        LoadPolicy()
        GetDetailRecordView()
    End Sub

    ''' <summary>
    ''' Returns False if any lookup query or binding throws. Any combo bound before the exception
    ''' stays bound. DisplayMember and ValueMember are set before DataSource so each list binds with
    ''' the right columns.
    ''' </summary>
    Private Function LoadPolicy() As Boolean
        Dim blnResult As Boolean
        Try
            _dtLanguage = acqRecord.GetLanguage()
            _dtLocation = acqRecord.GetLocation()
            _dtPiority = acqRecord.GetPriority()
            ' A lookup table with zero rows leaves its combo with no data source, rather than
            ' binding an empty list.
            If dtLanguage.Rows.Count <> 0 Then
                cbbLanguage.DisplayMember = "LANGNAME"
                cbbLanguage.ValueMember = "LANGCODE"
                cbbLanguage.DataSource = dtLanguage
            End If
            If dtLocation.Rows.Count <> 0 Then
                cbbLocation.DisplayMember = "locationname"
                cbbLocation.ValueMember = "locationid"
                cbbLocation.DataSource = dtLocation
            End If
            If dtPiority.Rows.Count <> 0 Then
                cbbPrio.DisplayMember = "PRIORITY"
                cbbPrio.ValueMember = "PRIOID"
                cbbPrio.DataSource = dtPiority
            End If
            blnResult = True
        Catch ex As Exception
            blnResult = False
        End Try
        Return blnResult
    End Function

    Private Sub GetDetailRecordView()
        Try
            Dim dt As DataTable = acqRecord.GetCurrentRecordSuggestion(SGID)
            ' Rows(0) throws when no suggestion matches SGID. The outer Catch reports it, and every
            ' field stays empty.
            Dim dr = dt.Rows(0)
            Dim txt As String = dr("SUGGESTUSERID").ToString
            ' The suggester's contact details come from a second lookup. If it returns no rows,
            ' the name, phone and e-mail boxes stay blank.
            Dim dtUser As DataTable = acqRecord.GetInfo(txt)
            If dtUser.Rows.Count > 0 Then
                ' Prefix and first name are joined with no space, and the last name follows after
                ' two spaces.
                tbxSugPer.Text = String.Format("{0}{1}  {2}", dtUser.Rows(0)("prefix"), dtUser.Rows(0)("fname"), dtUser.Rows(0)("lname"))
                tbxtel.Text = dtUser.Rows(0)("tel").ToString
                tbxemail.Text = dtUser.Rows(0)("email").ToString
            End If
            tbxname.Text = dr("SGTITLE").ToString
            tbxauthor.Text = dr("SGAUTHOR").ToString
            tbxisn.Text = dr("SGISBN").ToString
            ' An empty language code is passed on as "-1".
            If dr("LANGCODE").ToString() <> "" Then
                SelectValue(cbbLanguage, dr("LANGCODE").ToString)
            Else
                SelectValue(cbbLanguage, "-1")
            End If
            tbxpublisher.Text = dr("VDNAMETH").ToString
            tbxyear.Text = dr("SGYEAR").ToString
            tbxedition.Text = dr("SGEDITION").ToString
            Dim tn As Decimal
            Try
                ' A blank or non-numeric UNIT makes CDec throw, which clears the box. A value of
                ' 1234 shows as "1,234".
                tbxunit.Text = Format(CDec(dr("UNIT").ToString), "#,##0")
            Catch ex As Exception
                tbxunit.Text = ""
            End Try

            Try
                ' Location and priority are passed as Integer, unlike the language code. A blank
                ' or non-numeric ID falls back to -1.
                SelectValue(cbbLocation, CInt(dr("LOCATIONID").ToString()))
            Catch ex As Exception
                SelectValue(cbbLocation, -1)
            End Try

            Try
                SelectValue(cbbPrio, CInt(dr("prioid").ToString()))
            Catch ex As Exception
                SelectValue(cbbPrio, -1)
            End Try
            tbxreason.Text = dr("SGREASON").ToString
            ' A blank price shows "0" instead of "0.00". A price of 1500 shows "1,500.00".
            If dr("SGPRICE").ToString() <> "" Then
                tbxprice.Text = Format(CDec(dr("SGPRICE").ToString), "#,##0.00")
            Else
                tbxprice.Text = "0"
            End If

            If dr("SGNETPRICE").ToString() <> "" Then
                tbxnetprice.Text = Format(CDec(dr("SGNETPRICE").ToString), "#,##0.00")
            Else
                tbxnetprice.Text = "0"
            End If

            If dr("SGQUANTITY").ToString() <> "" Then
                tbxquantity.Text = Format(CDec(dr("SGQUANTITY").ToString()), "#,##0")
            Else
                tbxquantity.Text = ""
            End If

            ' A blank quantity is kept as "", so the total is not computed and the label keeps
            ' "Total Price 0 ฿". For example, net price 150.00 and
            ' quantity 2 show "Total Price 300.00 ฿".
            If tbxquantity.Text <> "" Then
                ' Parses the formatted texts again, so a blank net price of "0" gives a total of
                ' 0.00.
                tn = CDec(tbxnetprice.Text) * CDec(tbxquantity.Text)
                lbTotal.Text = String.Format("Total Price {0} ฿", Format(tn, "#,##0.00"))
            End If

            dr = Nothing
        Catch ex As Exception
            ' Fields filled before the error keep their values.
            MessageBox.Show(ex.Message, Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    Private Sub btnCancel_Click(sender As Object, e As EventArgs) Handles btnCancel.Click
        Me.Close()
    End Sub

End Class
