' Lets an administrator choose which budget units an officer may use. On load it fetches the
' officers who already hold unit roles into dtparthon and lists them. Picking an officer, by
' clicking, by text search or through the external Patron picker, reloads every budget unit and
' marks the officer's units with PremissFlag "1", and those rows are shown ticked. The
' ckCurrent/ckAll pair sets dataFlag, which decides whether units with unitstatus "0" are shown.
' Saving sends the ticked unit IDs and the current officer's ID to
' acqRecord.BudgetUnitRolePremiss.
Imports System.Reflection
Imports BelsaVik

Public Class FrmGrantUnit
    ''' <summary>
    ''' The one data-access object behind every query on this form and behind the save.
    ''' </summary>
    Private acqRecord As New ACQ_RECORD
    Private objClass As New AcqClass

    ''' <summary>
    ''' Filters the in-memory dtparthon by a username substring and rebuilds the officer grid; the
    ''' database is not queried again. The budget grid is not reloaded, so it keeps the previous
    ''' officer's units until a row is clicked.
    ''' </summary>
    Private Sub btOfficers_Click(sender As System.Object, e As System.EventArgs) Handles btOfficers.Click
        Try
            Dim dt As DataTable
            Dim wFilter As String = ""
            Dim wLike As String = ""
            Dim wParID As String = ""
            Dim wParName As String = ""
            Dim wPartnodeID As String = ""
            Dim wParStatus As String = ""
            Dim numRow As Integer = 0

            ' An empty box only moves focus back to it; the search still runs, with the pattern
            ' '%%', which lists every officer whose username is not null.
            If tbxParthon.Text.Length = 0 Then
                tbxParthon.Focus()
            Else
                wFilter = tbxParthon.Text
            End If

            ' The typed text goes through acqRecord.RepleceForFilter before it is placed inside
            ' the quoted Like pattern.
            Dim objSplitStr As String = acqRecord.RepleceForFilter(wFilter)
            wFilter = String.Format("username Like '%{0}%'", objSplitStr)
            ' The view is built over dtparthon, so officers added through the Patron picker can be
            ' found as well.
            Dim dtv As New DataView(dtparthon, wFilter, "", DataViewRowState.CurrentRows)

            dt = dtv.ToTable

            dgvParthon.Rows.Clear()

            If dt.Rows.Count <> 0 Then

                For Each dr As DataRow In dt.Rows
                    Dim numberRow As Integer = dgvParthon.Rows.Add
                    Dim objRow As DataGridViewRow = dgvParthon.Rows(numberRow)
                    objRow.Cells(ColParID.Name).Value = dr.Item("OFFICERID").ToString
                    objRow.Cells(ColParName.Name).Value = dr.Item("username").ToString
                Next
            End If
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Both grids stay empty unless at least one officer already has a unit role. BudgetUnit reads
    ''' dgvParthon.CurrentRow, so it has to run after the officer grid is filled.
    ''' </summary>
    Private Sub FrmGrantUnit_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load
        If GetOfficerHavePremiss() Then
            LoadOfficerHavePermiss()
            BudgetUnit()
        End If

    End Sub

