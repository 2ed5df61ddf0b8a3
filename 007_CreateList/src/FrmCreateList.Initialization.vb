' Builds the create-list or review-file form: the constructor stores the list type and ids, reads
' the type name, the field catalogue and the condition catalogue from the lib_crl tables, and
' fills the field list views. It then loads an existing statement or review file when an id is
' given and switches panels. Each query method reuses the shared strSQL field. Both catalogues
' must be loaded before setFieldDisplay runs and before CrlFunction is built. The Load handler
' checks privileges and closes the form when they are missing.
Imports BelsaVik.Database
Imports BelsaVik.Member
Imports Oracle.ManagedDataAccess.Client

Partial Public NotInheritable Class FrmCreateList
    Inherits BelsaVik._inheritForm

#Region "Constructor"
    ''' <summary>
    ''' ReviewFile selects the review-file panel and the review-file privilege check in Load;
    ''' CreateList takes the create-list path.
    ''' </summary>
    Enum ListType
        CreateList
        ReviewFile
    End Enum

    'Review File
    Private rvfExpDelimitChar As String = Chr(9) '\t

    ''' <summary>
    ''' An empty crlid or rvfid means that id was not given; when both are empty the form opens as a
    ''' new list.
    ''' </summary>
    Public Sub New(ByVal type As ListType, listtypeid As CreateListType, Optional crlid As String = "", Optional rvfid As String = "")

        InitializeComponent()

        ' ได้รับค่าจาก form แม่
        _type = type
        _listtypeid = listtypeid
        _crlid = crlid
        _rvfid = rvfid

        tslType.Text = getTypeName(listtypeid)
        setRecordType()     'ตรวจสอบ record type สำหรับ list type นี้
        ' getAllField returns Nothing after a reported query error, so an empty list stands in and
        ' setFieldDisplay's Where still works.
        dtAllField = If(getAllField(), New List(Of Field))
        dtAllCond = getAllCond()
        setFieldDisplay()
        ' Built only after both catalogues are assigned, because CrlFunction receives them here.
        crlFunc = New CrlFunction(dtAllField, dtAllCond)

        If crlid <> "" Then
            'มาจาก managelist
            getStatement(crlid)
            ' True when at least one review file id is linked to this list.
            crlHasRelatedRvf = If(getAllRVFID(crlid).Count > 0, True, False)
        End If

        If rvfid <> "" Then
            'Review File
            getReviewFile(rvfid)
        End If

        If type = ListType.ReviewFile Then
            CreateListPanel(False, True)
            ReviewFilePanel(True)
        Else
            CreateListPanel(True, True)
            ReviewFilePanel(False)
        End If

        'ให้แสดงส่วน statement เมื่อเป็น new list
        If crlid = "" AndAlso rvfid = "" Then
            ' Runs the Statement toolbar handler directly, with Nothing as sender, so a new list
            ' starts on the statement section.
            tsbStatement_Click(Nothing, EventArgs.Empty)
        End If

    End Sub

    Public Sub unloadMe()
        Me.Close()
    End Sub

    Private Sub FrmCreateList_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        If _type = ListType.ReviewFile Then
            ' Either CRLADMIN or the review-file privilege lets the form stay open; otherwise a
            ' warning is shown and the form closes.
            If UserPrivilege.Permission("CRLADMIN") OrElse UserPrivilege.Permission("CRLREVIEWFILEPRIV") Then
                'เป็น Admin หรือเปล่าหรือมีสิทธิ ให้ตรวจสอบ record ต่อไป
            Else
                MessageBox.Show(Me.getMessage("คุณไม่มีสิทธิจัดการ Review Files"), "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                ' BeginInvoke posts unloadMe to the message queue, so Close runs after the Load
                ' handler has returned.
                BeginInvoke(New MethodInvoker(AddressOf unloadMe))
                Exit Sub
            End If
        Else
            If UserPrivilege.Permission("CRLADMIN") OrElse UserPrivilege.Permission("CRLCREATLISTPRIV") Then
                'เป็น Admin หรือเปล่าหรือมีสิทธิ ให้ตรวจสอบ record ต่อไป
            Else
                MessageBox.Show(Me.getMessage("คุณไม่มีสิทธิจัดการ Create Lists"), "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                BeginInvoke(New MethodInvoker(AddressOf unloadMe))
                Exit Sub
            End If
        End If
    End Sub

    Private Function getTypeName(typeid As CreateListType) As String

        ' The enum's integer value is bound as a string; for example, a value of 1 is sent as "1".
        strSQL = "select typename from lib_crltype where typeid=:TypeID "
        Dim db As New DbExecute
        Dim typename = db.GetResult(strSQL, New SQLParam(":TypeID", CInt(typeid).ToString, OracleDbType.Varchar2, 100))
        Dim errMsg = db.GetError
        ' The error is shown with its message code, and whatever GetResult returned is still used
        ' as the label text.
        If errMsg <> "" Then
            MessageBox.Show("11.2.1.1" & vbNewLine & errMsg, "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        End If

        Return typename

    End Function

#End Region

    Private Function getAllField() As List(Of Field)

        ' Keeps only fields with fieldstatus=1 that are linked to a table and to a type. The rows
        ' are sorted by list name, ignoring case.
        strSQL = "select tablefieldname, listfieldname, tablename, fieldid, fieldsql, fieldtype, typeid "
        strSQL &= "from lib_crlfield a, lib_crltable b, lib_crllinktable c "
        strSQL &= "where a.tableid=b.tableid and b.tableid=c.tableid and a.fieldstatus=1 "
        strSQL &= "order by lower(listfieldname)"

        Dim db As New DbExecute
        Dim dt As DataTable = db.GetRows(strSQL)
        If dt Is Nothing Then
            Dim errMsg = db.GetError
            If errMsg <> "" Then
                MessageBox.Show("11.2.2.1" & vbNewLine & errMsg, "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                Return Nothing
            End If
        End If
        ' fieldid and fieldtype are read as Decimal and typeid as Int16. Field(Of T) throws
        ' InvalidCastException if a column's DataTable type differs.
        Dim datas = From row In dt Select New Field With {.tableFieldName = row.Field(Of String)("tablefieldname"), .listFieldName = row.Field(Of String)("listfieldname"), .tableName = row.Field(Of String)("tablename"), .fieldID = row.Field(Of Decimal)("fieldid"), .fieldSQL = row.Field(Of String)("fieldsql"), .fieldType = row.Field(Of Decimal)("fieldtype"), .typeID = row.Field(Of Int16)("typeid")}

        Return datas.ToList

    End Function

    Private Function getAllCond() As List(Of Cond)

        ' The join with lib_crllinkcond yields one row per condition-field link, so a condition
        ' appears once for each field it applies to.
        strSQL = "select a.condtid, condtsymbol, a.condtvalue2, fieldid from lib_crlcondition a, lib_crllinkcond b where a.condtid=b.condtid"
        Dim db As New DbExecute
        Dim dt As DataTable = db.GetRows(strSQL)
        If dt Is Nothing Then
            Dim errMsg = db.GetError
            If errMsg <> "" Then
                MessageBox.Show("11.2.3.1" & vbNewLine & errMsg, "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                Return Nothing
            End If
        End If
        Dim datas = From row In dt Select New Cond With {.condID = row.Field(Of Int16)("condtid"), .condSymbol = row.Field(Of String)("condtsymbol"), .condValue2 = row.Field(Of Int16)("condtvalue2"), .fieldID = row.Field(Of Decimal)("fieldid")}

        Return datas.ToList

    End Function

    Private Sub setFieldDisplay()

        If _listtypeid = CreateListType.Bibliographic Then

            ' Only fields of this list type whose fieldType is 0 or 1 are listed; the string
            ' literals are converted for comparison with the numeric members.
            For Each field As Field In dtAllField.Where(Function(ByVal f As Field) f.typeID = CInt(_listtypeid).ToString And (f.fieldType = "0" Or f.fieldType = "1"))
                Dim item As New ListViewItem(field.listFieldName)
                ' The sub-item order (table field, table, field id, SQL) defines the column
                ' indexes that readers of these items rely on.
                item.SubItems.Add(field.tableFieldName)
                item.SubItems.Add(field.tableName)
                item.SubItems.Add(field.fieldID)
                item.SubItems.Add(field.fieldSQL)
                ' Select Case True takes the first prefix that matches; a table named V_BIB008A
                ' goes to lsv008, and any other name goes to the general list.
                Select Case True
                    Case field.tableName.StartsWith("V_BIBLEADER")
                        lsvLdr.Items.Add(item)
                    Case field.tableName.StartsWith("V_BIB008")
                        lsv008.Items.Add(item)
                    Case field.tableName.StartsWith("V_BIB007")
                        lsv007.Items.Add(item)
                    Case Else
                        lsvGen.Items.Add(item)
                End Select
            Next

            ' A width of -2 auto-sizes the first column to fit both its header and its contents.
            lsvLdr.Columns(0).Width = -2
            lsv008.Columns(0).Width = -2
            lsv007.Columns(0).Width = -2
            lsvGen.Columns(0).Width = -2

        ElseIf _listtypeid = CreateListType.Authority Then

            For Each field As Field In dtAllField.Where(Function(ByVal f As Field) f.typeID = CInt(_listtypeid).ToString And (f.fieldType = "0" Or f.fieldType = "1"))
                Dim item As New ListViewItem(field.listFieldName)
                item.SubItems.Add(field.tableFieldName)
                item.SubItems.Add(field.tableName)
                item.SubItems.Add(field.fieldID)
                item.SubItems.Add(field.fieldSQL)
                Select Case True
                    Case field.tableName.StartsWith("V_BIBLEADER")
                        lsvLdr.Items.Add(item)
                    Case field.tableName.StartsWith("V_BIB008")
                        lsv008.Items.Add(item)
                    Case field.tableName.StartsWith("V_BIB007")
                        lsv007.Items.Add(item)
                    Case Else
                        lsvGen.Items.Add(item)
                End Select

            Next

            lsvLdr.Columns(0).Width = -2
            lsv008.Columns(0).Width = -2
            lsv007.Columns(0).Width = -2
            lsvGen.Columns(0).Width = -2

            ' Authority fields are still sorted into the leader, 008 and 007 views, but those tabs
            ' are removed, so only the general tab stays visible.
            TabControl1.TabPages.Remove(tbpLdr)
            TabControl1.TabPages.Remove(tbp008)
            TabControl1.TabPages.Remove(tbp007)
        Else

            ' Other list types drop the MARC-specific tabs and put every matching field into the
            ' general list.
            TabControl1.TabPages.Remove(tbpLdr)
            TabControl1.TabPages.Remove(tbp008)
            TabControl1.TabPages.Remove(tbp007)

            For Each field As Field In dtAllField.Where(Function(ByVal f As Field) f.typeID = CInt(_listtypeid).ToString And (f.fieldType = "0" Or f.fieldType = "1"))

                Dim item As New ListViewItem(field.listFieldName)
                item.SubItems.Add(field.tableFieldName)
                item.SubItems.Add(field.tableName)
                item.SubItems.Add(field.fieldID)
                item.SubItems.Add(field.fieldSQL)
                lsvGen.Items.Add(item)
            Next
            lsvGen.Columns(0).Width = -2
        End If
    End Sub


End Class
