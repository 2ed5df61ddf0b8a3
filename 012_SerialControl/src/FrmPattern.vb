' Shows the 853 patterns stored in lib_srltaglist for one holding, and lets the user pick, add,
' edit or delete one. The constructor loads the title header and fills the grid, marking the row
' whose line number was passed in as current. Each action works on the first row whose checkbox
' (column 0) is ticked. Inserts read the staged Indicator1, Indicator2 and Subfield fields. After
' any change the grid is reloaded from the database. A caller that gets DialogResult OK reads
' getLine for the chosen line number.
Imports BelsaVik
Imports Oracle.ManagedDataAccess.Client

Public Class FrmPattern

    Private Const formID As Integer = 37
    Dim Hold As String
    Dim linenumber As Integer
    ''' <summary>
    ''' Stays 0 unless SelectPt picks a row whose line number differs from the one passed to the
    ''' constructor.
    ''' </summary>
    Dim NewLine As Integer = 0  ' return line when select patern 853
    Dim strSQL As String
    ''' <summary>
    ''' Text shown in place of the MARC subfield delimiter Chr(31) when patterns are displayed.
    ''' </summary>
    Dim SubfieldCode As String = Library.LibConfig.SubfieldCode

    Dim dset As New DataSet
    Dim adapter As OracleDataAdapter
    Dim dtable As DataTable
    Dim drow, drow1 As DataRow
    Dim drowarr() As DataRow
    Dim dbuilder As OracleCommandBuilder

    Dim comm As OracleCommand
    Dim DR, DR1 As OracleDataReader
    ''' <summary>
    ''' Helper used for pattern loading, usage checks, line-number generation and subfield
    ''' conversion.
    ''' </summary>
    Dim FC As New SRLFunction

    ''' <summary>
    ''' Staged values that AddTag inserts; NewPt and EditPt must set all three before calling it.
    ''' </summary>
    Dim Subfield, Indicator1, Indicator2 As String

    ''' <summary>
    ''' Hold must be assigned before loadHeader, and linenumber before loadData, because loadData
    ''' greys and pre-ticks the row matching linenumber.
    ''' </summary>
    Public Sub New(ByVal holding As String, ByVal line As Integer)

        ' This call is required by the designer.
        InitializeComponent()

        Hold = holding

        loadHeader(Hold)

        linenumber = line
        loadData()
    End Sub

    ''' <summary>
    ''' Read by the caller after the dialog closes with OK.
    ''' </summary>
    Public ReadOnly Property getLine As Integer
        Get
            Return NewLine
        End Get

    End Property

    Private Sub loadHeader(ByVal Hold As String)

        ' Single quotes in the holding id are doubled, so an id like A'1 becomes A''1 inside the
        ' literal; the join yields the title of the holding's bibliographic record.
        strSQL = "select a.bibid,a.title from lib_bibinfo a ,lib_srlmarcholding b where holdingid='" & Replace(Hold, "'", "''") & "'" _
                    & " and a.bibid=b.bibid "
        Dim dbExec As New Database.DbExecute
        Dim dtt As New DataTable
        dtt = dbExec.GetRows(strSQL)

        ' GetRows returning Nothing with an empty error text is treated as "no record", so the
        ' grid stays unchanged; any error text is shown with the formID-based code.
        If dtt Is Nothing Then
            Dim strError As String = dbExec.GetError
            If strError = "" Then     ' No Recode
                Return
            Else       ' Error
                Dim msgStr As String
                msgStr = String.Format("{0}.{1}.{2}.{3}", "05", formID, 1, "1")
                MessageBox.Show(msgStr & vbCrLf & strError, "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                Return
            End If
        End If

        dgvHeader.Rows.Clear()

        ' Only the first matching row is used for the header.
        If dtt.Rows.Count = 0 Then Return
        Dim headerRow As DataRow = dtt.Rows(0)

        ' The header label is English only when the culture is exactly "en" (case-insensitive);
        ' any other culture gets the Thai label.
        Select Case (LocalSettings.Default.SysCulture.ToLower = "en")
            Case True   ' english Culture
                dgvHeader.Rows.Add("Title", headerRow("title").ToString)

            Case Else   ' thai Culture
                dgvHeader.Rows.Add("ชื่อเรื่อง", headerRow("title").ToString)

        End Select
    End Sub

    Private Sub AddTag()

        ' The tag id is fixed to 853; every other value is bound from the staged fields.
        strSQL = "insert into lib_srltaglist(holdingid, tagid, indicator1, indicator2, subfield, linenumber) "
        strSQL &= "values(:holdingid, '853', :indicator1, "
        strSQL &= ":indicator2, :subfield, :linenumber)"
        Dim dbExec As New Database.DbExecute
        dbExec.OpenConn()
        Try
            comm = New OracleCommand(strSQL, dbExec.Conn)
            ' Oracle commands bind parameters by position unless BindByName is set; here they are
            ' added by name.
            comm.BindByName = True
            comm.Parameters.Add("holdingid", Hold)
            comm.Parameters.Add("indicator1", Indicator1)
            comm.Parameters.Add("indicator2", Indicator2)
            comm.Parameters.Add("subfield", FC.Disp2Marc("853", Subfield))
            ' The line number comes from FC.genNewLine rather than from any existing row, so an
            ' edited pattern is re-inserted under whatever number that call returns.
            comm.Parameters.Add("linenumber", FC.genNewLine(Hold))
            comm.ExecuteNonQuery()
        Finally
            ' comm is a class field shared with DelTag; it is disposed here and the connection
            ' closed even when the insert throws.
            If comm IsNot Nothing Then comm.Dispose()
            dbExec.CloseConn()
        End Try
    End Sub

    Private Sub DelTag(ByVal line As Integer)

        strSQL = "delete "
        strSQL &= "from lib_srltaglist "
        ' line is an Integer, so only digits are concatenated into the SQL; the holding id is
        ' bound as a parameter.
        strSQL &= "where holdingid=:holdingid and linenumber=" & line
        Dim dbExec As New Database.DbExecute
        dbExec.OpenConn()
        Try
            comm = New OracleCommand(strSQL, dbExec.Conn)
            comm.Parameters.Add("holdingid", Hold)
            comm.ExecuteNonQuery()
        Finally
            If comm IsNot Nothing Then comm.Dispose()
            dbExec.CloseConn()
        End Try
    End Sub

    ''' <summary>
    ''' Column layout: 0 selection checkbox, 1 tag, 2 and 3 indicators, 4 display pattern, 5 line
    ''' number. With linenumber = 2, the row whose line number is "2" is greyed and ticked.
    ''' </summary>
    Private Sub loadData()
        Dim i As Integer = 0

        dtgPattern.Rows.Clear()
        For Each patternRow As DataRow In FC.LoadPattern(Hold).Tables("loadpettern").Rows
            With dtgPattern
                .Rows.Add(1)
                .Rows(i).Cells(1).Value = patternRow("tagid").ToString
                .Rows(i).Cells(2).Value = patternRow("indicator1").ToString
                .Rows(i).Cells(3).Value = patternRow("indicator2").ToString
                ' Stored patterns hold Chr(31) delimiters, which are swapped for SubfieldCode so
                ' the user sees a readable marker.
                .Rows(i).Cells(4).Value = patternRow("patt").ToString.Replace(Chr(31), SubfieldCode).ToString
                .Rows(i).Cells(5).Value = patternRow("linenumber").ToString
                If CInt(.Rows(i).Cells(5).Value) = linenumber Then
                    .Rows(i).DefaultCellStyle.ForeColor = Color.Gray
                End If
                If CInt(.Rows(i).Cells(5).Value) = linenumber Then
                    .Rows(i).Cells(0).Value = True
                End If
                i = i + 1

            End With
        Next
    End Sub

    ''' <summary>
    ''' Picking the current pattern just closes the form with NewLine still 0; picking another
    ''' stores its line number and sets DialogResult OK, which closes the modal form. With no row
    ''' ticked nothing happens.
    ''' </summary>
    Private Sub SelectPt()
        For Each tRow As DataGridViewRow In dtgPattern.Rows
            If CBool(tRow.Cells(0).Value) Then
                If Not (linenumber = CInt(tRow.Cells(5).Value)) Then
                    NewLine = CInt(tRow.Cells(5).Value)
                    DialogResult = Windows.Forms.DialogResult.OK
                    Exit For
                Else
                    Me.Close()
                End If
            End If
        Next

    End Sub

    ''' <summary>
    ''' "No" opens FrmPatternTag for a new pattern; any other answer searches existing 853 patterns,
    ''' whose result carries no indicators, so both indicators are inserted blank.
    ''' </summary>
    Private Sub NewPt()
        Dim pop As New FrmPatternTag(Hold, 853)

        Select Case MessageBox.Show("ต้องการใช้รูปแบบเขตข้อมูล 853 ที่มีอยู่แล้วหรือไม่", "", MessageBoxButtons.YesNo, MessageBoxIcon.Question)
            Case Windows.Forms.DialogResult.No
                If pop.ShowDialog = Windows.Forms.DialogResult.OK Then
                    Indicator1 = pop.Indicator1.ToString
                    Indicator2 = pop.Indicator2.ToString
                    Subfield = pop.Data.ToString
                    AddTag()
                    dtgPattern.Rows.Clear()
                    loadData()
                End If

            Case Else
                Dim pop1 As New FrmExistPattern(Hold, 853, BelsaVik.SerialMode.Search)
                If pop1.ShowDialog = Windows.Forms.DialogResult.OK Then
                    Indicator1 = ""
                    Indicator2 = ""
                    Subfield = pop1.Data.ToString
                    AddTag()
                    dtgPattern.Rows.Clear()
                    loadData()
                End If
        End Select

    End Sub


    ''' <summary>
    ''' Patterns that FC.isPtUse reports as in use cannot be edited. Otherwise the editor opens
    ''' prefilled from the grid. Whether it is confirmed or cancelled, the old row is deleted and a
    ''' new one inserted from the staged values.
    ''' </summary>
    Private Sub EditPt()
        For Each tRow As DataGridViewRow In dtgPattern.Rows
            If CBool(tRow.Cells(0).Value) Then
                If Not (FC.isPtUse(Hold, CStr(tRow.Cells("ColLine").Value))) Then
                    Dim pop As New FrmPatternTag(Hold, 853)
                    pop.Indicator1 = CStr(tRow.Cells(2).Value)
                    pop.Indicator2 = CStr(tRow.Cells(3).Value)
                    pop.Data = CStr(tRow.Cells(4).Value)

                    If pop.ShowDialog = Windows.Forms.DialogResult.OK Then
                        Indicator1 = pop.Indicator1.ToString
                        Indicator2 = pop.Indicator2.ToString
                        Subfield = pop.Data.ToString

                    Else
                        ' On cancel the grid's display values are staged again, so the pattern is
                        ' still re-inserted through Disp2Marc under a new line number.
                        Indicator1 = CStr(tRow.Cells(2).Value)
                        Indicator2 = CStr(tRow.Cells(3).Value)
                        Subfield = CStr(tRow.Cells(4).Value)
                    End If

                    ' Delete runs before the insert; the loop stops after the first edited row.
                    DelTag(CInt(tRow.Cells(5).Value))
                    AddTag()
                    dtgPattern.Rows.Clear()
                    loadData()
                    Exit For

                Else
                    MessageBox.Show(getMessage("ไม่สามารถแก้ไขได้ เนื่องจากรูปแบบดังกล่าวมีการใช้งานอยู่", _
                        New Object() {"", MessageBoxButtons.OK, MessageBoxIcon.Exclamation}))
                End If
            End If
        Next

    End Sub

    ''' <summary>
    ''' Only the first ticked row is considered; Exit For runs whether the row was deleted, kept or
    ''' in use.
    ''' </summary>
    Private Sub DelPt()
        For Each tRow As DataGridViewRow In dtgPattern.Rows
            If CBool(tRow.Cells(0).Value) Then
                If Not (FC.isPtUse(Hold, CStr(tRow.Cells("ColLine").Value))) Then
                    Select Case MessageBox.Show("ท่านต้องการลบรูปแบบการลงทะเบียนนี้ใช่หรือไม่", "", _
                                MessageBoxButtons.YesNo, MessageBoxIcon.Question)
                        Case Windows.Forms.DialogResult.Yes
                            DelTag(CInt(tRow.Cells(5).Value))
                            dtgPattern.Rows.Clear()
                            loadData()

                    End Select
                Else
                    MessageBox.Show(getMessage("ไม่สามารถลบได้ เนื่องจากรูปแบบดังกล่าวมีการใช้งานอยู่", _
                       New Object() {"", MessageBoxButtons.OK, MessageBoxIcon.Exclamation}))
                End If
                Exit For
            End If
        Next

    End Sub

    Private Sub CloseForm()
        DialogResult = Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub
#Region " Grid "
    ''' <summary>
    ''' Clears every checkbox and then ticks the clicked row, so the actions see a single chosen
    ''' row.
    ''' </summary>
    Private Sub dtgPattern_CellContentClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dtgPattern.CellContentClick

        With dtgPattern
            If .Rows.Count = 1 Then Return

            For Each gridRow As DataGridViewRow In dtgPattern.Rows
                gridRow.Cells(0).Value = False
            Next

            If CBool(.CurrentRow.Cells(0).Value) Then
                .CurrentRow.Cells(0).Value = False
            Else
                .CurrentRow.Cells(0).Value = True
            End If

        End With

    End Sub

#End Region
#Region " Button "
    ''' <summary>
    ''' Buttons and context-menu items route to the same routines.
    ''' </summary>
    Private Sub cmdSelect_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSelect.Click
        SelectPt()

    End Sub

    Private Sub cmdCreate_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdCreate.Click
        NewPt()

    End Sub

    Private Sub cmdCancle_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdCancle.Click
        CloseForm()
    End Sub

    Private Sub cmdDelete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdDelete.Click

        DelPt()

    End Sub

    Private Sub cmdEdit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdEdit.Click
        EditPt()
    End Sub
