' Loads a saved list definition and its review files into the form. setFieldStatement fills the
' field context menu for a list type. getStatement reads a list's header and stored conditions
' into the list views and the dgvStatement grid, then genStatement turns the grid rows back into
' readable condition text. getReviewFile(rvfid) fills the review-file header boxes, then runs the
' other getReviewFile overload through BelsaVik.Loading, which fills the shared dtReview table
' later bound to dgvRecord. Multi-part stored values are delimited by ChrW(18) throughout, grid
' cells keep display text in Value and stored ids in Tag, and dtAllField and dtAllCond must
' already be loaded because every lookup goes through them.
Imports System.IO
Imports OfficeOpenXml
Imports OfficeOpenXml.Style
Imports OfficeOpenXml.Table
Imports Oracle.ManagedDataAccess.Client

Imports BelsaVik.Database
Imports CreateList.CreateListFunc
Imports System.Text.RegularExpressions

Partial Public NotInheritable Class FrmCreateList
    Inherits BelsaVik._inheritForm

    ''' <summary>
    ''' Rebuilds cmsField from scratch for one list type; fields whose typeID is Nothing appear for
    ''' every type, ordinary items carry their fieldID in Tag, and the fixed items added after the
    ''' separator carry marker tags beginning with "#" instead.
    ''' </summary>
    Private Sub setFieldStatement(typeid As String)
        cmsField.Items.Clear()

        Select Case typeid
            Case "1" 'Bibliographic
                For Each field As Field In dtAllField.Where(Function(f) f.typeID Is Nothing OrElse
                                                                        f.typeID.ToString = typeid)
                    Dim mnuItem As New ToolStripMenuItem(field.listFieldName)
                    mnuItem.Tag = field.fieldID
                    ' Select Case True runs only the first branch whose StartsWith is true; a
                    ' table starting with LIB_BIBLEADER lands in the empty first branch, so it is
                    ' skipped just like the Continue For cases, and only fields matching none of
                    ' the prefixes reach Case Else.
                    Select Case True
                        Case field.tableName.StartsWith("LIB_BIBLEADER")
                        Case field.tableName.StartsWith("V_BIBLEADER")
                            Continue For
                        Case field.tableName.StartsWith("V_BIB008")
                            Continue For
                        Case field.tableName.StartsWith("V_BIB007")
                            Continue For
                        Case field.tableName.StartsWith("V_BIBDIRDF")
                            Continue For
                        Case field.tableName.StartsWith("V_BIBSUBFIELD")
                            Continue For
                        Case Else
                            cmsField.Items.Add(mnuItem)
                    End Select
                Next
                ' The marker items #Tag, #Sub, #007, #008, #Ind and #Ldr follow the separator for
                ' bibliographic lists only.
                cmsField.Items.Add(New ToolStripSeparator)
                cmsField.Items.Add(New ToolStripMenuItem("เขตข้อมูล") With {.Tag = "#Tag"})
                cmsField.Items.Add(New ToolStripMenuItem("เขตข้อมูลย่อย") With {.Tag = "#Sub"})
                cmsField.Items.Add(New ToolStripMenuItem("เขตข้อมูล 007") With {.Tag = "#007"})
                cmsField.Items.Add(New ToolStripMenuItem("เขตข้อมูล 008") With {.Tag = "#008"})
                cmsField.Items.Add(New ToolStripMenuItem("ตัวบ่งชี้") With {.Tag = "#Ind"})
                cmsField.Items.Add(New ToolStripMenuItem("Leader") With {.Tag = "#Ldr"})

            Case "6" 'Authority
                For Each field As Field In dtAllField.Where(Function(f) f.typeID Is Nothing OrElse
                                                                        f.typeID.ToString = typeid)
                    Dim mnuItem As New ToolStripMenuItem(field.listFieldName)
                    mnuItem.Tag = field.fieldID
                    ' Same filtering as the bibliographic case with V_AUTHACC also excluded; no
                    ' marker items follow the separator.
                    Select Case True
                        Case field.tableName.StartsWith("LIB_BIBLEADER")
                        Case field.tableName.StartsWith("V_BIBLEADER")
                            Continue For
                        Case field.tableName.StartsWith("V_BIB008")
                            Continue For
                        Case field.tableName.StartsWith("V_BIB007")
                            Continue For
                        Case field.tableName.StartsWith("V_BIBDIRDF")
                            Continue For
                        Case field.tableName.StartsWith("V_BIBSUBFIELD")
                            Continue For
                        Case field.tableName.StartsWith("V_AUTHACC")
                            Continue For
                        Case Else
                            cmsField.Items.Add(mnuItem)
                    End Select
                Next
                cmsField.Items.Add(New ToolStripSeparator)

            Case "7" 'Serial holding
                For Each field As Field In dtAllField.Where(Function(f) f.typeID Is Nothing OrElse
                                                                        f.typeID.ToString = typeid)
                    Dim mnuItem As New ToolStripMenuItem(field.listFieldName)
                    mnuItem.Tag = field.fieldID
                    ' V_SRLJTAGLIST hits the empty first branch and V_BIBSUBFIELD hits Continue
                    ' For, so both are left out of the menu.
                    Select Case True
                        Case field.tableName.StartsWith("V_SRLJTAGLIST")
                        Case field.tableName.StartsWith("V_BIBSUBFIELD")
                            Continue For
                        Case Else
                            cmsField.Items.Add(mnuItem)
                    End Select
                Next
                cmsField.Items.Add(New ToolStripSeparator)
                ' Serial holding lists get their own marker tags (#TagSrl, #SubSrl, #IndSrl)
                ' rather than the bibliographic ones.
                cmsField.Items.Add(New ToolStripMenuItem("เขตข้อมูล") With {.Tag = "#TagSrl"})
                cmsField.Items.Add(New ToolStripMenuItem("เขตข้อมูลย่อย") With {.Tag = "#SubSrl"})
                cmsField.Items.Add(New ToolStripMenuItem("ตัวบ่งชี้") With {.Tag = "#IndSrl"})

            Case Else
                ' Any other type lists every matching field unfiltered, with no separator or
                ' marker items.
                For Each field As Field In dtAllField.Where(Function(f) f.typeID Is Nothing OrElse
                                                                        f.typeID.ToString = typeid)
                    Dim mnuItem As New ToolStripMenuItem(field.listFieldName)
                    mnuItem.Tag = field.fieldID
                    cmsField.Items.Add(mnuItem)
                Next
        End Select

    End Sub

    ''' <summary>
    ''' สำหรับแสดงคำสั่งของ CrlID 
    ''' </summary>
    Private Sub getStatement(crlid As String)
        Dim errMsg As String = ""

        'เคลียร์ค่าของ DecsionTree
        dgvStatement.Rows.Clear()
        txtStatement.Text = ""

        'ค้น รายการหลังคำสั่ง FROM จนถึงก่อนคำสั่ง WHERE 
        strSQL = "select crlname, crllistfield, crlprivacy, crldescription, nvl(count(rvfid),0) total "
        strSQL &= "from lib_crl a left join lib_crlreviewfile b on a.crlid=b.crlid where a.crlid=:CrlID "
        strSQL &= "group by crlname, crllistfield, crlprivacy, crldescription "

        'คำสั่ง Sql
        Dim db As New DbExecute
        Dim dt As DataTable = db.GetRows(strSQL, _
                                         New SQLParam(":CrlID", crlid, OracleDbType.Varchar2, 100))
        ' A Nothing result with an empty error text shows no message and leaves the header
        ' controls unchanged.
        If dt Is Nothing Then
            errMsg = db.GetError
            If errMsg <> "" Then MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "11", 2, 4, "1") & vbCrLf & errMsg, "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
        End If

        If dt IsNot Nothing AndAlso dt.Rows.Count > 0 Then
            Dim dr As DataRow = dt.Rows(0)

            ' total arrives as text and is compared as a string; for a non-negative count this is
            ' true whenever at least one review file uses the list, and then the editing controls
            ' are disabled so the stored conditions cannot be changed.
            If dr("total").ToString > "0" Then
                'กรณีที่มีรีวิวไฟล์อยู่ใน List นี้แล้ว
                ToolStrip2.Enabled = False
                TabControl1.Enabled = False
                tsbStmSave.Enabled = False
                tsbStmSaveAs.Enabled = False
                tsbStmView.Enabled = False
                tsbStatement.Enabled = False
                dgvStatement.Enabled = False
            End If

            txtCrlName.Text = dr("crlname").ToString
            txtCrlDesc.Text = dr("crldescription").ToString
            ' The privacy box is checked only when the stored value is exactly "0".
            chkCrlPrivacy.Checked = (dr("crlprivacy").ToString = "0")

            'ฟิลด์ Listfield ของ List นี้
            Dim strLts As New List(Of String)
            ' crllistfield holds the exported field keys joined by ChrW(18); each list view item
            ' is checked when its fourth sub-item (index 3) is one of them, so "A" & ChrW(18) &
            ' "B" checks the items whose key is A or B and unchecks the rest.
            strLts = dr("crllistfield").ToString.Split(ChrW(18)).ToList

            'ตั้งค่าเขตข้อมูลที่ต้องการ Export
            For Each lstItem As ListViewItem In lsvGen.Items
                lstItem.Checked = strLts.Contains(lstItem.SubItems(3).Text)
            Next

            ' The Leader, 008 and 007 views are only synchronised for bibliographic lists.
            If _listtypeid = CreateListType.Bibliographic Then
                'Leader
                For Each lstItem As ListViewItem In lsvLdr.Items
                    lstItem.Checked = strLts.Contains(lstItem.SubItems(3).Text)
                Next

                'Field 008
                For Each lstItem As ListViewItem In lsv008.Items
                    lstItem.Checked = strLts.Contains(lstItem.SubItems(3).Text)
                Next

                'Field 007
                For Each lstItem As ListViewItem In lsv007.Items
                    lstItem.Checked = strLts.Contains(lstItem.SubItems(3).Text)
                Next
            End If

            dr = Nothing
        End If

        'ค้น WHERE และ Join ฟิลด์ ListID, TypeID
        strSQL = "select a.linkstatement, a.fieldid, a.condtid, a.value1, a.value2, a.statementgrp, b.fieldid exfield, b.condtid excondt, b.value exvalue "
        strSQL &= "from lib_crlstatement a left join lib_crlstatementex b on a.statementid=b.statementid "
        strSQL &= "where a.crlid=:CrlID order by a.statementid"

        Dim dtStm As DataTable = db.GetRows(strSQL, _
                                            New SQLParam(":CrlID", crlid, OracleDbType.Varchar2, 100))
        errMsg = db.GetError
        If errMsg <> "" Then
            MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "11", 2, 4, "2") & vbCrLf & errMsg, "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
        Else
            Dim strSymbol As String = ""
            Dim lstItems As IEnumerable(Of Field)
            Dim condItems As IEnumerable(Of Cond)

            For Each dr2 As DataRow In dtStm.Rows
                Dim value1 As String = dr2("value1").ToString
                Dim value2 As String = dr2("value2").ToString

                'ฟิลด์
                lstItems = dtAllField.Where(Function(f) f.fieldid = dr2("fieldid").ToString)
                ' Statements whose field or condition id is no longer in dtAllField or dtAllCond
                ' are dropped from the grid without a message.
                If lstItems.Count = 0 Then
                    Continue For
                ElseIf lstItems(0).fieldSQL <> "" Then
                    'ฟิลด์ยืดหยุ่น
                    Dim dtTmp As DataTable = db.GetRows(lstItems(0).fieldSQL)
                    Dim found As DataRow() = dtTmp.Select("id='" & value1.Replace("'", "''") & "'")
                    If found.Length > 0 Then value1 = found(0).Item("name").ToString
                    If value2 <> "" Then
                        found = dtTmp.Select("id='" & value2.Replace("'", "''") & "'")
                        If found.Length > 0 Then value2 = found(0).Item("name").ToString
                    End If
                End If

                'Condition
                condItems = dtAllCond.Where(Function(c) c.condid = dr2("condtid").ToString)
                If condItems.Count = 0 Then
                    Continue For
                End If

                ' Adds one empty row and then takes it as the last row to fill.
                dgvStatement.Rows.Add(1) 'Add row grid
                Dim dRow As DataGridViewRow = dgvStatement.Rows(dgvStatement.RowCount - 1)

                'And, Or, Not statement
                dRow.Cells(ColBoolean.Name).Value = dr2("linkstatement").ToString

                'Field
                dRow.Cells(ColField.Name).Value = lstItems(0).listFieldName &
                                                            If(dr2("exvalue").ToString = "", "", " (" & dr2("exvalue").ToString & ")")
                ' Value shows the field name with any sub-field value in parentheses, while Tag
                ' keeps the raw fieldid.
                dRow.Cells(ColField.Name).Tag = dr2("fieldid").ToString

                'Condition
                dRow.Cells(ColCond.Name).Value = condItems(0).condSymbol
                dRow.Cells(ColCond.Name).Tag = dr2("condtid").ToString

                'Value 1
                dRow.Cells(ColValue1.Name).Value = value1
                ' Tag always keeps the stored value; when the lookup replaced it with a name the
                ' two differ, and the cell becomes read-only so the displayed name cannot be typed
                ' over as if it were the id.
                dRow.Cells(ColValue1.Name).Tag = dr2("value1").ToString
                If value1 <> dr2("value1").ToString Then dRow.Cells(ColValue1.Name).ReadOnly = True

                'Value 2
                dRow.Cells(ColValue2.Name).Value = value2
                dRow.Cells(ColValue2.Name).Tag = dr2("value2").ToString

                'Group
                dRow.Cells(ColGroup.Name).Value = dr2("statementgrp").ToString

                'Type
                dRow.Cells(ColType.Name).Value = CType(lstItems(0).typeID, CreateListType).ToString
                ' Value shows the CreateListType name for typeID and Tag the raw typeID; a
                ' sub-field condition, when present, is stored next as field id, condition id and
                ' value joined by ChrW(18), the layout genStatement splits back into three parts.
                dRow.Cells(ColType.Name).Tag = lstItems(0).typeID

                'ฟิลด์ย่อย
                If dr2("exfield").ToString <> "" Then _
                dRow.Cells(ColTagField.Name).Value = String.Join(ChrW(18), dr2("exfield").ToString, dr2("excondt").ToString, dr2("exvalue").ToString)

                dRow = Nothing
            Next

            'เขียนคำสั่ง Display, dgvStatement
            txtStatement.Text = genStatement()
            ' crlCurtStatement keeps a copy of the text generated right after loading.
            crlCurtStatement = txtStatement.Text
        End If
    End Sub

    ''' <summary>
    ''' Runs inside BelsaVik.Loading: e.Result stays False until dtReview is built, and e.Arguments
    ''' is the List(Of Object) whose first element is the review file id passed by the other
    ''' overload.
    ''' </summary>
    Private Sub getReviewFile(sender As Object, e As BelsaVik.LoadingEventArgs)
        e.Result = False
        e.Window.ProgressStyle = ProgressBarStyle.Marquee

        Dim rvfId As String = CType(e.Arguments, List(Of Object))(0)

        'ฟิลด์ที่ใช้แสดงใน รีวิวไฟล์
        strSQL = "select rvfheader data from lib_crlreviewfile where rvfid=:RvfID1 "
        strSQL &= "union all "
        strSQL &= "select rvfrecdata from lib_crlreviewfilerec where rvfid=:RvfID2 "

        Dim db As New DbExecute
        Dim dt As DataTable = db.GetRows(strSQL, _
                                         New SQLParam(":RvfID1", rvfId, OracleDbType.Varchar2, 100), _
                                         New SQLParam(":RvfID2", rvfId, OracleDbType.Varchar2, 100))
        If dt Is Nothing Then
            Dim errMsg As String = db.GetError
            If errMsg <> "" Then
                MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "11", 2, 5, "1") & vbCrLf & errMsg, "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                e.Result = False
                Exit Sub
            End If
        Else
            ' An empty result ends with False; on either early exit dtReview is not replaced, so
            ' it still holds whatever table it held before.
            If dt.Rows.Count = 0 Then
                e.Result = False
                Exit Sub
            End If
        End If

        'สร้าง Column
        dtReview = New DataTable
        ' The header text split on ChrW(18) gives the column names, so "Title" & ChrW(18) &
        ' "Author" creates two columns.
        Dim field As String() = dt.Rows(0).Item("data").ToString.Split(ChrW(18))
        For Each col As String In field
            dtReview.Columns.Add(col)
        Next

        'ลบหัวรายการ
        dt.Rows.RemoveAt(0)
        'สร้าง Rows
        For Each dRow As DataRow In dt.Rows
            ' Each record is split the same way and fills columns by position; a record with fewer
            ' parts leaves the trailing columns null, while one with more parts than columns makes
            ' Rows.Add throw.
            dtReview.Rows.Add(dRow.Item("data").ToString.Split(ChrW(18)))
        Next

        e.Result = True
    End Sub

    ''' <summary>
    ''' Fills the review-file header boxes first, then loads the records through the loading window.
    ''' </summary>
    Private Sub getReviewFile(rvfid As String)
        'หัวรีวิวไฟล์
        strSQL = "select rvfname, rvfprivacy, rvfdescription from lib_crlreviewfile where rvfid=:RvfID "

        Dim db As New DbExecute
        Dim dt As DataTable = db.GetRows(strSQL, _
                                         New SQLParam(":RvfID", rvfid, OracleDbType.Varchar2, 100))
        If dt Is Nothing Then
            Dim errMsg As String = db.GetError
            If errMsg <> "" Then MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "11", 2, 6, "1") & vbCrLf & errMsg, "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
        End If

        If dt IsNot Nothing AndAlso dt.Rows.Count > 0 Then
            Dim dr As DataRow = dt.Rows(0)

            txtRvfName.Text = dr("rvfname").ToString
            txtRvfDesc.Text = dr("rvfdescription").ToString
            chkRvfPrivacy.Checked = (dr("rvfprivacy").ToString = "0")

            dr = Nothing
        End If

        ' rvfid is passed on as the argument list; the records are read afterwards from dtReview,
        ' which the other overload fills.
        Dim result = BelsaVik.Loading.Show(AddressOf getReviewFile, "Load a review file ...", rvfid)

        'แสดง Records
        If dtReview IsNot Nothing Then tslTotal.Text = "Total " & dtReview.Rows.Count.ToString("#,##0") & " record(s)" _
        Else tslTotal.Text = "Total 0 record"
        dgvRecord.DataSource = dtReview
        ' The second column is hidden only when the bound table has more than one column.
        If dgvRecord.Columns.Count > 1 Then
            dgvRecord.Columns(1).Visible = False
        End If
    End Sub

    ''' <summary>
    ''' ใช้เขียนคำส่ังจากหัวข้อเพื่อ Reuse กลับไปยังรีวิวไฟล์
    ''' </summary>
    Private Function genStatement() As String
        ' strGroup maps each value of the group column to the accumulated text of all rows in that
        ' group, so rows sharing a group end up inside one pair of parentheses.
        Dim strGroup As New Dictionary(Of String, String)
        Dim strStm As String

        'จัดกลุ่มคำสั่งก่อน
        For Each dgvr As DataGridViewRow In dgvStatement.Rows
            If Not strGroup.ContainsKey(dgvr.Cells(ColGroup.Name).Value) Then
                strGroup.Add(dgvr.Cells(ColGroup.Name).Value, "")
            End If

            ' Each row appends its connector, field, condition and quoted first value; a row with
            ' a sub-field condition is wrapped as "(( main ) And ( sub ))".
            strGroup(dgvr.Cells(ColGroup.Name).Value) &= " " & CStr(dgvr.Cells(ColBoolean.Name).FormattedValue)
            If dgvr.Cells(ColTagField.Name).Value IsNot Nothing Then _
                strGroup(dgvr.Cells(ColGroup.Name).Value) &= " (("
            strGroup(dgvr.Cells(ColGroup.Name).Value) &= " " & CStr(dgvr.Cells(ColField.Name).FormattedValue)
            strGroup(dgvr.Cells(ColGroup.Name).Value) &= " " & CStr(dgvr.Cells(ColCond.Name).FormattedValue)
            strGroup(dgvr.Cells(ColGroup.Name).Value) &= " '" & CStr(dgvr.Cells(ColValue1.Name).FormattedValue) & "'"
            If dtAllCond.Any(Function(c) c.condid = dgvr.Cells(5).Tag) Then _
            strGroup(dgvr.Cells(ColGroup.Name).Value) &= " And '" & CStr(dgvr.Cells(ColValue2.Name).FormattedValue) & "'"
            If dgvr.Cells(ColTagField.Name).Value IsNot Nothing Then
                strGroup(dgvr.Cells(ColGroup.Name).Value) &= " ) And ("
                Dim tagField As String() = CStr(dgvr.Cells(ColTagField.Name).Value).Split(ChrW(18))
                ' The ChrW(18) parts are field id, condition id and value; the ids are turned back
                ' into the field name and condition symbol, and (0) throws if an id is missing
                ' from dtAllField or dtAllCond.
                strGroup(dgvr.Cells(ColGroup.Name).Value) &= " " & dtAllField.Where(Function(f) f.fieldid = tagField(0)).Select(Function(field) field.listFieldName)(0)
                strGroup(dgvr.Cells(ColGroup.Name).Value) &= " " & dtAllCond.Where(Function(f) f.condid = tagField(1)).Select(Function(cond) cond.condSymbol)(0)
                strGroup(dgvr.Cells(ColGroup.Name).Value) &= " '" & tagField(2) & "'"
                strGroup(dgvr.Cells(ColGroup.Name).Value) &= " ))"
            End If
        Next

        'สร้างเงื่อนไข
        strStm = ""

        For Each dic As KeyValuePair(Of String, String) In strGroup
            ' Whitespace runs are collapsed and a leading And or Or is moved outside the group's
            ' parentheses, so " And Title = 'abc'" becomes "And (Title = 'abc') ".
            Dim lineTmp As String = Regex.Replace(dic.Value, "\s{2,}", " ").Trim

            Select Case True
                Case lineTmp.StartsWith("And ")
                    strStm &= "And (" & lineTmp.Substring(4).Trim & ") "
                Case lineTmp.StartsWith("Or ")
                    strStm &= "Or (" & lineTmp.Substring(3).Trim & ") "
                Case Else
                    strStm &= "(" & lineTmp & ") "
            End Select
        Next

        ' Trim with the character set A, n, d, O, r and space strips the first group's connector
        ' and the trailing space, so "And (Title = 'abc') Or (Author = 'x') " becomes "(Title =
        ' 'abc') Or (Author = 'x')"; a group ending in ")" keeps that character.
        strStm = Regex.Replace(strStm, "\s{2,}", " ").Trim("AndOr ".ToCharArray).Trim

        Return strStm
    End Function
End Class
