' Validates the worksheet grid of an authority record and resolves its cross-references before
' saving. CheckError walks every tag row, converts and format-checks content, and fills
' dgvErrorList with errors, duplicate matches and similar-heading warnings; it also sets shared
' form fields such as Authority_008, AuthorityHeading and AuthorityLang. SetCompleteRelation and
' Get_Ref_ID fill each 4xx/5xx row's RealContent with an authority id, creating a new authority
' when none is found. ResetUndefineField then updates see status for previously linked ids that
' are no longer referenced. Each method stores its FunctionID first so that warning codes read
' "07.formID.FunctionID.n".
Imports BelsaVik.Database
Partial Public Class FrmWorksheet
    Inherits BelsaVik._inheritForm

#Region "validate"

    ''' <summary>
    ''' Returns True when any blocking error was found or the user cancelled on a similarity prompt;
    ''' similar headings alone, confirmed with OK, return False but still open the error panel.
    ''' </summary>
    Private Function CheckError() As Boolean
        Me.Break_Save = False
        Me.dgvErrorList.Rows.Clear()
        Dim m_150, IsCreateSimilarty, chkErr As Boolean
        ' One-row table that only holds the error icon, so each error row can take its bitmap from
        ' dtAuth.Rows(0).
        Dim dtAuth As New DataTable
        dtAuth.Columns.Add("authid", GetType(String))
        dtAuth.Columns.Add("authsymbol", GetType(Bitmap))
        dtAuth.Rows.Add("1")
        For Each dr As DataRow In dtAuth.Rows
            dr("authsymbol") = My.Resources.GridError161
        Next


        For Each dgvr As DataGridViewRow In Me.dgvWorkSheet.Rows
            ' String ranges compare as text, so "150" falls in "100" To "199". Tags 000–007, 009,
            ' 4xx, 5xx and 915 get no check here.
            Select Case dgvr.Cells.Item(0).Value.ToString
                Case "000" To "007"
                    ' กรอกที่ ฟอร์ม form_xxx
                    ' ตรวจสอบ check บนฟอร์ม
                Case "008" 'ฟิลด์ควบคุม
                    Authority_008 = dgvr.Cells("Content").Value.ToString
                Case "009" 'ระเบียบอ้างอิงบรรณานุกรม
                    Continue For
                Case "100" To "199"
                    Dim tagsym As String = dgvr.Cells(0).Value.ToString
                    ' Object formatting
                    dgvr.Cells("Content").Value = FCCV.Convert_Content(dgvr.Cells("Content").Value.ToString)
                    dgvWorkSheet.RefreshEdit()
                    ' Convert Authority main content
                    AuthorityMainContent = dgvr.Cells("Content").Value.ToString
                    ' Record separator Chr(30) is removed for the after-save view only;
                    ' AuthorityMainContent keeps it.
                    ViewCatalogAfter = dgvr.Cells("Content").Value.ToString.Replace(Chr(30), "").ToString
                    If AuthorityMainContent = "" Then
                        chkErr = True
                        ' Error rows hold icon, line, tag, message, related authid, a flag ("1"
                        ' when an authid is given, otherwise "0") and the message again.
                        Me.dgvErrorList.Rows.Add(dtAuth.Rows(0).Item("authsymbol"), dgvr.Cells("LineNumber").Value.ToString, dgvr.Cells("TagID").Value.ToString, "1ไม่มีข้อมูลใน%0" & dgvr.Cells("TagID").Value.ToString, "", "0", "1ไม่มีข้อมูลใน%0" & dgvr.Cells("TagID").Value.ToString)
                        ' Any 1xx row, even an empty one, counts as present, so the final
                        ' missing-1xx error only appears when no row falls in 100–199.
                        m_150 = True
                    Else
                        NewAuthINDC1 = dgvr.Cells(1).Value.ToString
                        NewAuthINDC2 = dgvr.Cells(2).Value.ToString
                        ' Convert Authority heading
                        AuthorityHeading = FCCV.ConvertToAuthHeading(dgvr.Cells("Content").Value.ToString, AuthorityTypeID, dgvr.Cells("TagID").Value.ToString)
                        Try
                            ' The third character decides the language. Substring throws when the
                            ' content is shorter than three characters, and the Catch leaves
                            ' AuthorityLang unchanged.
                            Dim firstPositionHeadingChar As String = AuthorityMainContent.Substring(2, 1)
                            Dim firstHeadingChar As Integer = Asc(firstPositionHeadingChar)
                            ' Asc gives the code in the current ANSI code page. Letters and digits
                            ' (65–90, 97–122, 48–57) give "eng"; for example "B" is 66. Codes
                            ' 161–206 and 224–228 give "tha", and anything else gives "oth".
                            If (firstHeadingChar >= 97 AndAlso firstHeadingChar <= 122) OrElse (firstHeadingChar >= 65 AndAlso firstHeadingChar <= 90) OrElse (firstHeadingChar >= 48 AndAlso firstHeadingChar <= 57) Then
                                AuthorityLang = "eng"
                            ElseIf (firstHeadingChar >= 161 AndAlso firstHeadingChar <= 206) OrElse (firstHeadingChar >= 224 AndAlso firstHeadingChar <= 228) Then
                                AuthorityLang = "tha"
                            Else
                                AuthorityLang = "oth"
                            End If
                        Catch ex As Exception
                            m_150 = False
                        End Try

                        m_150 = True
                        Dim dtError As DataTable = FCCV.Format_Error_Check(dgvr.Cells("Content").Value.ToString, dgvr.Cells("TagID").Value.ToString)
                        If dtError.Rows.Count > 0 Then
                            For Each drError As DataRow In dtError.Rows
                                Me.dgvErrorList.Rows.Add(dtAuth.Rows(0).Item("authsymbol"), dgvr.Cells("LineNumber").Value.ToString, dgvr.Cells("TagID").Value.ToString, drError(0).ToString, "", "0", drError(0).ToString)
                                chkErr = True
                            Next
                        End If

                        Me.repeatable = New DataTable("repeatable")
                        Me.repeatable.Columns.Add("authid", GetType(String))
                        Me.repeatable.Columns.Add("authcatalog", GetType(String))
                        Me.repeatable.Columns.Add("authheading", GetType(String))
                        ' The three columns added above are discarded because Get_Repeatable
                        ' returns a new table; the icon column is then added to that result.
                        Me.repeatable = Me.FCC.Get_Repeatable(Me.AuthorityTypeID, Me.AuthorityID, dgvr.Cells("Content").Value.ToString, dgvr.Cells("TagID").Value.ToString)
                        Me.repeatable.Columns.Add("authsymbol", GetType(Bitmap))
                        For Each drRp As DataRow In Me.repeatable.Rows
                            drRp("authsymbol") = My.Resources.GridError16
                        Next
                        ' Exact duplicates are errors; similar headings are looked up only when
                        ' there are no duplicates.
                        If Me.repeatable.Rows.Count > 0 Then
                            chkErr = True
                            For Each dr As DataRow In Me.repeatable.Rows
                                Me.dgvErrorList.Rows.Add(My.Resources.GridError161, dgvr.Cells("LineNumber").Value.ToString, dgvr.Cells("TagID").Value.ToString, "1ระเบียนซ้ำ", dr("authid").ToString, "1", "1ระเบียนซ้ำ")
                            Next
                        Else
                            Me.similarity = New DataTable("similarity")
                            Me.similarity.Columns.Add("authid", GetType(String))
                            Me.similarity.Columns.Add("authcatalog", GetType(String))
                            Me.similarity.Columns.Add("authheading", GetType(String))
                            Me.similarity = Me.FCC.Get_Similarity(Me.AuthorityTypeID, Me.AuthorityID, dgvr.Cells("Content").Value.ToString, dgvr.Cells("TagID").Value.ToString)
                            Me.similarity.Columns.Add("authsymbol", GetType(Bitmap))
                            For Each drSi As DataRow In Me.similarity.Rows
                                drSi("authsymbol") = My.Resources.GridWarning16
                            Next
                            If Me.similarity.Rows.Count > 0 Then
                                IsCreateSimilarty = True
                                For Each dr As DataRow In Me.similarity.Rows
                                    Me.dgvErrorList.Rows.Add(dr("authsymbol"), dgvr.Cells("LineNumber").Value.ToString, dgvr.Cells("TagID").Value.ToString, "1ระเบียนคล้าย", dr("authid").ToString, "1", "1ระเบียนคล้าย")
                                Next
                                ' OK keeps saving with the warnings listed. Cancel sets
                                ' Break_Save, which the save path can test, and marks the check as
                                ' failed.
                                Select Case MessageBox.Show(getMessage("หัวเรื่องคล้ายกับหัวเรื่องที่มีอยู่ คุณต้องการยืนยันการบันทึกระเบียนหรือไม่"), "", MessageBoxButtons.OKCancel, MessageBoxIcon.Question)
                                    Case Windows.Forms.DialogResult.OK
                                    Case Windows.Forms.DialogResult.Cancel
                                        Me.Break_Save = True
                                        chkErr = True
                                End Select
                            End If
                        End If
                    End If
                Case "400" To "499"
                    Continue For
                Case "500" To "599"
                    Continue For
                Case "915" 'หมายเลขรายการเก่า
                    Continue For
                Case Else
                    ' All other tags are normalised in the grid and then format-checked, so the
                    ' cell the user sees is replaced by the converted text.
                    dgvr.Cells("Content").Value = FCCV.Convert_Content(dgvr.Cells("Content").Value.ToString)
                    dgvWorkSheet.RefreshEdit()
                    Dim rsTemp As DataTable = FCCV.Format_Error_Check(dgvr.Cells("Content").Value.ToString, dgvr.Cells("TagID").Value.ToString)
                    If rsTemp.Rows.Count > 0 Then
                        For Each dr As DataRow In rsTemp.Rows
                            Me.dgvErrorList.Rows.Add(My.Resources.GridError161, dgvr.Cells("LineNumber").Value.ToString, dgvr.Cells("TagID").Value.ToString, dr(0).ToString, "", "0", dr(0).ToString)
                            chkErr = True
                        Next
                    End If
            End Select
        Next

        ' Reached only when no row had a 1xx tag.
        If Not m_150 Then
            Me.dgvErrorList.Rows.Add(dtAuth.Rows(0).Item("authsymbol"), "", "1xx", "1ไม่มีการลงรายการ tag สำคัญ (1XX)", "", "0", "1ไม่มีการลงรายการ tag สำคัญ (1XX)")
            chkErr = True
        End If

        If chkErr Or IsCreateSimilarty Then
            Me.splitTopDown.Panel2Collapsed = False
        End If

        Call Me.RefreshError()

        Return chkErr
    End Function

    ''' <summary>
    ''' Fills RealContent with an authority id for 4xx and 5xx rows that lack one. Rows that already
    ''' have an id are left alone, so running it again only resolves new rows.
    ''' </summary>
    Private Sub SetCompleteRelation()
        FunctionID = 14
        Dim errorMsg As String = ""
        For Each dgvr As DataGridViewRow In Me.dgvWorkSheet.Rows
            Dim RealContent As String = dgvr.Cells("RealContent").Value.ToString
            Dim strTag As String = dgvr.Cells("TagID").Value.ToString

            Select Case strTag
                Case "400" To "499"
                    If RealContent = "" Then
                        Try
                            ' See status "1" is passed for 4xx rows and "0" for 5xx rows. A
                            ' failure shows a warning and leaves the cell empty, and the loop goes
                            ' on with the next row.
                            dgvr.Cells("RealContent").Value = Get_Ref_ID(Me.AuthorityTypeID, FCS.Search_Ref_AuthData(dgvr.Cells("Content").Value.ToString), Me.AuthorityTag, "1")
                        Catch ex As Exception
                            errorMsg = ex.Message
                            MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "07", formID, FunctionID, "1") & vbCrLf & errorMsg, "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                        End Try
                    End If
                Case "500" To "599"
                    If RealContent = "" Then
                        Try
                            dgvr.Cells("RealContent").Value = Get_Ref_ID(Me.AuthorityTypeID, FCS.Search_Ref_AuthData(dgvr.Cells("Content").Value.ToString), Me.AuthorityTag, "0")
                        Catch ex As Exception
                            errorMsg = ex.Message
                            MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "07", formID, FunctionID, "2") & vbCrLf & errorMsg, "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                        End Try
                    End If
            End Select

        Next
    End Sub

    ''' <summary>
    ''' Returns the authid of the first matching record, or the id of a newly generated authority.
    ''' It returns "" after a query error or a failed generation. It overwrites the shared strSQL
    ''' and dt fields.
    ''' </summary>
    Public Function Get_Ref_ID(ByVal auth_type As String, ByVal auth_catalog As String, ByVal auth_tag As String, ByVal see_status As String) As String
        Me.FunctionID = 15
        Dim strResult As String = ""
        Me.strSQL = FCGSQL.SQLGetRefID(auth_type, auth_catalog, auth_tag, see_status)
        Dim db As New DbExecute
        Me.dt = db.GetRows(Me.strSQL)
        Dim errMsg As String = db.GetError
        If errMsg <> "" Then
            MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "07", formID, Me.FunctionID, "1") & vbCrLf & errMsg, "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
        Else
            If dt.Rows.Count > 0 Then
                ' มีข้อมูลให้ used authid
                strResult = dt.Rows(0).Item("authid").ToString
            Else
                ' ไม่มีข้อมูล สร้างหลักฐาน
                Dim recordcontent As String = Format(Now, "yyMMdd") & "|||a||||||||##########||#|||####||"
                Try
                    ' The literal leader and record content are passed unchanged; auth_catalog
                    ' becomes the new heading, with blank indicators.
                    strResult = FCGAR.Generate_Authority(auth_type, auth_tag, " ", " ", auth_catalog, see_status, "#####nz##a22#####o##4500", recordcontent, True, "2")
                Catch ex As Exception
                    errMsg = ex.Message
                    MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "07", formID, Me.FunctionID, "2") & vbCrLf & errMsg, "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                End Try
            End If
        End If

        Return strResult
    End Function

    ''' <summary>
    ''' For each authid in DT_TEMP_4XX, checks whether any current 4xx row still points to it, and
    ''' updates it to a main heading when none does.
    ''' </summary>
    Public Sub ResetUndefineField()
        Me.FunctionID = 16
        Dim strResult As String = ""
        For Each dr As DataRow In Me.DT_TEMP_4XX.Rows
            Dim x_temp As String = dr("AUTHID").ToString
            ' Starts True, so when the grid has no 4xx rows at all the id counts as found and is
            ' not updated.
            Dim chksee As Boolean = True
            For Each authRow As DataGridViewRow In Me.dgvWorkSheet.Rows
                Dim strTag As String = authRow.Cells("TagID").Value.ToString
                Select Case strTag
                    Case "400" To "499"
                        If x_temp = authRow.Cells("RealContent").Value.ToString Then
                            chksee = True
                            Exit For
                        End If
                        ' A non-matching 4xx row sets False. Only a later match can reset it,
                        ' because a match exits the loop with True.
                        chksee = False
                End Select
            Next

            If chksee = False Then
                Me.strSQL = FCGSQL.SQLUpdateSeeStatusToMainHeading(x_temp)
                Dim db As New DbExecute
                ' Each id that is no longer referenced gets its own DbExecute; a failed update
                ' only shows a warning and the loop continues.
                db.Execute(strSQL)
                Dim errMsg As String = db.GetError
                If errMsg <> "" Then
                    MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "07", formID, Me.FunctionID, "1") & vbCrLf & errMsg, "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                End If
            End If

        Next

    End Sub

#End Region

#Region "fnSaveAuth"
    ''' <summary>
    ''' Reserves the record through FCP and only warns when the reservation fails; callers get no
    ''' result back.
    ''' </summary>
    Private Sub SaveAuthHandle(ByVal auth_id As String)
        Me.FunctionID = 17
        Dim errorMsg As String = ""
        If Not FCP.SaveAuthHandle(auth_id) Then
            errorMsg = getMessage("ขั้นตอนการจองระเบียนหลักฐานผิดพลาด")
            MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "07", formID, Me.FunctionID, "1") & vbCrLf & errorMsg, "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
        End If
    End Sub

    ''' <summary>
    ''' Returns False and warns when FCP reports the reservation check failed; otherwise True.
    ''' </summary>
    Private Function checkBibHandle(ByVal auth_id As String) As Boolean
        Me.FunctionID = 18
        Dim errorMsg As String = ""
        checkBibHandle = True
        If Not FCP.checkBibHandle(auth_id) Then
            errorMsg = getMessage("ขั้นตอนการตรวจสอบการจองระเบียนผิดพลาด")
            MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "07", formID, Me.FunctionID, "1") & vbCrLf & errorMsg, "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            checkBibHandle = False
        End If
    End Function

    ''' <summary>
    ''' Releases the reservation. On failure it shows the same message text as checkBibHandle, told
    ''' apart only by FunctionID 19 in the code.
    ''' </summary>
    Private Sub DeleteAuthHandle(ByVal auth_id As String)
        Me.FunctionID = 19
        Dim errorMsg As String = ""
        If Not FCP.deleteAuthHandle(auth_id) Then
            errorMsg = getMessage("ขั้นตอนการตรวจสอบการจองระเบียนผิดพลาด")
            MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "07", formID, Me.FunctionID, "1") & vbCrLf & errorMsg, "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
        End If
    End Sub

#End Region


End Class
