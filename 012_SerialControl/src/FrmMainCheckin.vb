' Builds a check-in window for one bibliographic record and, optionally, one serial holding.
' getForm stores the two ids, fills the header grid, then fills the tab pages: a holding editor in
' T1, a check-in card in T2, a check-in list in T3 and an item list in T4. Which pages get content
' depends on whether the holding id is real and whether check-ins already exist. Selecting the
' second tab rebuilds the card from the latest check-in. Closing releases the holding through Fc
' and asks open sibling windows to reload their lists.
Imports System.Windows.Forms
Imports BelsaVik
Imports BelsaVik.SerialMode

Imports BelsaVik.Database

Imports SerialControl.SRLFunction
Public Class FrmMainCheckin

	Implements BelsaVik.ItfMainCheckin
	Private Const formID As Integer = 12
	Private _bibid, _holdingid As String
	Private issn As String
	Private strSQL As String
	Private mode As SerialMode
	Private Fc As New SRLFunction
	Public Sub New()


		' This call is required by the Windows Form Designer.
		InitializeComponent()

		' Add any initialization after the InitializeComponent() call.

	End Sub

	''' <summary>
	''' loadHeader must run before loadTab because it sets the issn field that loadTab hands to
	''' MCheckin. The form itself is returned so the caller can show it.
	''' </summary>
	Public Function getForm(ByVal bibID As String, ByVal holdingID As String, ByVal mode As SerialMode) As System.Windows.Forms.Form Implements BelsaVik.ItfMainCheckin.getForm
		_bibid = bibID
		_holdingid = holdingID
		loadHeader(_bibid, mode)
		loadTab(_bibid, _holdingid, mode)
		Return Me
	End Function

	''' <summary>
	''' Doubles each single quote so a value can sit inside a single-quoted SQL literal, e.g. O'Hara
	''' becomes O''Hara.
	''' </summary>
	Private Function SqlQuote(ByVal value As String) As String
		Return Replace(value, "'", "''")
	End Function

	Private Sub loadHeader(ByVal bibID As String, ByVal mode As SerialMode)
		Dim db As New DbExecute
		Dim dt As DataTable
		Dim msg As String
		Dim dr As DataRow
		' For a new holding, the placeholder id "h########" or an empty holding id, only bib data
		' is read; otherwise the holding and its location are joined in.
		If mode = New_Create OrElse _holdingid = "h########" OrElse _holdingid = "" Then

			strSQL = "select a.bibid,a.title, a.bibstatusid, b.isbnissn from "
			' The left outer join keeps the bib row even when it has no ISBN/ISSN, giving an empty
			' isbnissn that is shown as "-".
			strSQL &= "(lib_bibinfo a left outer join lib_bibisbn b on a.bibid=b.bibid) "
			strSQL &= "where a.bibid='" & SqlQuote(bibID) & "'"

			dt = New DataTable
			dt = db.GetRows(strSQL)
			If dt Is Nothing Then
				msg = db.GetError
				If msg <> "" Then
					MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "05", formID, 1, "1") + vbCrLf + msg, "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
					Exit Sub
				End If
			End If
			dgvHeader.Rows.Clear()
			' Only the first row is shown, so a bib with several ISBN/ISSN rows displays whichever
			' the database returns first.
			dr = dt.Rows(0)

			dgvHeader.Rows.Add("Bib ID", dr.Item("bibid").ToString)
			'issn
			If dr.Item("isbnissn").ToString = "" Then
				' The stored value, including "-", is the one later passed to MCheckin.
				issn = "-"
			Else
				issn = dr.Item("isbnissn").ToString
			End If
			dgvHeader.Rows.Add("ISSN", issn)

			' _thai is true when SysCulture is "en" in any case, which selects the English labels;
			' every other culture gets the Thai labels.
			Dim _thai As Boolean = BelsaVik.LocalSettings.Default.SysCulture.ToLower = "en"
			If _thai Then
				dgvHeader.Rows.Add("Title", dr.Item("title").ToString)
			Else
				dgvHeader.Rows.Add("ชื่อเรื่อง", dr.Item("title").ToString)
			End If

			dr = Nothing
		Else
			' The holding is tied to its location through the where clause, and both Thai and
			' English location names are fetched so the label language can be picked below.
			strSQL = "select a.holdingid,b.locationnamethai,b.locationnameeng,c.title,a.bibid,f.isbnissn "
			strSQL &= "FROM lib_srlmarcholding a,lib_location b, "
			strSQL &= "(lib_bibinfo c left outer join lib_bibisbn f on c.bibid=f.BIBID) "
			strSQL &= "where c.bibid='" & SqlQuote(bibID) & "' "
			strSQL &= "and holdingid = '" & SqlQuote(_holdingid) & "'"
			strSQL &= "and a.locationid=b.locationid"


			dt = New DataTable
			dt = db.GetRows(strSQL)
			If dt Is Nothing Then
				msg = db.GetError
				If msg <> "" Then
					MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "05", formID, 1, "1") + vbCrLf + msg, "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
					Exit Sub
				End If
			End If
			dgvHeader.Rows.Clear()
			dr = dt.Rows(0)

			dgvHeader.Rows.Add("Bib ID", dr.Item("bibid").ToString)
			'issn
			If dr.Item("isbnissn").ToString = "" Then
				issn = "-"
			Else
				issn = dr.Item("isbnissn").ToString
			End If
			dgvHeader.Rows.Add("ISSN", issn)

			Dim _thai As Boolean = BelsaVik.LocalSettings.Default.SysCulture.ToLower = "en"
			If _thai Then
				dgvHeader.Rows.Add("Title", dr.Item("title").ToString)
				dgvHeader.Rows.Add("Holdings-Location", dr.Item("locationnameeng").ToString)
			Else
				dgvHeader.Rows.Add("ชื่อเรื่อง", dr.Item("title").ToString)
				dgvHeader.Rows.Add("Holdings ของสาขา", dr.Item("locationnamethai").ToString)
			End If

			dr = Nothing
		End If
	End Sub
	Private Sub loadTab(ByVal bibID As String, ByVal holdingID As String, ByVal m As SerialMode)
		Dim dt As DataTable
		Dim dr As DataRow
		Dim msg As String
		Dim count As Integer = 0

		' And and Or do not short-circuit; the test reads as (bib given and placeholder holding)
		' or empty holding, so an empty holding id lands here even with no bib id.
		If (bibID <> "" And holdingID = "h########") Or holdingID = "" Then
			holdingID = "h########"
			'Tab 1: Fill in journal information.
			T1.Controls.Clear()
			Dim uscBib As New UscMARCHoldEditor

			' The placeholder is passed on, and the editor opens in create mode so a new holding
			' can be entered.
			uscBib.getForm(bibID, holdingID, New_Create)
			uscBib.Dock = DockStyle.Fill
			T1.Controls.Add(uscBib)


		ElseIf bibID <> "" And holdingID <> "h########" Then
			Dim uscBibHold As New UscMARCHoldEditor
			uscBibHold.getForm(bibID, holdingID, Edit)
			uscBibHold.Dock = DockStyle.Fill
			T1.Controls.Add(uscBibHold)

			'Check number of checkin record.
			Dim db As DbExecute = New DbExecute


			' _holdingid equals the holdingID argument here because getForm set both from the same
			' value.
			strSQL = "select count(checkinid) from lib_srlcheckin where holdingid ='" & SqlQuote(_holdingid) & "'"
			count = db.ExecuteScalar(strSQL)
			msg = db.GetError

			If msg <> "" Then
				MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "05", formID, 2, "1") + vbCrLf + msg, "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
				Exit Sub
			End If

			'Load default subfield $a ,$b

			Dim subID As String
			Dim lineNum As String
			' With no check-ins yet, the first 853 tag line of this holding seeds a new check-in
			' card, and T3 and T4 stay empty.
			If count = 0 Then
				strSQL = "select subfield,linenumber from lib_srltaglist where tagid ='853' and holdingid='" & SqlQuote(holdingID) & "'"
				dt = New DataTable
				dt = db.GetRows(strSQL)
				If dt Is Nothing Then
					msg = db.GetError
					If msg <> "" Then
						MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "05", formID, 2, "2") + vbCrLf + msg, "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
						Exit Sub
					End If
				End If
				If dt.Rows.Count > 0 Then
					dr = dt.Rows(0)
					subID = dr.Item("subfield").ToString
					lineNum = dr.Item("linenumber").ToString
					dr = Nothing
					T2.Controls.Clear()
					Dim CardCheckin As New CheckInCard(bibID, holdingID, lineNum, New_Create)
					CardCheckin.Dock = DockStyle.Fill
					T2.Controls.Add(CardCheckin)
				End If
				T3.Controls.Clear()
				T4.Controls.Clear()

			Else

				'Checkin Combobox
				strSQL = "select linenumber, subfield from lib_srltaglist "
				' Otherwise the card follows the tag line recorded on the highest checkinid among
				' this holding's check-ins with issuetype 26 or 52.
				strSQL &= "where linenumber=(select tagline from lib_srlcheckin where checkinid="
				strSQL &= "(select max(checkinid) from lib_srlcheckin where holdingid='" & SqlQuote(holdingID) & "' and issuetype in (26,52))) "
				strSQL &= "and holdingid='" & SqlQuote(holdingID) & "'"
				dt = New DataTable
				dt = db.GetRows(strSQL)
				If dt Is Nothing Then
					msg = db.GetError
					If msg <> "" Then
						MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "05", formID, 2, "2") + vbCrLf + msg, "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
						Exit Sub
					End If
				End If
				If dt.Rows.Count > 0 Then
					dr = dt.Rows(0)
					subID = dr.Item("subfield").ToString
					lineNum = dr.Item("linenumber").ToString
					dr = Nothing
					T2.Controls.Clear()
					Dim CardCheckin As New CheckInCard(bibID, holdingID, lineNum, Edit)
					CardCheckin.Dock = DockStyle.Fill
					T2.Controls.Add(CardCheckin)
				End If
				T3.Controls.Clear()

				' issn comes from loadHeader, so it is "-" when the bib has no ISBN/ISSN.
				Dim MCheck As New MCheckin(holdingID, issn, False)
				MCheck.Dock = DockStyle.Fill
				T3.Controls.Add(MCheck)

				'Item ของ holding นี้
				T4.Controls.Clear()

				' Items are listed by bib id only, not by holding.
				Dim itm As New ItemList(bibID)
				itm.Dock = DockStyle.Fill
				T4.Controls.Add(itm)
			End If
		End If
	End Sub

	''' <summary>
	''' The holding handle is released before the sibling lists reload, so they see it as no longer
	''' in use.
	''' </summary>
	Private Sub FrmMainCheckin_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
		'Delete handle each tab.
		Fc.deleteBibHandle(_holdingid)

		'Reload bibholding list in mainhold.
		For Each frm As Form In Me.ParentForm.MdiChildren
			' Sibling windows are matched by their Name property and cast to their form type; any
			' with the name gets its list reloaded in New_Create mode.
			If frm.Name = "FrmMainHoldingSearch" Then
				DirectCast(frm, FrmMainHoldingSearch).loadMainhold(New_Create)
			End If
		Next

		For Each frm As Form In Me.ParentForm.MdiChildren
			If frm.Name = "FrmMainBindlistNew" Then
				DirectCast(frm, FrmMainBindlistNew).LoadSentBind(New_Create)
			End If
		Next

		For Each frm As Form In Me.ParentForm.MdiChildren
			If frm.Name = "FrmMainClaim" Then
				DirectCast(frm, FrmMainClaim).loadSearch(New_Create)
			End If
		Next
	End Sub

	''' <summary>
	''' Only the second tab does work: each time it is selected, T2 is rebuilt in Edit mode from the
	''' latest check-in's tag line.
	''' </summary>
	Private Sub TabControl1_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TabControl1.SelectedIndexChanged
		Dim count As Integer = 0
		Dim dt As DataTable
		Dim dr As DataRow
		Dim msg As String
		Dim _subID, _lineNum As String
		Dim db As DbExecute = New DbExecute
		' Both ids must be non-empty; the placeholder holding id still passes this test.
		If _bibid <> "" And _holdingid <> "" Then

			Select Case TabControl1.SelectedIndex
				Case 0
				Case 1
					'Check number of checkin record.


					strSQL = "select count(checkinid) from lib_srlcheckin where holdingid='" & SqlQuote(_holdingid) & "'"

					count = db.ExecuteScalar(strSQL)
					' When no check-ins exist, the card placed by loadTab is left as it is.
					If count <> 0 Then
						'Checkin Combobox
						strSQL = "select linenumber, subfield from lib_srltaglist "
						strSQL &= "where linenumber=(select tagline from lib_srlcheckin where checkinid="
						strSQL &= "(select max(checkinid) from lib_srlcheckin where holdingid='" & SqlQuote(_holdingid) & "' and issuetype in (26,52))) "
						strSQL &= "and holdingid='" & SqlQuote(_holdingid) & "'"
						dt = New DataTable
						dt = db.GetRows(strSQL)
						If dt Is Nothing Then
							msg = db.GetError
							If msg <> "" Then
								MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "05", formID, 3, "2") + vbCrLf + msg, "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
								Exit Sub
							End If
						End If
						If dt.Rows.Count > 0 Then
							dr = dt.Rows(0)
							_subID = dr.Item("subfield").ToString
							_lineNum = dr.Item("linenumber").ToString
							dr = Nothing
							T2.Controls.Clear()
							Dim CardCheckin As New CheckInCard(_bibid, _holdingid, _lineNum, Edit)
							CardCheckin.Dock = DockStyle.Fill
							T2.Controls.Add(CardCheckin)
						End If
					End If
				Case 2
				Case 3
			End Select
		Else
		End If

	End Sub
End Class