#Region "LoadParthon"

    ''' <summary>
    ''' Officer list keyed by OFFICERID, shared by the text search and by the picker's duplicate
    ''' check.
    ''' </summary>
    Private Property dtparthon As New DataTable

    ''' <summary>
    ''' The primary key is set so that Rows.Find in btSParthon_Click can look up an officer ID. The
    ''' function returns False on an empty result or on any exception.
    ''' </summary>
    Private Function GetOfficerHavePremiss() As Boolean
        Try
            dtparthon = acqRecord.GetUnitRole
            Dim pk(0) As DataColumn
            pk(0) = dtparthon.Columns("OFFICERID")

            dtparthon.PrimaryKey = pk

            If dtparthon.Rows.Count <> 0 Then
                Return True
            Else
                Return False
            End If

        Catch ex As Exception
            Return False
        End Try

    End Function

    ''' <summary>
    ''' Appends rows without clearing the grid, so it expects an empty grid, as it is on first load.
    ''' </summary>
    Private Function LoadOfficerHavePermiss() As Boolean
        Try
            For Each dr As DataRow In dtparthon.Rows
                Dim numberRow As Integer = dgvParthon.Rows.Add
                Dim objRow As DataGridViewRow = dgvParthon.Rows(numberRow)
                objRow.Cells(ColParID.Name).Value = dr.Item("OFFICERID").ToString
                objRow.Cells(ColParName.Name).Value = dr.Item("username").ToString
            Next

            Return True
        Catch ex As Exception
            Return False
        End Try
    End Function
#End Region

#Region "LoadBudgetUnit"

    ''' <summary>
    ''' The non-short-circuit And means both loads always run, so dtBudgetUnitAll is fetched again
    ''' and every PremissFlag starts out null. When the officer holds no units, the Else branch
    ''' still displays the list, with every row unticked.
    ''' </summary>
    Private Function BudgetUnit() As Boolean

        If LoagBudgetUnit() And loagBudgetUnitByOfficer() Then

            If MathBudgetUnitandOfficer() Then
                DisplayBudgetUnit()
            End If
        Else
            DisplayBudgetUnit()
        End If


    End Function

    Private Property dtBudgetUnitAll As New DataTable


    ''' <summary>
    ''' Adds the PremissFlag column to each new copy of the table and keys the table on UNITID so
    ''' that MathBudgetUnitandOfficer can use Rows.Find.
    ''' </summary>
    Private Function LoagBudgetUnit() As Boolean
        Try

            dtBudgetUnitAll = acqRecord.GetUnitBudgetAll

            If dtBudgetUnitAll.Rows.Count <> 0 Then

                dtBudgetUnitAll.Columns.Add("PremissFlag", GetType(String))

                Dim pk(0) As DataColumn
                pk(0) = dtBudgetUnitAll.Columns("UNITID")


                dtBudgetUnitAll.PrimaryKey = pk

                Return True
            Else
                Return False
            End If

        Catch ex As Exception
            Return False
        End Try
    End Function

    Private Property dtUnitByOfficer As New DataTable
    Private Property dtUnitRole As New DataTable

    ''' <summary>
    ''' The officer comes from the officer grid's current row. With no current row the code throws,
    ''' and the function returns False.
    ''' </summary>
    Private Function loagBudgetUnitByOfficer() As Boolean
        Try
            Dim numindex As Integer = dgvParthon.CurrentRow.Index
            Dim officerID As String = dgvParthon.Rows(numindex).Cells(ColParID.Name).Value.ToString


            dtUnitByOfficer = acqRecord.GetUnitBudgetByOfficer(officerID)

            If dtUnitByOfficer.Rows.Count <> 0 Then
                Return True
            Else
                Return False
            End If

        Catch ex As Exception
            Return False
        End Try
    End Function

    ''' <summary>
    ''' For each unit the officer holds, the matching row in dtBudgetUnitAll is found and flagged
    ''' "1". A unit missing from the full list is ignored. Unflagged rows keep DBNull, whose
    ''' ToString is "".
    ''' </summary>
    Private Function MathBudgetUnitandOfficer() As Boolean
        Try

            For Each dr As DataRow In dtUnitByOfficer.Rows

                Dim drUnit As DataRow = dtBudgetUnitAll.Rows.Find(dr.Item("UNITID").ToString)

                If drUnit IsNot Nothing Then
                    drUnit.Item("PremissFlag") = "1"
                End If
            Next
            Return True
        Catch ex As Exception
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Rebuilds the unit grid from dtBudgetUnitAll by applying the visibility rules to each row.
    ''' </summary>
    Private Function DisplayBudgetUnit() As Boolean
        Try
            dgvBudgetUnit.Rows.Clear()
            For Each dr As DataRow In dtBudgetUnitAll.Rows

                ' A unit with status "0" that the officer does not hold is always hidden.
                If dr.Item("unitstatus").ToString = "0" And dr.Item("PremissFlag").ToString <> "1" Then
                    Continue For
                End If

                ' A unit with status "0" that the officer holds is shown only when dataFlag is 1.
                ' For example, with ckCurrent ticked, dataFlag is 0 and the unit is skipped. Units
                ' with any other status are always shown.
                If dr.Item("unitstatus").ToString = "0" And dr.Item("PremissFlag").ToString = "1" Then
                    If dataFlag = 0 Then
                        Continue For
                    Else
                        Debug.WriteLine(String.Format("{0} /Close/Permiss", dr.Item("unitid").ToString))
                    End If

                End If


                Dim numberRow As Integer = dgvBudgetUnit.Rows.Add
                Dim objRow As DataGridViewRow = dgvBudgetUnit.Rows(numberRow)

                ' Stored as a Boolean, as the toggle and select-all handlers store it (Mono draws
                ' the string "True" unticked). The save loop compares ToString with "True".
                objRow.Cells(ColckUnit.Name).Value = dr.Item("PremissFlag").ToString = "1"
                objRow.Cells(ColUnitID.Name).Value = dr.Item("unitid").ToString
                objRow.Cells(ColUnit.Name).Value = dr.Item("unitname").ToString
                objRow.Cells(ColBudget.Name).Value = dr.Item("budgetname").ToString

            Next


        Catch ex As Exception

        End Try
    End Function
