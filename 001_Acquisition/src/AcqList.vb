''' <summary>
''' What the part's acquisition item lists share: the filter combos with their "9999" (all) entry,
''' and a page of Resource.QueryAcqItem rows shown in a grid whose columns are named after the
''' row's fields (ColitemTitle, Colupid, ...).
''' </summary>
Module AcqList

    Private ReadOnly Fields As New Dictionary(Of String, String)(StringComparer.OrdinalIgnoreCase) From {
        {"ColNo", ""}, {"ColPRIO", "PRIONAME"}, {"ColACQBIBID", "acqbibid"}, {"ColACQITEMID", "acqitemid"}, {"ColPic", "complete"},
        {"ColRepeatNote", "repeat"}, {"ColComplete", "ToolTip"}, {"ColCompleteComment", "CompleteComment"}, {"ColitemTitle", "itemTitle|title"},
        {"ColISBN", "isbn"}, {"ColVDNAME", "publisher"}, {"ColYEAR", "year"}, {"ColEDITION", "edition"}, {"Colquantity", "quantity"},
        {"ColPRICE", "price"}, {"Coldiscount", "discount"}, {"Colnetprice", "netprice"}, {"Colusersuggest", "usersuggest"},
        {"Coluser", "usersuggest"}, {"Colunitname", "unitname"}, {"Colexpand", "expand"},
        {"Colupid", "upid"}, {"Collocationid", "locationid"}, {"Colpatronid", "patronid"}, {"Colstatus", "pcsdetailthai"},
        {"Colprocessid", "processid"}, {"Colbookshop", "bookshopname"}, {"Colbookshopid", "bookshop"}, {"Collangcode", "langcode"}, {"ColFreq", "freqdesc"}, {"ColREGID", "regid"},
        {"Colbibid", "bibid"}, {"Colvdid", "vdid"}}

    ''' <summary>
    ''' Binds a filter combo to a lookup, adding the "all" entry 9999 and selecting it.
    ''' </summary>
    Public Sub BindAll(ByVal cmb As ComboBox, ByVal dt As DataTable, ByVal valueMember As String, ByVal displayMember As String, ByVal allText As String)
        If dt Is Nothing Then dt = New DataTable
        If Not dt.Columns.Contains(valueMember) Then dt.Columns.Add(valueMember)
        If Not dt.Columns.Contains(displayMember) Then dt.Columns.Add(displayMember)
        Dim dr As DataRow = dt.NewRow
        dr(valueMember) = "9999"
        dr(displayMember) = allText
        dt.Rows.Add(dr)
        cmb.DataSource = dt
        cmb.DisplayMember = displayMember
        cmb.ValueMember = valueMember
        SelectValue(cmb, "9999")
    End Sub

    Public Function Value(ByVal cmb As ComboBox) As String
        If cmb.SelectedValue Is Nothing Then Return "9999"
        Return cmb.SelectedValue.ToString
    End Function

    Public Function Rows(ByVal sql As String) As DataTable
        Dim dt As DataTable = New BelsaVik.Database.DbExecute().GetRows(sql)
        If dt Is Nothing Then dt = New DataTable
        Return dt
    End Function

    ''' <summary>
    ''' The titles the officers suggested for one process status or a list of them, for the
    ''' suggester filter (PATRONID, USERSUGGEST).
    ''' </summary>
    Public Function Patrons(ByVal status As String) As DataTable
        Return New Policy().QueryPatronSearch(status, False)
    End Function

    ''' <summary>
    ''' Shows rows first..last of dt (QueryAcqItem's, one per title and budget unit) in the grid:
    ''' repeat and expand are worked out and blank amounts shown as 0.00.
    ''' </summary>
    Public Sub ShowRows(ByVal dgv As DataGridView, ByVal dt As DataTable, ByVal first As Integer, ByVal last As Integer)
        dgv.Rows.Clear()
        If dt Is Nothing Then Exit Sub
        For Each c As String In New String() {"repeat", "expand"}
            If Not dt.Columns.Contains(c) Then dt.Columns.Add(c, GetType(String))
        Next
        For i As Integer = first To Math.Min(last, dt.Rows.Count - 1)
            Dim r As DataRow = dt.Rows(i)
            If dt.Columns.Contains("repeatflag") Then r("repeat") = If(r("repeatflag").ToString = "1", "ซ้ำ", "ไม่ซ้ำ")
            If dt.Columns.Contains("quantity") AndAlso IsNumeric(r("quantity")) Then r("expand") = If(CInt(r("quantity")) > 1, "1", "0")
            Dim values(dgv.Columns.Count - 1) As Object
            For Each col As DataGridViewColumn In dgv.Columns
                Dim field As String = Nothing
                If col.Name = "ColCheck" OrElse col.Name = "Colcheck" Then
                    values(col.Index) = False
                ElseIf col.Name = "ColNo" Then
                    values(col.Index) = (i + 1).ToString
                ElseIf Fields.TryGetValue(col.Name, field) AndAlso field.Split("|"c).Any(Function(f) dt.Columns.Contains(f)) Then
                    field = field.Split("|"c).First(Function(f) dt.Columns.Contains(f))
                    If TypeOf col Is DataGridViewImageColumn Then
                        values(col.Index) = If(TypeOf r(field) Is Image, r(field), Nothing)
                    ElseIf field = "price" OrElse field = "discount" OrElse field = "netprice" Then
                        values(col.Index) = If(IsNumeric(r(field)), CDbl(r(field)), 0).ToString("#,##0.00")
                    Else
                        values(col.Index) = r(field).ToString
                    End If
                ElseIf TypeOf col Is DataGridViewImageColumn Then
                    values(col.Index) = Nothing
                Else
                    values(col.Index) = ""
                End If
            Next
            dgv.Rows.Add(values)
        Next
    End Sub
End Module
