' Views, adds or edits one subfield row of the LIB_AUTHSUBFIELD table for a given tag, with the
' mode fixed by the flag passed to the constructor. On load, view and edit modes read the row
' through SelectSubfield and copy it into the controls with BindSubfield, while insert mode only
' prefills the tag and code. btnOK turns the radio buttons and check boxes into "0"/"1" strings,
' checks the subfield code for duplicates, and then either inserts a row or calls EditSubfield.
' TagID and SubfieldCode keep the key of the original row, so an edit can rename the subfield.
Imports BelsaVik.Database

Public Class AuthFrmManageSubfield

    ''' <summary>
    ''' strSQL and dt are shared scratch fields reused by the query methods, so each call overwrites
    ''' the previous statement and result.
    ''' </summary>
    Dim strSQL As String
    Dim dt As DataTable

    ''' <summary>
    ''' Load and btnOK handle only "view", "insert" and "edit"; any other value leaves the controls
    ''' as designed and makes OK do nothing.
    ''' </summary>
    Dim Flag As String = "insert"
    Dim TagID As String = ""
    Dim ReturnPolicy As Boolean = False
    Dim RepeatableValue As String = "0"
    Dim SubfieldCode As String = ""
    ''' <summary>
    ''' This single DbExecute instance runs every query and update of the form.
    ''' </summary>
    Dim db As New DbExecute
    ''' <summary>
    ''' The mode and key are stored before the form is shown because the Load handler reads them to
    ''' decide what to fetch and which controls to lock.
    ''' </summary>
    Public Sub New(ByVal manage_flag As String, ByVal tag_id As String, ByVal subfield_code As String)

        InitializeComponent()

        Flag = manage_flag
        TagID = tag_id
        Me.SubfieldCode = subfield_code
    End Sub
    ''' <summary>
    ''' Each call sets the captions of the labels, radio buttons, check boxes and buttons from
    ''' getMessage lookups.
    ''' </summary>
    Public Overrides Sub Refresh()
        lblTagID.Text = getMessage("เขตข้อมูล")
        lblSubfield.Text = getMessage("เขตข้อมูลย่อย")
        lblRepeatable.Text = getMessage("การซ้ำ")
        rbRepeat.Text = getMessage("ซ้ำ")
        rbNotRepeat.Text = getMessage("ไม่ซ้ำ")
        lblDescription.Text = getMessage("รายละเอียด")
        btnOK.Text = getMessage("ตกลง")
        btnCancle.Text = getMessage("ยกเลิก")
        cbName.Text = getMessage("ชื่อ")
        cbSubject.Text = getMessage("หัวเรื่อง")
        cbSeries.Text = getMessage("ชื่อชุด")
        cbSubdv.Text = getMessage("หัวเรื่องย่อย")
        lblUsefor.Text = getMessage("ใช้สำหรับ")
    End Sub
    ''' <summary>
    ''' View mode disables every input, edit mode locks only the tag box, and insert mode fills the
    ''' tag and code from the constructor values.
    ''' </summary>
    Private Sub AuthFrmManageSubfield_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim subfield_table As New DataTable
        Select Case Flag
            Case "view"
                subfield_table = SelectSubfield(TagID, SubfieldCode)
                BindSubfield(subfield_table)
                txtTagID.Enabled = False
                txtSubfield.Enabled = False
                txtDescription.Enabled = False
                rbNotRepeat.Enabled = False
                rbRepeat.Enabled = False
                cbName.Enabled = False
                cbSubject.Enabled = False
                cbSeries.Enabled = False
                cbSubdv.Enabled = False
            Case "insert"
                txtTagID.Text = TagID
                txtTagID.Enabled = False
                txtSubfield.Text = SubfieldCode

                ' The range compares text, not numbers, so "185" falls inside while "200" does
                ' not; for tags in the range the subdivision box is forced on and the three usage
                ' boxes are locked, and other tags cannot tick subdivision.
                Select Case txtTagID.Text
                    Case "180" To "199"
                        cbSubdv.Checked = True
                        cbSubdv.Enabled = False
                        cbName.Enabled = False
                        cbSubject.Enabled = False
                        cbSeries.Enabled = False
                    Case Else
                        cbSubdv.Enabled = False
                End Select

            Case "edit"
                subfield_table = SelectSubfield(TagID, SubfieldCode)
                BindSubfield(subfield_table)
                txtTagID.Enabled = False
        End Select
    End Sub
    ''' <summary>
    ''' Reads only the first row, so the table must hold at least one row; an empty result raises an
    ''' error here.
    ''' </summary>
    Sub BindSubfield(ByVal subfield_table As DataTable)

        txtTagID.Text = subfield_table.Rows(0)("TAGID").ToString()
        txtSubfield.Text = subfield_table.Rows(0)("SUBFIELD").ToString()

        'กำหนดให้ใช้ Subdivision Flag เอง
        Select Case txtTagID.Text
            Case "180" To "199"
                cbSubdv.Checked = True
                cbSubdv.Enabled = False
            Case Else
                cbSubdv.Enabled = False
        End Select

        ' A value other than "0" or "1" matches no case and leaves the control in its designer
        ' state; the flag columns below behave the same way.
        Select Case subfield_table.Rows(0)("REPEATABLE").ToString()
            Case "0"
                rbNotRepeat.Checked = True
            Case "1"
                rbRepeat.Checked = True
        End Select


        txtDescription.Text = subfield_table.Rows(0)("DESCRIPTION").ToString()

        Select Case subfield_table.Rows(0)("AUTHORFLAG").ToString()
            Case "0"
                cbName.Checked = False
            Case "1"
                cbName.Checked = True
        End Select

        Select Case subfield_table.Rows(0)("SUBJECTFLAG").ToString()
            Case "0"
                cbSubject.Checked = False
            Case "1"
                cbSubject.Checked = True
        End Select

        Select Case subfield_table.Rows(0)("SERIESFLAG").ToString()
            Case "0"
                cbSeries.Checked = False
            Case "1"
                cbSeries.Checked = True
        End Select

        ' This runs after the tag-range rule, so the stored value decides whether the subdivision
        ' box is checked, while it stays disabled.
        Select Case subfield_table.Rows(0)("SUBDIVISIONFLAG").ToString()
            Case "0"
                cbSubdv.Checked = False
            Case "1"
                cbSubdv.Checked = True
        End Select

    End Sub
    ''' <summary>
    ''' Quotes are doubled so the values stay inside their SQL literals; an empty result means the
    ''' code is not yet used under that tag, which is how btnOK detects duplicates.
    ''' </summary>
    Function SelectSubfield(ByVal tag_id As String, ByVal subfield As String) As DataTable

        strSQL = "select TAGID, SUBFIELD, REPEATABLE, DESCRIPTION, AUTHORFLAG, SUBJECTFLAG, SERIESFLAG, SUBDIVISIONFLAG, NECESSARY"
        strSQL &= " from LIB_AUTHSUBFIELD"
        strSQL &= " where TAGID = '" & Replace(tag_id, "'", "''") & "'"
        strSQL &= " and SUBFIELD = '" & Replace(subfield, "'", "''") & "'"
        strSQL &= " order by TAGID ASC"
        dt = db.GetRows(strSQL)
        Return dt

    End Function
    ''' <summary>
    ''' The row is matched on the TagID and SubfieldCode fields, not the tag_id parameter. A
    ''' database error or any exception gives False instead of propagating.
    ''' </summary>
    Function EditSubfield(ByVal tag_id As String, ByVal subfield As String, ByVal repeatable As String, ByVal description As String, ByVal author_flag As String, ByVal subject_flag As String, ByVal series_flag As String) As Boolean
        Dim bResult As Boolean
        bResult = False
        Try

            strSQL = "update LIB_AUTHSUBFIELD"
            ' SUBFIELD takes the new code while the where clause matches the original
            ' SubfieldCode, which is what lets an edit rename the subfield.
            strSQL &= " set SUBFIELD = '" & Replace(subfield, "'", "''") & "', "
            strSQL &= " DESCRIPTION = '" & Replace(description, "'", "''") & "', "
            strSQL &= " REPEATABLE = '" & repeatable & "', "
            strSQL &= " AUTHORFLAG = '" & author_flag & "', "
            strSQL &= " SUBJECTFLAG = '" & subject_flag & "', "
            strSQL &= " SERIESFLAG = '" & series_flag & "'"
            strSQL &= " where TAGID = '" & Replace(TagID, "'", "''") & "' "
            strSQL &= " and SUBFIELD = '" & Replace(SubfieldCode, "'", "''") & "'"
            db.Execute(strSQL)
            bResult = (db.GetError = "")

        Catch ex As Exception
        End Try
        Return bResult

    End Function
    Private Sub btnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOK.Click
        ' An empty code stops here, before any database access.
        If txtSubfield.Text = "" Then
            MessageBox.Show("กรุณากรอกรหัสเขตข้อมูลย่อย")
            Exit Sub
        End If


        Dim reVal As Boolean
        Dim vSdFieldTable As DataTable

        Dim vRepeat As String = ""
        If rbRepeat.Checked = True Then
            vRepeat = "1"
        Else
            vRepeat = "0"
        End If

        ' อ่านค่าความเชื่อมโยงของเขตข้อมูลต่าง ๆ
        Dim vNameFlag As String = "0"
        Dim vSubjectFlag As String = "0"
        Dim vSeriesFlag As String = "0"
        Dim vSubdvFlag As String = "0"

        ' A ticked box maps to "1", otherwise the default "0" stays, the same strings BindSubfield
        ' reads back.
        If cbName.Checked = True Then vNameFlag = "1"
        If cbSubject.Checked = True Then vSubjectFlag = "1"
        If cbSeries.Checked = True Then vSeriesFlag = "1"
        If cbSubdv.Checked = True Then vSubdvFlag = "1"

        ' เลือกทำงานตามประเภทของฟอร์ม
        Select Case Flag
            Case "insert" ' เพิ่มเขตข้อมูลย่อย

                ' ถ้ารหัสเขตข้อมูลย่อยซ้ำห้ามทำการบันทึก
                vSdFieldTable = SelectSubfield(txtTagID.Text, txtSubfield.Text)
                ' Any existing row with the same tag and code blocks the insert.
                If vSdFieldTable.Rows.Count > 0 Then
                    MessageBox.Show("เขตข้อมูลย่อยซ้ำ")
                    Exit Sub
                End If

                strSQL = "insert into LIB_AUTHSUBFIELD(TAGID, SUBFIELD, REPEATABLE, DESCRIPTION, AUTHORFLAG, SUBJECTFLAG, SERIESFLAG, SUBDIVISIONFLAG)"
                strSQL &= " values ('" & Replace(txtTagID.Text, "'", "''") & "', "
                strSQL &= " '" & Replace(txtSubfield.Text, "'", "''") & "', "
                strSQL &= " '" & vRepeat & "', "
                strSQL &= " '" & Replace(txtDescription.Text, "'", "''") & "', "
                strSQL &= " '" & vNameFlag & "', "
                strSQL &= " '" & vSubjectFlag & "', "
                strSQL &= " '" & vSeriesFlag & "', "
                strSQL &= " '" & vSubdvFlag & "')"

                db.Execute(strSQL)
                ' Setting DialogResult closes the modal dialog and tells the caller a change was
                ' saved.
                Me.DialogResult = DialogResult.OK

            Case "edit" ' แก้ไขข้อมูลเขตข้อมูลย่อย

                ' ถ้ารหัสเขตข้อมูลย่อยไม่ใช่รหัสเดิม สำหรับกรณีแก้ไขห้ามใช้รหัสเขตข้อมูลย่อยซ้ำ
                If txtSubfield.Text <> SubfieldCode Then
                    vSdFieldTable = SelectSubfield(txtTagID.Text, txtSubfield.Text)
                    If vSdFieldTable.Rows.Count > 0 Then
                        MessageBox.Show("เขตข้อมูลย่อยซ้ำ")
                        Exit Sub
                    End If
                End If

                reVal = EditSubfield(txtTagID.Text, txtSubfield.Text, vRepeat, txtDescription.Text, vNameFlag, vSubjectFlag, vSeriesFlag)
                If Not reVal Then
                    MessageBox.Show("ไม่สามารถบันทึกข้อมูลได้")
                    Exit Sub
                End If
                Me.DialogResult = DialogResult.OK

            Case "view" ' ดูข้อมูลเขตข้อมูลย่อย

                ' View mode saves nothing and just closes with OK.
                Me.DialogResult = DialogResult.OK

        End Select

    End Sub

    Private Sub btnCancle_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancle.Click
        ' Closing a modal form without setting DialogResult returns Cancel to the caller.
        Me.Close()
    End Sub

End Class