#End Region

    ''' <summary>
    ''' Loads Patron.exe from the application's Patron folder by reflection and creates its
    ''' FrmPTSearch type only if that type implements ItfPatronSearch. It then shows the form
    ''' modally with sSearchType 1. When the user confirms, the officer's name is looked up, and the
    ''' officer is added to the grid and to dtparthon if not already there, then selected.
    ''' </summary>
    Private Sub btSParthon_Click(sender As System.Object, e As System.EventArgs) Handles btSParthon.Click
        Try

            Dim offID As String = ""
            Dim objName As String = ""

            If IO.File.Exists(My.Application.Info.DirectoryPath & "\Patron\Patron.exe") = True Then
                Dim APatronEXE As Assembly = Assembly.LoadFrom(My.Application.Info.DirectoryPath & "\Patron\Patron.exe")

                Dim DDCPatronType As Type = APatronEXE.GetType(APatronEXE.GetName.Name & ".FrmPTSearch")
                Dim implementsPatron As Boolean = GetType(ItfPatronSearch).IsAssignableFrom(DDCPatronType)

                If implementsPatron = True Then
                    Dim instancePatronForm As ItfPatronSearch = Activator.CreateInstance(DDCPatronType)
                    Using implementInterfaceControl As Form = instancePatronForm.getForm
                    instancePatronForm.sSearchType = 1

                    If implementInterfaceControl.ShowDialog = DialogResult.OK Then
                        'get name 
                        offID = instancePatronForm.sOfficerID
                        objName = acqRecord.FindmeberByOfficerOrUser(1, offID)

                        Dim drfind As DataRow
                        ' Find is skipped on an empty table, and drfind stays Nothing, so the
                        ' officer is added.
                        If dtparthon.Rows.Count <> 0 Then
                            drfind = dtparthon.Rows.Find(offID)
                        Else
                            drfind = Nothing
                        End If

                        If drfind Is Nothing Then
                            Dim numberRow As Integer = dgvParthon.Rows.Add
                            Dim objRow As DataGridViewRow = dgvParthon.Rows(numberRow)
                            objRow.Cells(ColParID.Name).Value = offID
                            objRow.Cells(ColParName.Name).Value = objName

                            Dim dr As DataRow = dtparthon.NewRow
                            dr.Item("OFFICERID") = offID
                            dr.Item("username") = objName

                            ' Adding the officer to dtparthon as well lets the text search find
                            ' them later.
                            dtparthon.Rows.Add(dr)

                        End If

                        ' Making the row current is what loagBudgetUnitByOfficer and btSave_Click
                        ' read to get the officer ID.
                        For Each ascRow As DataGridViewRow In dgvParthon.Rows
                            If ascRow.Cells(ColParID.Name).Value.ToString.Equals(offID) Then
                                dgvParthon.ClearSelection()
                                dgvParthon.CurrentCell = dgvParthon.Rows(ascRow.Index).Cells(ColParName.Name)
                                dgvParthon.Rows(ascRow.Index).Selected = True
                            End If
                        Next

                    End If
                    End Using
                End If

                ' offID stays "" when the dialog is cancelled or the type lacks the interface, and
                ' then the unit grid is left unchanged.
                If offID <> "" Then
                    BudgetUnit()
                End If
            Else
                MessageBox.Show("The system does not support the Patron module.", "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            End If
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' A click on the header row gives RowIndex -1, which throws and is swallowed, so no reload
    ''' takes place.
    ''' </summary>
    Private Sub dgvParthon_CellClick(sender As System.Object, e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgvParthon.CellClick
        Try
            dgvParthon.CurrentCell = dgvParthon.Rows(e.RowIndex).Cells(ColParName.Name)
            dgvParthon.Rows(e.RowIndex).Selected = True

            BudgetUnit()

        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' 0 hides units with status "0" even when the officer holds them, and 1 shows them. As an
    ''' Integer field it starts at 0.
    ''' </summary>
    Private dataFlag As Integer

    ''' <summary>
    ''' The two boxes keep each other opposite, because setting one raises the other's handler. A
    ''' single toggle can therefore call BudgetUnit twice.
    ''' </summary>
    Private Sub ckCurrent_CheckedChanged(sender As Object, e As System.EventArgs) Handles ckCurrent.CheckedChanged
        If ckCurrent.Checked = True Then
            dataFlag = 0
            ckAll.Checked = False

        Else
            ckAll.Checked = True
        End If

        BudgetUnit()

    End Sub

    Private Sub ckAll_CheckedChanged(sender As Object, e As System.EventArgs) Handles ckAll.CheckedChanged
        If ckAll.Checked = True Then
            dataFlag = 1
            ckCurrent.Checked = False
        Else
            ckCurrent.Checked = True
        End If

        BudgetUnit()

    End Sub

    ''' <summary>
    ''' Only units shown in the grid can be collected, so units hidden by the status filter never
    ''' reach the save call. The button is re-enabled both after success and after an error.
    ''' </summary>
    Private Sub btSave_Click(sender As System.Object, e As System.EventArgs) Handles btSave.Click
        Try
            Dim objYN As DialogResult = MessageBox.Show("Confirm Save?", "", MessageBoxButtons.YesNo)
            If objYN <> Windows.Forms.DialogResult.Yes Then
                Return
            End If

            btSave.Enabled = False

            Dim objListFlag As New ArrayList

            For Each dg As DataGridViewRow In dgvBudgetUnit.Rows

                If dg.Cells(ColckUnit.Name).Value.ToString.Equals("True") Then
                    objListFlag.Add(dg.Cells(ColUnitID.Name).Value.ToString)
                End If

            Next

            Dim numindex As Integer = dgvParthon.CurrentRow.Index
            Dim officerID As String = dgvParthon.Rows(numindex).Cells(ColParID.Name).Value.ToString

            acqRecord.BudgetUnitRolePremiss(officerID, objListFlag)

            MessageBox.Show("Save Setting Complete")

            btSave.Enabled = True


        Catch ex As Exception
            btSave.Enabled = True
            MessageBox.Show(ex.Message, "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        End Try
    End Sub

    ''' <summary>
    ''' Column index 1 is taken to be the tick column, and its value is flipped on mouse up.
    ''' Convert.ToBoolean of an empty value gives False, so an empty cell becomes True.
    ''' </summary>
    Private Sub dgvBudgetUnit_CellMouseUp(sender As Object, e As System.Windows.Forms.DataGridViewCellMouseEventArgs) Handles dgvBudgetUnit.CellMouseUp
        If e.RowIndex >= 0 AndAlso e.ColumnIndex = 1 Then

            If Convert.ToBoolean(Me.dgvBudgetUnit.Rows(e.RowIndex).Cells(ColckUnit.Name).Value) Then
                dgvBudgetUnit.Rows(e.RowIndex).Cells(ColckUnit.Name).Value = False
            Else
                dgvBudgetUnit.Rows(e.RowIndex).Cells(ColckUnit.Name).Value = True
            End If

        End If
    End Sub

    ''' <summary>
    ''' Sets the tick on every displayed row. Only the grid changes, not PremissFlag, so any reload
    ''' throws the change away unless it is saved first.
    ''' </summary>
    Private Sub cbAll_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles cbAll.CheckedChanged

        If cbAll.Checked Then
            For Each dg As DataGridViewRow In dgvBudgetUnit.Rows

                dg.Cells(ColckUnit.Name).Value = True

            Next
        Else
            For Each dg As DataGridViewRow In dgvBudgetUnit.Rows

                dg.Cells(ColckUnit.Name).Value = False

            Next
        End If

    End Sub

    ''' <summary>
    ''' Enter runs the same in-memory search as the button and shows a wait cursor while it works.
    ''' </summary>
    Private Sub tbxParthon_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles tbxParthon.KeyDown
        Select Case e.KeyCode
            Case Keys.Enter
                Me.Cursor = Cursors.WaitCursor
                btOfficers_Click(sender, e)
                Me.Cursor = Cursors.Default
        End Select
    End Sub
End Class
