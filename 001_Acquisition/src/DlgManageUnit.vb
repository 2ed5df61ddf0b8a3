' Dialog for editing the tree of units under one budget and for posting budget movements against a
' selected unit. The constructor stores the budget id, code and name. On load, the budget's unit
' rows are read once into dtUnit and built into a tree: the root row comes first and its children
' are added recursively. If there are no rows, a single unsaved placeholder is created instead.
' Each node carries its state in the image index (0 means not yet in the database, 1 and 2 mean a
' saved unit with status "0" or "1"), and its Tag holds the database unit id once saved. Selection
' events copy the chosen unit into the text boxes, and the add, cut and transfer buttons open
' sub-dialogs and then reload the unit's balances.
Imports BelsaVik
Imports Oracle.ManagedDataAccess.Client

Public Class DlgManageUnit
    Inherits _inheritForm
    Dim objClass As New AcqClass
    ''' <summary>
    ''' Used as the second part of the dotted error codes shown in message boxes.
    ''' </summary>
    Dim formID As Integer = FunctionFormID._DlgManageUnit


    ''' <summary>
    ''' Set only through their backing fields in the constructor and read as the budget context for
    ''' every database call.
    ''' </summary>
    Private Property BUDGETID() As String
    Private Property BUDGETCoDE() As String
    Private Property BUDGETName() As String

    Public Sub New(ByVal budgetid As String, ByVal budgetcode As String, ByVal budgetname As String)
        InitializeComponent()
        Me._BUDGETID = budgetid
        Me._BUDGETCoDE = budgetcode
        Me._BUDGETName = budgetname
        Me.tbxBudgetName.Text = budgetname
    End Sub

    Private Sub DlgManageUnit_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Call GetUnitByBudget()
    End Sub

    Private acqrecord As New ACQ_RECORD
    ''' <summary>
    ''' Despite the names, BeforeSelect keeps the node being selected in NodeBefore and the
    ''' previously selected node in NodeAfter. Both start as blank nodes whose empty Text means
    ''' "none yet".
    ''' </summary>
    Dim NodeBefore As New TreeNode
    Dim NodeAfter As New TreeNode
    ''' <summary>
    ''' Counts the placeholder roots made by NewUnit over the dialog's life and is never reset, so
    ''' successive placeholders are numbered 1, 2, and so on.
    ''' </summary>
    Dim nodeCount As Integer = 0
    ''' <summary>
    ''' Snapshot of the budget's units, read once at load. LoadUnit and ChildUnit filter it, and
    ''' later saves or deletes do not refresh it.
    ''' </summary>
    Private dtUnit As New DataTable
    Private _NodeSelecttag As String = ""
    Private _NodeSelecttext As String = ""
    Private _NodeParenttext As String = ""
    Private _NodeParenttag As String = ""
    ''' <summary>
    ''' Lock value ("0" or "1") that CBS_Click and Tfer_Click write back after locking the unit for
    ''' their own transaction.
    ''' </summary>
    Private LockUnitStateBefore As String = ""

    Private Sub GetUnitByBudget()
        Try
            ' A null or empty result gives a blank placeholder root to fill in; otherwise the
            ' stored tree is rebuilt.
            dtUnit = acqrecord.GetUnutByBudgetID(BUDGETID)
            If dtUnit Is Nothing OrElse dtUnit.Rows.Count = 0 Then
                Call NewUnit()
            Else
                Call LoadUnit()
            End If
        Catch ex As Exception
            ' Error code format is "06.<form id>.<function id>.1", followed by the exception text
            ' on a new line.
            MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "06", formID, FunctionFormID.Fu_GetUnitByBudget, 1) _
                            & vbCrLf & ex.Message, "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        End Try
    End Sub

    Private Sub NewUnit()
        NodeUnit.Nodes.Clear()
        NodeUnit.ImageList = imgIcon
        nodeCount += 1
        ' The constructor's text is overwritten on the next line. Image index 0 marks the node as
        ' unsaved. With budget code "B01", the first call gives Text "B01-1" and Tag "1".
        Dim newnode As New TreeNode(String.Format("{0}{1}", BUDGETCoDE, nodeCount), 0, 0)
        newnode.Text = String.Format("{0}-{1}", BUDGETCoDE, nodeCount)
        tbxUnitName.Text = String.Format("{0}-{1}", BUDGETCoDE, nodeCount)
        newnode.Tag = String.Format("{0}", nodeCount)
        NodeUnit.Nodes.Add(newnode)
        ' Selected, as LoadUnit selects the first unit: Mono's tree selects none by itself, and the
        ' unit buttons act on the selected node.
        NodeUnit.SelectedNode = newnode
    End Sub
    Private Sub LoadUnit()
        Dim sorted As Boolean = False
        Dim Dataview As DataView
        Dim newnode As New TreeNode
        Dim getUnit As String = ""
        NodeUnit.Nodes.Clear()
        NodeUnit.ImageList = imgIcon
        Dim nodeNoIcon As Integer
        Dim getUnitID As String = ""
        Try
            ' Only the first row with no parent is used as the root, so a budget is shown with a
            ' single top node.
            getUnit = "PARENTUNIT IS NULL"
            Dataview = New DataView(dtUnit, getUnit, "", DataViewRowState.CurrentRows)
            If Dataview.Count <> 0 Then
                ' Status "0" uses icon 1 and any other status uses icon 2, the same mapping
                ' ChildUnit and the save code use.
                If Dataview.Item(0).Row.Item("UNITSTATUS").ToString = "0" Then
                    nodeNoIcon = 1
                Else
                    nodeNoIcon = 2
                End If
                newnode = New TreeNode(String.Format("{0}", Dataview.Item(0).Row.Item("UNITNAME").ToString),
                                       nodeNoIcon,
                                       nodeNoIcon)
                newnode.Text = Dataview.Item(0).Row.Item("UNITNAME").ToString
                newnode.Tag = Dataview.Item(0).Row.Item("UNITID").ToString
                getUnitID = Dataview.Item(0).Row.Item("UNITID").ToString
                NodeUnit.Nodes.Add(newnode)
            End If
            ' Fills the whole subtree below the root from the same dtUnit snapshot.
            Call ChildUnit(newnode, getUnitID)
            With NodeUnit.Nodes
                If .Count > 0 Then
                    ' Selecting the root fires BeforeSelect and AfterSelect, which load its
                    ' details into the text boxes.
                    NodeUnit.SelectedNode = .Item(0)
                    If NodeUnit.Nodes.Item(0).IsExpanded = False Then NodeUnit.Nodes.Item(0).Expand()
                End If
            End With

        Catch ex As Exception
            MessageBox.Show(ex.Message, "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        End Try
    End Sub

    ''' <summary>
    ''' Adds every row whose parent is RefUnitid under node, recursing depth-first so each child's
    ''' own children follow it. Returns the id of the last child added at this level, or "" when
    ''' there are none; LoadUnit ignores the result.
    ''' </summary>
    Private Function ChildUnit(ByVal node As TreeNode, ByVal RefUnitid As String) As String
        Dim Dataview As New DataView
        Dim nodeNoIcon As Integer
        Dim getUnitID As String = ""
        ' The id is inserted unquoted into the RowFilter, e.g. "PARENTUNIT = 15".
        Dim getUnit As String = String.Format("PARENTUNIT = {0}", RefUnitid)
        Dataview = New DataView(dtUnit, getUnit, "", DataViewRowState.CurrentRows)
        If Dataview.Count <> 0 Then
            For Each irow As DataRowView In Dataview
                If irow.Row.Item("UNITSTATUS").ToString = "0" Then
                    nodeNoIcon = 1
                Else
                    nodeNoIcon = 2
                End If
                Dim item As New TreeNode(String.Format("{0}", irow.Row.Item("UNITNAME").ToString), nodeNoIcon, nodeNoIcon)
                item.Text = irow.Row.Item("UNITNAME").ToString
                item.Tag = irow.Row.Item("UNITID").ToString
                getUnitID = irow.Row.Item("UNITID").ToString
                node.Nodes.Add(item)
                Call ChildUnit(item, getUnitID)
            Next
        End If
        Return getUnitID
    End Function

    Private Sub NodeUnit_BeforeSelect(sender As Object, e As TreeViewCancelEventArgs) Handles NodeUnit.BeforeSelect
        Dim sendernode As TreeNode = e.Node
        ' Only the root may have budget added or cut. Row 0 of tableBudget is given 25 pixels for
        ' the root and collapsed to 0 for child units.
        If sendernode.Parent Is Nothing Then
            ABS.Visible = True 'เพิ่มงป
            CBS.Visible = True 'ตัดงป
            tableBudget.RowStyles.Item(0).Height = 25
        Else
            ABS.Visible = False
            CBS.Visible = False
            tableBudget.RowStyles.Item(0).Height = 0
        End If
        Dim cancel As Boolean = False
        If NodeBefore.Text = "" Then
            NodeBefore = sendernode
        Else
            ' Nodes are compared by Text, so moving between two units with the same name does not
            ' shift NodeBefore into NodeAfter.
            If NodeBefore.Text <> sendernode.Text Then
                NodeAfter = NodeBefore
                NodeBefore = sendernode
            End If
        End If

        If NodeAfter.Text <> "" Then

            ' The prompt appears only when the code box has text and the name box no longer
            ' matches the node being left, i.e. its name was edited.
            If tbxUnitCode.TextLength <> 0 Then
                If tbxUnitName.Text.ToString = NodeAfter.Text.ToString Then Exit Sub
                Dim ans As DialogResult = MessageBox.Show("ยังไม่ได้บันทึก Unit ต้องการบันทึกหรือไม่", "", MessageBoxButtons.YesNoCancel, MessageBoxIcon.Warning)
                If ans = Windows.Forms.DialogResult.Yes Then
                    ' SelectedNode still points at the node being left during BeforeSelect, so
                    ' this save writes that previous unit.
                    Call tbsSaveUnit_Click(sender, EventArgs.Empty)
                    cancel = False
                ElseIf ans = Windows.Forms.DialogResult.Cancel Then
                    ' Cancel keeps the old node selected and leaves its edited fields untouched.
                    e.Cancel = True
                    cancel = True
                End If
            End If
            If cancel = False Then
                ' On Yes or No, the previous unit's values are cleared before AfterSelect fills in
                ' the new one.
                tbxUnitCode.Clear()
                ckUnitState.Checked = False
                tbxUnitRootSum.Clear()
                tbxACTUAL.Clear()
                tbxAVAILABLE.Clear()
            End If
        End If

    End Sub

    Private Sub NodeUnit_AfterSelect(sender As Object, e As TreeViewEventArgs) Handles NodeUnit.AfterSelect
        ' NodeBefore is now the node being selected. Images other than 0 mean it is saved and its
        ' Tag is a database id that GetDetailUnit can look up.
        If NodeBefore.SelectedImageIndex <> 0 And NodeBefore.ImageIndex <> 0 Then
            cbbLock.Enabled = True
            GetDetailUnit(NodeBefore.Tag.ToString)
            ABS.Enabled = True
            CBS.Enabled = True
            Tfer.Enabled = True
        Else
            ABS.Enabled = False
            CBS.Enabled = False
            Tfer.Enabled = False
            Me.tbxAVAILABLE.Text = Format(0, "#,##0.00")
            Me.tbxACTUAL.Text = Format(0, "#,##0.00")
            Me.tbxUnitCode.Text = ""
            Me.ckUnitState.Checked = False
            ' The handler is detached while resetting the combo, so that
            ' cbbLock_SelectedIndexChanged does not call LockUnit for a node with no database id.
            RemoveHandler cbbLock.SelectedIndexChanged, AddressOf cbbLock_SelectedIndexChanged
            Me.cbbLock.SelectedIndex = 0
            AddHandler cbbLock.SelectedIndexChanged, AddressOf cbbLock_SelectedIndexChanged
            Me.icoLock.Image = My.Resources.Resources.Unlock32
            cbbLock.Enabled = False
        End If

        Dim nullparent As Boolean = False
        _NodeSelecttag = e.Node.Tag.ToString
        _NodeSelecttext = e.Node.Text
        ' FullPath joins names with the tree's default backslash separator, e.g. "Root\Child" is
        ' shown as "Root> Child".
        Me.lbUnitPath.Text = e.Node.FullPath.Replace("\", "> ")
        Dim pcode As String

        'เช็คดูว่า Node นี้ มี Parent หรือไม่   
        Try
            ' A root node has no Parent, so the access throws and nullparent becomes True; the
            ' parent fields then keep the values from an earlier selection.
            _NodeParenttext = e.Node.Parent.Text
            _NodeParenttag = e.Node.Parent.Tag.ToString
            nullparent = False
        Catch ex As Exception
            nullparent = True
        End Try

        pcode = "0"
        If pcode = "0" Then
            ' Overwrites the name from GetDetailUnit with the node text, which is also how an
            ' unsaved node's generated name reaches the box.
            Me.tbxUnitName.Text = _NodeSelecttext
        End If
    End Sub
    ''' <summary>
    ''' Loads one saved unit from the database into the form. It uses only the first row DetailUnit
    ''' returns.
    ''' </summary>
    Private Sub GetDetailUnit(ByVal UnitID As String)
        Dim dtt = acqrecord.DetailUnit(UnitID)
        ' The root sum is fetched for every unit but shown only for a root.
        Dim tender As String = acqrecord.GetUnitRootSum(dtt(0).Item("UNITID").ToString)
        Dim drr = dtt(0)
        tbxUnitCode.Text = drr.Item("UNITCODE").ToString
        tbxUnitName.Text = drr.Item("UNITNAME").ToString
        tbxBudgetName.Text = BUDGETName
        If drr.Item("UNITSTATUS").ToString = "1" Then ' status On is 1
            ' The checkbox is shown ticked when the status is "0", the inverse of the stored flag.
            ckUnitState.Checked = False
        Else
            ckUnitState.Checked = True
        End If
        'ต้องการให้ Unit Status = Lock  คือ เคยทำ Transaction แล้ว
        'ต้องการให้ Unit Status = Unlock คือ ยังไม่เคยทำ Transaction เลย 
        'เช็ค lock/unlock
        If drr.Item("UNITLOCK").ToString = "1" Then ' status on is 1
            ' Setting SelectedIndex in code fires cbbLock_SelectedIndexChanged, which writes the
            ' same lock value back to the unit.
            Me.cbbLock.SelectedIndex = 1
            Me.icoLock.Image = My.Resources.Resources.Lock32
        Else
            Me.cbbLock.SelectedIndex = 0
            Me.icoLock.Image = My.Resources.Resources.Unlock32
        End If
        Try
            ' A sum that CDec cannot parse falls to the catch and shows "0.00".
            If drr.Item("PARENTUNIT").ToString = "" Then
                Me.tbxUnitRootSum.Text = Format(CDec(tender), "#,##0.00")
            End If
        Catch ex As Exception
            Me.tbxUnitRootSum.Text = "0.00"
        End Try

        Try
            ' Formatting example: 1234567.5 becomes "1,234,567.50"; a blank or non-numeric balance
            ' makes CDec throw and shows "0.00".
            Me.tbxACTUAL.Text = Format(CDec(drr.Item("ACTUALBALANCE").ToString), "#,##0.00")
        Catch ex As Exception
            Me.tbxACTUAL.Text = ("0.00")
        End Try
        Try
            Me.tbxAVAILABLE.Text = Format(CDec(drr.Item("AVAILABLEAMOUNT").ToString), "#,##0.00")
        Catch ex As Exception
            Me.tbxAVAILABLE.Text = ("0.00")
        End Try

        ' CBS_Click restores this value in its Finally block after its temporary lock.
        LockUnitStateBefore = drr.Item("UNITLOCK").ToString ' เก็บค่าสถานะที่เคยเป็น
        drr = Nothing
    End Sub
    ''' <summary>
    ''' Adds an unsaved child (image 0) under the selected node and selects it, so it can be filled
    ''' in and saved.
    ''' </summary>
    Private Sub AddUnit_Click(sender As Object, e As EventArgs) Handles AddUnit.Click
        Dim node As TreeNode = Me.NodeUnit.SelectedNode
        Dim nodeCount As Integer
        Try
            ' The number is the child count plus one. If there is no selected node the access
            ' throws and the catch uses 1.
            nodeCount = node.Nodes.Count
            nodeCount += 1
        Catch ex As Exception
            nodeCount = 1
        End Try
        Dim newnode As New TreeNode(String.Format("{0}{1}", BUDGETCoDE, Me.nodeCount), 0, 0)
        ' With budget code "B01" and a parent whose Tag is "15" and which has 2 children, the new
        ' node gets Text "B01-153" and Tag "153".
        newnode.Text = String.Format("{0}-{1}{2}", BUDGETCoDE, node.Tag, nodeCount)
        newnode.Tag = String.Format("{0}{1}", node.Tag, nodeCount)
        node.Nodes.Add(newnode)

        With NodeUnit.Nodes
            If .Count > 0 Then
                ' Selecting the new node fires BeforeSelect, which may prompt to save the parent,
                ' and then AfterSelect, which clears the detail fields because the node is
                ' unsaved.
                NodeUnit.SelectedNode = newnode
                tbxUnitCode.Text = ""
            End If
        End With
        If node.IsExpanded() = False Then node.Expand() 'expand parent node when add new child

    End Sub

    ''' <summary>
    ''' Saves the selected node. A saved node (image not 0) is updated by its Tag id. An unsaved
    ''' node is inserted either as a child of a saved parent or as a root. A successful insert
    ''' replaces the temporary Tag with the returned database id.
    ''' </summary>
    Private Sub tbsSaveUnit_Click(sender As Object, e As EventArgs) Handles tbsSaveUnit.Click
        Dim strID As String
        Dim node As TreeNode = NodeUnit.SelectedNode
        Dim StrUnitcode As String = ""
        Dim StrUnitname As String = ""
        Dim saved As Boolean = False
        Try
            StrUnitcode = tbxUnitCode.Text.Trim
            StrUnitname = tbxUnitName.Text.Trim
            ' Both code and name must be non-blank after trimming; otherwise focus moves to the
            ' empty box and nothing is written.
            If StrUnitcode.Length = 0 Then
                tbxUnitCode.Focus()
                Exit Sub
            ElseIf StrUnitname.Length = 0 Then
                tbxUnitName.Focus()
                Exit Sub
            End If
            If node.SelectedImageIndex <> 0 And node.ImageIndex <> 0 Then 'update
                Dim R As String = ""
                ' A ticked box stores status "0" and an unticked box stores "1", matching how
                ' GetDetailUnit reads the flag back.
                If ckUnitState.Checked Then
                    R = "0"
                Else
                    R = "1"
                End If
                If acqrecord.UpdateUnit(StrUnitcode, StrUnitname, R, node.Tag.ToString) Then
                    node.Text = tbxUnitName.Text.Trim
                    saved = True
                    If R = "1" Then
                        ' The icon is switched to match the new status so later selections see the
                        ' node as saved.
                        node.ImageIndex = 2
                        node.SelectedImageIndex = 2
                    Else
                        node.ImageIndex = 1
                        node.SelectedImageIndex = 1
                    End If
                End If
            Else ' insert
                If node.Parent IsNot Nothing Then
                    ' A child can be inserted only once its parent is saved, because the parent's
                    ' Tag must be a real unit id.
                    If node.Parent.SelectedImageIndex <> 0 And node.Parent.ImageIndex <> 0 Then

                        If ckUnitState.Checked Then
                            strID = acqrecord.InsertUnit(StrUnitcode, StrUnitname, node.Parent.Tag.ToString, "0", BUDGETID) 'insert child Unit
                            ' An empty returned id means the insert did not happen, so the node
                            ' stays unsaved with image 0.
                            If strID.Length <> 0 Then
                                saved = True
                                ' From here the node's Tag is the database id used by updates,
                                ' deletes and lock changes.
                                node.Tag = strID
                                node.Text = StrUnitname
                                node.ImageIndex = 1
                                node.SelectedImageIndex = 1
                            End If
                        Else
                            strID = acqrecord.InsertUnit(StrUnitcode, StrUnitname, node.Parent.Tag.ToString, "1", BUDGETID) 'insert child Unit
                            If strID.Length <> 0 Then
                                saved = True
                                node.Tag = strID
                                node.Text = StrUnitname
                                node.ImageIndex = 2
                                node.SelectedImageIndex = 2
                            End If

                        End If

                    Else
                        MsgBox("Please Save Parent Node")
                    End If
                Else
                    Dim R As String = ""
                    If ckUnitState.Checked Then
                        R = "0"
                        node.ImageIndex = 1
                        node.SelectedImageIndex = 1
                    Else
                        R = "1"
                        node.ImageIndex = 2
                        node.SelectedImageIndex = 2
                    End If
                    ' A root is inserted with an empty parent id. Its icon is already set above,
                    ' before the result is known.
                    strID = acqrecord.InsertUnit(StrUnitcode, StrUnitname, "", R, BUDGETID) 'insert parent Unit
                    If strID.Length <> 0 Then
                        saved = True
                        node.Tag = strID
                        node.Text = tbxUnitName.Text
                    End If
                End If

            End If
            If saved Then
                MessageBox.Show(getMessage("บันทึกข้อมูลเรียบร้อย"), "", MessageBoxButtons.OK, MessageBoxIcon.Information)
                ' Lock and budget buttons become usable once the node exists in the database.
                cbbLock.Enabled = True
                ABS.Enabled = True
                CBS.Enabled = True
            End If

        Catch ex As Exception
            MessageBox.Show(ex.Message, "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        End Try
    End Sub

    ''' <summary>
    ''' Copies the name box into the selected node's text whenever the name box is not empty.
    ''' </summary>
    Private Sub tbxUnitCode_Leave(sender As Object, e As EventArgs)
        Dim node As TreeNode = NodeUnit.SelectedNode
        If tbxUnitName.TextLength <> 0 Then
            node.Text = tbxUnitName.Text
        End If
    End Sub

    ''' <summary>
    ''' Lets only control keys (such as Backspace), ASCII digits, ASCII letters and Delete into the
    ''' unit code. Marking any other key as handled discards it, e.g. space (32) and "-" (45).
    ''' </summary>
    Private Sub tbxUnitCode_KeyPress(sender As Object, e As KeyPressEventArgs) Handles tbxUnitCode.KeyPress
        Dim intKeyChar As Integer = Asc(e.KeyChar)

        If (intKeyChar >= 0 AndAlso intKeyChar <= 31) Then ' Control characters.
            Exit Sub
        End If

        If (intKeyChar >= 48 AndAlso intKeyChar <= 57) Then ' Digits.
            Exit Sub
        End If

        If (intKeyChar >= 101 AndAlso intKeyChar <= 122) Then
            Exit Sub
        End If
        ' Allow letters A-Z, a-z.
        If (intKeyChar >= 65 AndAlso intKeyChar <= 90) Then ' A-Z
            Exit Sub
        End If

        If (intKeyChar >= 97 AndAlso intKeyChar <= 122) Then ' a-z
            Exit Sub
        End If

        If intKeyChar = 127 Then ' Delete
            Exit Sub
        End If

        e.Handled = True
    End Sub

    Private Sub ABS_Click(sender As Object, e As EventArgs) Handles ABS.Click ' Add Budget Source
        ' The date and time come from the server rather than the local clock, and are passed into
        ' the transaction record.
        Dim strBudgetDate As String = BelsaVik.Dates.DateTime.GetServerDateTime("yyyyMMdd", True).ToString
        Dim strBudgetServerTime As String = objClass.GetServerTime()
        Dim node As TreeNode = NodeUnit.SelectedNode
        Dim strUnitID As String = node.Tag.ToString
        Dim dtTransLast As DataTable = acqrecord.GetTransecLast(strUnitID)
        Dim Avai As String = ""
        Dim actual As String = ""
        Dim dtpowerLog As New BelsaVik.Database.DbExecute
        Dim cnn As New OracleConnection
        Dim strTransBudget As String = ""

        ' The unit's last transaction supplies the current available and actual amounts; blank
        ' values become "0.00".
        With dtTransLast(0)
            If .Item("AVAILABLEAMOUNT").ToString.Length = 0 Then
                Avai = "0.00"
            Else
                Avai = .Item("AVAILABLEAMOUNT").ToString
            End If
            If .Item("ACTUALBALANCE").ToString.Length = 0 Then
                actual = "0.00"
            Else
                actual = .Item("ACTUALBALANCE").ToString
            End If
        End With
        Dim _AddBudget As New DlgManageSourceUnit(Avai, actual)
        ' FromFlag 1 opens the source dialog in add mode; CBS_Click uses 2 for cut.
        _AddBudget.FromFlag = 1
        _AddBudget.UnitName = node.Text
        If _AddBudget.ShowDialog = Windows.Forms.DialogResult.OK Then
            ' Nothing is written if the connection fails to open or the dialog is not confirmed
            ' with OK.
            If dtpowerLog.OpenConn(cnn) Then
                Dim oracom As OracleCommand = cnn.CreateCommand
                Dim tras As OracleTransaction = cnn.BeginTransaction
                oracom.Transaction = tras
                Try
                    ' ProcessTransection returns the SQL text, which runs as one command in the
                    ' transaction. Commit happens only after it succeeds; any exception rolls it
                    ' back.
                    oracom.CommandText = acqrecord.ProcessTransection(strBudgetDate, strBudgetServerTime, strUnitID, ActionTran.AddBud, "", "", _AddBudget.Cost, Avai, _AddBudget.Cost, actual, _AddBudget.Note, "", "")
                    oracom.ExecuteNonQuery()
                    tras.Commit()
                    MessageBox.Show(getMessage("บันทึกข้อมูลเรียบร้อย"), "", MessageBoxButtons.OK, MessageBoxIcon.Information)
                Catch ex As Exception
                    tras.Rollback()
                    MessageBox.Show(ex.Message, "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                Finally
                    dtpowerLog.CloseConn(Nothing)
                End Try
            End If
        End If
        ' Reloads the unit so the balance boxes show the result, including after a cancel or a
        ' failure.
        Call GetDetailUnit(node.Tag.ToString)
    End Sub

    Private Sub CBS_Click(sender As Object, e As EventArgs) Handles CBS.Click ' Cut budget Source
        Dim node As TreeNode = NodeUnit.SelectedNode
        Dim strUnitID As String = node.Tag.ToString
        ' A unit already marked locked refuses the cut.
        Dim strLock As String = acqrecord.GetLockUnit(strUnitID) 'check lock
        If strLock = "1" Then
            MessageBox.Show("unit locked, you cannot make a transaction")
            Exit Sub
        End If
        ' Locks the unit for the duration of the cut. The Finally below restores the lock value
        ' that GetDetailUnit last read, even if an exception escapes.
        acqrecord.LockUnit(strUnitID, "1")
        Try
        Dim dtTransLast As DataTable = acqrecord.GetTransecLast(strUnitID)
        Dim Avai As String = ""
        Dim actual As String = ""
        Dim strBudgetDate As String = BelsaVik.Dates.DateTime.GetServerDateTime("yyyyMMdd", True).ToString
        Dim strBudgetServerTime As String = objClass.GetServerTime()
        Dim dtpowerLog As New BelsaVik.Database.DbExecute
        Dim cnn As New OracleConnection
        Dim strTransBudget As String = ""

        With dtTransLast(0)
            If .Item("AVAILABLEAMOUNT").ToString.Length = 0 Then
                Avai = "0.00"
            Else
                Avai = .Item("AVAILABLEAMOUNT").ToString
            End If
            If .Item("ACTUALBALANCE").ToString.Length = 0 Then
                actual = "0.00"
            Else
                actual = .Item("ACTUALBALANCE").ToString
            End If
        End With
        Dim _CutBudget As New DlgManageSourceUnit(Avai, actual)
        _CutBudget.FromFlag = 2
        _CutBudget.UnitName = node.Text
        If _CutBudget.ShowDialog = Windows.Forms.DialogResult.OK Then
            If dtpowerLog.OpenConn(cnn) Then
                Dim oracom As OracleCommand = cnn.CreateCommand
                Dim tras As OracleTransaction = cnn.BeginTransaction
                oracom.Transaction = tras
                Try
                    ' Same flow as ABS_Click, but posts ActionTran.CutBud with the amount and note
                    ' from the cut dialog.
                    oracom.CommandText = acqrecord.ProcessTransection(strBudgetDate, strBudgetServerTime, strUnitID, ActionTran.CutBud, "", "", _CutBudget.Cost, Avai, _CutBudget.Cost, actual, _CutBudget.Note, "", "")
                    oracom.ExecuteNonQuery()
                    tras.Commit()
                    MessageBox.Show(getMessage("บันทึกข้อมูลเรียบร้อย"), "", MessageBoxButtons.OK, MessageBoxIcon.Information)
                Catch ex As Exception
                    tras.Rollback()
                    MessageBox.Show(ex.Message, "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                Finally
                    dtpowerLog.CloseConn(Nothing)
                End Try
            End If
        End If
        Finally
        acqrecord.LockUnit(node.Tag.ToString, LockUnitStateBefore)
        End Try
        Call GetDetailUnit(node.Tag.ToString)
    End Sub

    Private Sub Tfer_Click(sender As Object, e As EventArgs) Handles Tfer.Click ' transfer
        Dim node As TreeNode = NodeUnit.SelectedNode
        Dim strUnitID As String = node.Tag.ToString
        Dim dtLast As DataTable = acqrecord.GetTransecLast(strUnitID)
        ' Gets the units that may receive the transfer within this budget, passed to the transfer
        ' dialog.
        Dim dtUnit As DataTable = acqrecord.GetUnitReceive(strUnitID, BUDGETID)
        Dim Avai As String = ""
        Dim actual As String = ""
        ' Combo index 0 or 1 gives the lock value "0" or "1" to restore after the transfer.
        LockUnitStateBefore = Me.cbbLock.SelectedIndex.ToString
        Dim strLock As String = acqrecord.GetLockUnit(strUnitID) 'check lock
        If strLock = "1" Then
            MessageBox.Show("unit locked, you cannot make a transaction")
            Exit Sub
        End If
        ' Marks the unit locked while the transfer dialog is open.
        acqrecord.LockUnit(strUnitID, "1")
        With dtLast(0)
            If .Item("AVAILABLEAMOUNT").ToString.Length = 0 Then
                Avai = "0.00"
            Else
                Avai = .Item("AVAILABLEAMOUNT").ToString
            End If
            If .Item("ACTUALBALANCE").ToString.Length = 0 Then
                actual = "0.00"
            Else
                actual = .Item("ACTUALBALANCE").ToString
            End If
        End With
        Dim _transfer As New DlgManageTransferUnit(strUnitID, node.Text, Avai, actual, dtUnit)
        ' The transfer dialog posts its own transaction and reports success with Yes rather than
        ' OK.
        If _transfer.ShowDialog = Windows.Forms.DialogResult.Yes Then
            MessageBox.Show(getMessage("บันทึกข้อมูลเรียบร้อย"), "", MessageBoxButtons.OK, MessageBoxIcon.Information)
        End If
        acqrecord.LockUnit(node.Tag.ToString, LockUnitStateBefore)
        Call GetDetailUnit(node.Tag.ToString)
    End Sub

    ''' <summary>
    ''' Writes the lock flag for the selected unit straight to the database on every index change (0
    ''' means "0", any other index means "1") and swaps the icon to match.
    ''' </summary>
    Private Sub cbbLock_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cbbLock.SelectedIndexChanged
        Dim node As TreeNode = NodeUnit.SelectedNode
        If cbbLock.SelectedIndex = 0 Then
            acqrecord.LockUnit(node.Tag.ToString, "0")
            Me.icoLock.Image = My.Resources.Resources.Unlock32
        Else
            acqrecord.LockUnit(node.Tag.ToString, "1")
            Me.icoLock.Image = My.Resources.Resources.Lock32
        End If
    End Sub

    Private Sub DelUnit_Click(sender As Object, e As EventArgs) Handles DelUnit.Click
        Dim node As TreeNode = NodeUnit.SelectedNode
        ' NodeBefore is the node most recently selected, so this tests whether the current node is
        ' saved.
        If NodeBefore.SelectedImageIndex <> 0 And NodeBefore.ImageIndex <> 0 Then
            ' A saved unit is deleted only if both database checks pass and the user confirms. The
            ' tree node is removed only after DelUnit succeeds.
            If acqrecord.CheckTransBeforeDel(node.Tag.ToString) Then
                If acqrecord.CheckParentUnitBeforeDel(node.Tag.ToString) = False Then
                    MessageBox.Show(String.Format("กรุณาตรวจสอบหน่วยย่อย จากงบ{0} อีกครั้ง", node.Text.ToString), "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                    Exit Sub
                End If
                If MessageBox.Show(String.Format("ยืนยันการลบงบ {0} หรือไม่", node.Text.ToString), "", MessageBoxButtons.YesNo, MessageBoxIcon.Warning) = Windows.Forms.DialogResult.Yes Then
                    If acqrecord.DelUnit(node.Tag.ToString) Then
                        tbxUnitCode.Text = ""
                        NodeUnit.Nodes.Remove(node)
                        With NodeUnit.Nodes
                            ' After removal the first root is selected; an empty tree gets a fresh
                            ' placeholder from NewUnit.
                            If .Count > 0 Then
                                NodeUnit.SelectedNode = .Item(0)
                            Else
                                If .Count = 0 Then
                                    NewUnit()
                                End If
                            End If
                        End With
                    End If
                Else
                    Exit Sub
                End If
            Else
                MessageBox.Show(String.Format("กรุณาตรวจสอบ Transaction จากงบ{0} อีกครั้ง", node.Text.ToString), "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                Exit Sub
            End If
        Else
            ' An unsaved node exists only in the tree, so confirming removes it without any
            ' database call.
            If MessageBox.Show(String.Format("ยืนยันการลบงบ {0} หรือไม่", node.Text.ToString), "", MessageBoxButtons.YesNo, MessageBoxIcon.Warning) = Windows.Forms.DialogResult.Yes Then
                NodeUnit.Nodes.Remove(node)
                With NodeUnit.Nodes
                    If .Count = 0 Then
                        NewUnit()
                    End If
                End With
            End If
        End If
    End Sub

End Class
