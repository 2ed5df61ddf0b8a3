' Shows the pick-and-choose e-book entries of one e-book record, limited to a given set of pick
' IDs, and lets the user confirm the request to the vendor. The constructor stores both IDs and at
' once calls Load_Detail, which queries the joined tables and fills the header boxes and the grid.
' OK builds a document from the same IDs through AcqDocumentClass and opens it in FrmShowDocument,
' while Cancel closes the dialog with Retry.
Imports BelsaVik
Imports BelsaVik.LanguageSelect
Imports BelsaVik.Database

Public Class DlgCreatePickandChoose
    Dim formId As Integer = GlobalVar._DlgCreatePickandChoose
    Dim strSQL As String = ""
    Dim _EDBID As String = ""
    Dim _PCHID As String = ""
    ''' <summary>
    ''' Both arguments are pasted into the SQL text as they are, so pchidlist must already be a
    ''' comma-separated list that is valid inside IN( ).
    ''' </summary>
    Public Sub New(ByVal edbid As String, ByVal pchidlist As String)

        ' This call is required by the designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        _EDBID = edbid
        _PCHID = pchidlist
        Load_Detail()
    End Sub
    Private Sub Load_Detail()
        Dim dt As New DataTable
        Dim _DBExecute As New DbExecute
        Try
            ' The two queries differ only in name order: English culture prefers the English
            ' vendor and member names and falls back to Thai through NVL, and any other culture
            ' does the reverse.
            If LocalSettings.Default.SysCulture.ToString() = "en" Then
                strSQL = "SELECT ROWNUM,P.*,P.PCHTITLE || ' / ' || P.PCHAUTHOR as ETITLE ,E.EDBTITLE,NVL(V.VDNAMEENG,V.VDNAMETH) AS VDNAME,nvl(pt.fnameeng,PT.FNAMETHAI) || ' ' || nvl(pt.lnameeng,PT.LNAMETHAI) as USERNAME"
                strSQL += " FROM LIB_ACQEDBPICKCHOOSE P,LIB_ACQEDB E,LIB_ACQVENDOR V,LIB_PTMEMBER PT,lib_ptuser u"
                strSQL += " WHERE P.EDBID = E.EDBID"
                strSQL += " AND E.EDBVDID=V.VDID"
                ' The lib_ptuser join adds no columns; it only drops pick rows whose member has no
                ' user row.
                strSQL += " AND P.USERID=PT.MEMBERID and u.memberid=pt.memberid"
                strSQL += " AND E.EDBID=" & _EDBID
                strSQL += " AND P.PCHID IN(" & _PCHID & ")"
            Else
                strSQL = "SELECT ROWNUM,P.*,P.PCHTITLE || ' / ' || P.PCHAUTHOR as ETITLE ,E.EDBTITLE,NVL(V.VDNAMETH,V.VDNAMEENG) AS VDNAME,nvl(PT.FNAMETHAI,pt.fnameeng) || ' ' || nvl(PT.LNAMETHAI,pt.lnameeng) as USERNAME"
                strSQL += " FROM LIB_ACQEDBPICKCHOOSE P,LIB_ACQEDB E,LIB_ACQVENDOR V,LIB_PTMEMBER PT,lib_ptuser u"
                strSQL += " WHERE P.EDBID = E.EDBID"
                strSQL += " AND E.EDBVDID=V.VDID"
                strSQL += " AND P.USERID=PT.MEMBERID and u.memberid=pt.memberid"
                strSQL += " AND E.EDBID=" & _EDBID
                strSQL += " AND P.PCHID IN(" & _PCHID & ")"
            End If

            dt = _DBExecute.GetRows(strSQL)
            ' On no rows the grid is cleared, but the name and vendor boxes keep what they had.
            If dt Is Nothing OrElse dt.Rows.Count = 0 Then
                dgvEBook.Rows.Clear()
                Exit Sub
            End If
            dgvEBook.Rows.Clear()
            ' Every row shares one EDBID, so the header boxes end up with the last row's values.
            For Each dr As DataRow In dt.Rows
                txtName.Text = dr("EDBTITLE").ToString()
                txtVendor.Text = dr("VDNAME").ToString()
                dgvEBook.Rows.Add(dr("ROWNUM").ToString(), dr("ETITLE").ToString(), dr("PCHISBN").ToString(), dr("USERNAME").ToString(), dr("PCHID").ToString())
            Next
        Catch ex As Exception
            MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "06", formId, 1, 1) & vbNewLine & ex.Message, "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
        End Try
    End Sub

    Private Sub btnCancel_Click(sender As Object, e As EventArgs) Handles btnCancel.Click
        ' Cancel returns Retry rather than Cancel to the code that opened the dialog.
        Me.DialogResult = Windows.Forms.DialogResult.Retry
        Me.Close()
    End Sub

    Private Sub btnOK_Click(sender As Object, e As EventArgs) Handles btnOK.Click
        If MessageBox.Show("ยืนยันการขอ Pick and Choose รายการ E-Book ไปยังตัวแทนจำหน่ายหรือไม่", "", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.Yes Then
            Dim objAcqDocument As New AcqDocumentClass()
            Dim dt As New DataTable()
            If LocalSettings.Default.SysCulture.ToString() = "en" Then
                ' Only the template name depends on the culture; the remaining arguments are the
                ' same in both calls.
                dt = objAcqDocument.GetDocument("edbpickchoose", "edbpickchoose-EN", True, _EDBID, _PCHID, 0, "", acqSort.Defaultvalue)
            Else
                dt = objAcqDocument.GetDocument("edbpickchoose", "edbpickchoose-TH", True, _EDBID, _PCHID, 0, "", acqSort.Defaultvalue)
            End If
            ' The dialog stays open when the document has no rows or is not closed with OK.
            If dt.Rows.Count > 0 Then
                Dim dlg As New FrmShowDocument(dt, FrmShowDocument.Doc.edbpickchoose)
                If dlg.ShowDialog() = Windows.Forms.DialogResult.OK Then
                    Me.Close()
                End If
            End If
        End If
    End Sub
End Class