#End Region

    ''' <summary>
    ''' A right-click moves the current cell and ticks that row, so the context-menu actions act on
    ''' the row under the mouse; header clicks (RowIndex -1) are ignored.
    ''' </summary>
    Private Sub dtgPattern_CellMouseDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellMouseEventArgs) Handles dtgPattern.CellMouseDown
        If dtgPattern.Rows.Count = 0 Then
            Exit Sub
        End If
        If e.Button = Windows.Forms.MouseButtons.Right Then
            If Not e.RowIndex = -1 Then
                dtgPattern.CurrentCell = dtgPattern.Rows(e.RowIndex).Cells(e.ColumnIndex)
                For Each gridRow As DataGridViewRow In dtgPattern.Rows
                    gridRow.Cells(0).Value = False
                Next
                dtgPattern.CurrentRow.Cells(0).Value = True
            End If
        End If
    End Sub
    ''' <summary>
    ''' Holds the most recent text editing control, which is made read-only when it is shown.
    ''' </summary>
    Private _EditingControl As DataGridViewTextBoxEditingControl

    ''' <summary>
    ''' Grid text cells can be entered but not typed into; changes go only through the pattern
    ''' dialogs.
    ''' </summary>
    Private Sub dtgPattern_EditingControlShowing(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewEditingControlShowingEventArgs) Handles dtgPattern.EditingControlShowing
        _EditingControl = TryCast(e.Control, DataGridViewTextBoxEditingControl)
        _EditingControl.ReadOnly = True
    End Sub

    Private Sub tmiSelect_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tmiSelect.Click
        SelectPt()
    End Sub

    Private Sub tmiCreate_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tmiCreate.Click
        NewPt()
    End Sub

    Private Sub tmiEdit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tmiEdit.Click
        EditPt()
    End Sub

    Private Sub tmiDel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tmiDel.Click
        DelPt()
    End Sub

    Private Sub tmiClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tmiClose.Click
        CloseForm()
    End Sub

End Class
