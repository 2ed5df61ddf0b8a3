' Reapplies localized resource values to an already-built Windows Forms form or user control at
' run time, using a ResourceManager for the control's own type and the culture stored by the
' ChangeLanguage overloads. ChangeFormLanguage walks the control's underscore-prefixed instance
' fields. It sends list-like controls to item reloaders and everything else to
' ReloadControlProperties, then RecurControls hands nested forms and user controls back to
' ChangeFormLanguage with their own resources. ChangeFormFont separately pushes one font down the
' same tree. Because the culture lives in a field of the one shared instance, each ChangeLanguage
' call sets it before the reload reads it.
Option Strict Off

Public Class FormLanguageSwitchSingleton
    ''' <summary>
    ''' Culture passed to every resource lookup below; it is overwritten by each ChangeLanguage call
    ''' and is shared by every caller of Instance.
    ''' </summary>
    Private m_cultureInfo As Globalization.CultureInfo

    ''' <summary>
    ''' Created once when the class is first used; Instance always returns this same object.
    ''' </summary>
    Protected Shared ReadOnly m_instance As New FormLanguageSwitchSingleton()
    Public Shared ReadOnly Property Instance() As FormLanguageSwitchSingleton
        Get
            Return m_instance
        End Get
    End Property

    ''' <summary>
    ''' Takes the calling thread's current UI culture, so CurrentUICulture must be set before this
    ''' call for the switch to show.
    ''' </summary>
    Public Sub ChangeLanguage(ByVal form As System.Windows.Forms.Control)
        Me.m_cultureInfo = Threading.Thread.CurrentThread.CurrentUICulture
        ChangeFormLanguage(form)
    End Sub

    Public Sub ChangeLanguage(ByVal form As System.Windows.Forms.Control, ByVal cultureInfo As Globalization.CultureInfo)
        Me.m_cultureInfo = cultureInfo
        ChangeFormLanguage(form)
    End Sub



    ''' <summary>
    ''' Anything other than a Form or UserControl returns at once, because only those types carry
    ''' their own resource set here.
    ''' </summary>
    Private Sub ChangeFormLanguage(ByVal form As System.Windows.Forms.Control)
        If Not TypeOf form Is System.Windows.Forms.Form AndAlso
           Not TypeOf form Is System.Windows.Forms.UserControl Then
            Return
        End If

        ' Layout stays suspended while many properties change and is resumed at the end of this
        ' method.
        form.SuspendLayout()

        ' Keyed to the runtime type, so lookups use that class's embedded resources, e.g.
        ' "btnOk.Text".
        Dim resources As New System.Resources.ResourceManager(form.GetType)
        Dim tooltip As System.Windows.Forms.ToolTip = GetToolTip(form)

        ' Reload form's properties
        ReloadControlProperties(form, resources, tooltip, form.Name)

        ' Reload form's controls properties and items
        Dim obj As Object = Nothing
        ' Only fields whose names start with "_" are visited, and the name after that underscore
        ' becomes the resource key prefix, e.g. field "_btnOk" gives keys "btnOk.Text" and
        ' "btnOk.ToolTip".
        For Each f As Reflection.FieldInfo In form.GetType().GetFields(Reflection.BindingFlags.Instance Or Reflection.BindingFlags.Public Or Reflection.BindingFlags.NonPublic).Where(Function(o) o.Name.StartsWith("_"))
            obj = f.GetValue(form)
            ' The first matching case wins. With Option Strict Off the Object is converted at run
            ' time to each reloader's parameter type. Fields holding non-controls or Nothing fall
            ' through to ReloadControlProperties, which returns on Nothing and otherwise probes by
            ' reflection.
            Select Case True
                Case TypeOf obj Is System.Windows.Forms.DomainUpDown
                    ReloadUpDownItems(obj, resources)
                Case TypeOf obj Is System.Windows.Forms.ComboBox
                    ReloadComboBoxItems(obj, resources)
                Case TypeOf obj Is System.Windows.Forms.ToolStripComboBox
                    ReloadToolStripComboBoxItems(obj, resources)
                Case TypeOf obj Is System.Windows.Forms.ListBox
                    ReloadListBoxItems(obj, resources)
                Case TypeOf obj Is System.Windows.Forms.TreeView
                    ReloadTreeViewNodes(obj, resources)
                Case TypeOf obj Is System.Windows.Forms.ListView
                    ReloadListViewItems(obj, resources)
                Case Else
                    ReloadControlProperties(obj, resources, tooltip, Mid(f.Name, 2))
            End Select
        Next

        ' Check if the form contains other containers (GroupBox, Panel, TabControl, etc)
        RecurControls(form, resources, tooltip)

        form.ResumeLayout()
        ' Repaints so that the new texts and fonts show immediately.
        form.Refresh()
    End Sub

    ''' <summary>
    ''' Looks up "&lt;name&gt;.Font", "&lt;name&gt;.Text", "&lt;name&gt;.Value" and
    ''' "&lt;name&gt;.HeaderText" only for properties the object actually has, and converts each
    ''' found value to the property type with CTypeDynamic.
    ''' </summary>
    Protected Overridable Sub ReloadControlProperties(ByVal obj As Object, ByVal resources As Resources.ResourceManager, ByVal tooltip As System.Windows.Forms.ToolTip, ByVal objname As String)
        If obj Is Nothing Then Return

        Dim accessibleName As Reflection.PropertyInfo

        Dim name As String = objname
        Dim value As Object = Nothing

        ' Reload $this and accessiblename properties
        If TypeOf obj Is System.Windows.Forms.Form Then
            ' A form's own keys use the prefix "$this", e.g. "$this.Text". A UserControl keeps the
            ' name that was passed in.
            name = "$this"
        End If

        Try
            Dim propertyNames() As String = {"Font", "Text", "Value", "HeaderText"}

            accessibleName = obj.GetType.GetProperty("AccessibleName")

            ' Setting AccessibleName to "0" opts a control out entirely, including its tooltip.
            If accessibleName IsNot Nothing AndAlso
                CStr(accessibleName.GetValue(obj, Nothing)) = "0" Then
                Exit Try
            End If

            Dim prop As Reflection.PropertyInfo
            For Each propertyName In propertyNames
                prop = obj.GetType().GetProperty(propertyName)
                If prop Is Nothing Then Continue For

                ' Returns Nothing when no resource exists for this culture or its fallbacks, and
                ' the property is then left unchanged.
                value = resources.GetObject(name & "." & prop.Name, Me.m_cultureInfo)
                If value Is Nothing Then Continue For

                Select Case prop.Name.ToLower
                    Case "font"
                        ' A Font resource is only a trigger. Controls other than forms and user
                        ' controls skip it, and those two get a rebuilt font instead of the stored
                        ' one.
                        If TypeOf obj Is System.Windows.Forms.Form OrElse
                           TypeOf obj Is System.Windows.Forms.UserControl Then

                            Dim cFont As Font

                            accessibleName = obj.GetType.GetProperty("Font")
                            cFont = accessibleName.GetValue(obj, Nothing)

                            ' Keeps the current family and style but takes the size in points from
                            ' settings. For example, a bold Tahoma with FontSize 10 becomes a bold
                            ' 10pt Tahoma.
                            value = New Font(cFont.FontFamily, LocalSettings.Default.FontSize, cFont.Style, System.Drawing.GraphicsUnit.Point)

                            prop.SetValue(obj, CTypeDynamic(value, prop.PropertyType), Nothing)
                        End If

                        Continue For
                End Select
                prop.SetValue(obj, CTypeDynamic(value, prop.PropertyType), Nothing)
            Next

            If tooltip IsNot Nothing Then
                value = resources.GetObject(name & ".ToolTip", Me.m_cultureInfo)
                ' The tooltip is reapplied from "<name>.ToolTip" when the form has a ToolTip field
                ' and such a resource exists.
                If value IsNot Nothing Then tooltip.SetToolTip(obj, CStr(value))
            End If

        Catch ex As Resources.MissingManifestResourceException
            ' A missing resource set is only traced. Properties after the failing lookup are not
            ' applied for this control.
            Trace.WriteLine(ex.ToString())
        End Try
    End Sub

    Private Sub ReloadComboBoxItems(ByVal combobox As System.Windows.Forms.ComboBox, ByVal resources As Resources.ResourceManager)
        If combobox.Items.Count <= 0 Then Return
        ' A bound list's items are its DataSource's rows, which .NET does not let the list change.
        If combobox.DataSource IsNot Nothing Then Return

        ' The selection is saved because ReloadItems clears the list. It is restored by position
        ' only when unsorted, since sorting can move items.
        Dim index As Integer = combobox.SelectedIndex
        ReloadItems(combobox.Name, combobox.Items, combobox.Items.Count, resources)
        If combobox.Sorted = False Then
            combobox.SelectedIndex = index
        End If

    End Sub

    Private Sub ReloadToolStripComboBoxItems(ByVal toolstripcombobox As System.Windows.Forms.ToolStripComboBox, ByVal resources As Resources.ResourceManager)
        If toolstripcombobox.Items.Count <= 0 Then Return

        ' Same save, reload and restore sequence as for a ComboBox, without the data-binding
        ' check.
        Dim index As Integer = toolstripcombobox.SelectedIndex
        ReloadItems(toolstripcombobox.Name, toolstripcombobox.Items, toolstripcombobox.Items.Count, resources)
        If toolstripcombobox.Sorted = False Then
            toolstripcombobox.SelectedIndex = index
        End If
    End Sub

    Private Sub ReloadUpDownItems(ByVal domainUpDown As System.Windows.Forms.DomainUpDown, ByVal resources As Resources.ResourceManager)
        If domainUpDown.Items.Count <= 0 Then Return

        ' Same pattern for a DomainUpDown, whose Items collection is passed as an IList.
        Dim index As Integer = domainUpDown.SelectedIndex
        ReloadItems(domainUpDown.Name, domainUpDown.Items, domainUpDown.Items.Count, resources)
        If domainUpDown.Sorted = False Then
            domainUpDown.SelectedIndex = index
        End If
    End Sub

    Private Sub ReloadListBoxItems(ByVal listbox As System.Windows.Forms.ListBox, ByVal resources As Resources.ResourceManager)
        If listbox.Items.Count <= 0 Then Return

        ' Every selected index is copied before the reload. With no selection this gives a
        ' zero-length array and nothing is reselected.
        Dim indexes(listbox.SelectedIndices.Count - 1) As Integer
        listbox.SelectedIndices.CopyTo(indexes, 0)

        ReloadItems(listbox.Name, listbox.Items, listbox.Items.Count, resources)

        If listbox.Sorted = False Then
            For x As Integer = 0 To indexes.Length - 1
                listbox.SetSelected(indexes(x), True)
            Next
        End If

    End Sub

    Private Sub ReloadTreeViewNodes(ByVal treeview As System.Windows.Forms.TreeView, ByVal resources As Resources.ResourceManager)
        If treeview.Nodes.Count <= 0 Then Return

        ' The first node uses key "<name>.Nodes" and later ones append their index, e.g.
        ' "tree.Nodes1". Only top-level nodes are replaced, and any node without a resource is
        ' kept as it was.
        Dim nodeName As String = treeview.Name & ".Nodes"
        Dim nodes(treeview.Nodes.Count - 1) As System.Windows.Forms.TreeNode

        ' GetSafeValue returns Object, and the late-bound assignment converts it to TreeNode.
        nodes(0) = Me.GetSafeValue(resources, nodeName, treeview.Nodes(0))
        For x As Integer = 1 To treeview.Nodes.Count - 1
            nodes(x) = Me.GetSafeValue(resources, nodeName & x.ToString, treeview.Nodes(x))
        Next
        treeview.Nodes.Clear()
        treeview.Nodes.AddRange(nodes)
    End Sub

    Private Sub ReloadListViewItems(ByVal listview As System.Windows.Forms.ListView, ByVal resources As Resources.ResourceManager)
        ' Groups are handled before items, with keys "<name>.Groups", "<name>.Groups1" and so on.
        If listview.Groups.Count > 0 Then
            Dim groupName As String = listview.Name & ".Groups"
            Dim groups(listview.Groups.Count - 1) As System.Windows.Forms.ListViewGroup

            groups(0) = Me.GetSafeValue(resources, groupName, listview.Groups(0))
            For x As Integer = 1 To listview.Groups.Count - 1
                groups(x) = Me.GetSafeValue(resources, groupName & x.ToString, listview.Groups(x))
            Next
            listview.Groups.Clear()
            listview.Groups.AddRange(groups)
        End If
        If listview.Items.Count > 0 Then
            ' Item keys follow the same scheme, "<name>.Items" then "<name>.Items1" and onward,
            ' each falling back to the existing item.
            Dim itemName As String = listview.Name & ".Items"
            Dim items(listview.Items.Count - 1) As System.Windows.Forms.ListViewItem

            items(0) = Me.GetSafeValue(resources, itemName, listview.Items(0))
            For x As Integer = 1 To listview.Items.Count - 1
                items(x) = Me.GetSafeValue(resources, itemName & x.ToString, listview.Items(x))
            Next
            listview.Items.Clear()
            listview.Items.AddRange(items)
        End If
    End Sub

    ''' <summary>
    ''' Returns the resource or, when it is missing or the lookup throws anything, the current
    ''' value, so a partly localized resource set never empties a list. Only the missing case is
    ''' traced.
    ''' </summary>
    Private Function GetSafeValue(ByVal resources As Resources.ResourceManager, ByVal name As String, ByVal currentValue As Object) As Object
        Dim ret As Object

        Try
            ret = resources.GetObject(name, Me.m_cultureInfo)
            If ret Is Nothing Then
                Trace.WriteLine(String.Format("Resource for {0} not found, using current value.", name))
                Return currentValue
            End If
        Catch ex As Exception
            Return currentValue
        End Try

        Return ret
    End Function

    Private Sub RecurControls(ByVal parent As System.Windows.Forms.Control, ByVal resources As Resources.ResourceManager, ByVal tooltip As System.Windows.Forms.ToolTip)
        For Each ctrl As System.Windows.Forms.Control In parent.Controls
            ' Nested forms and user controls get a full reload with their own type's resources.
            ' Other containers are just descended, and resources and tooltip are only passed
            ' along.
            If TypeOf ctrl Is System.Windows.Forms.Form OrElse
               TypeOf ctrl Is System.Windows.Forms.UserControl Then
                ChangeFormLanguage(ctrl)
            ElseIf ctrl.Controls.Count > 0 Then
                RecurControls(ctrl, resources, tooltip)
            End If
        Next
    End Sub

    Private Function GetToolTip(ByVal control As System.Windows.Forms.Control) As System.Windows.Forms.ToolTip
        Dim fields As Reflection.FieldInfo() = control.GetType().GetFields(Reflection.BindingFlags.Instance Or Reflection.BindingFlags.Public Or Reflection.BindingFlags.NonPublic)
        Dim tooltip As Reflection.FieldInfo
        ' Reads every instance field's value and takes the first one holding a ToolTip. The result
        ' is Nothing when there is none.
        tooltip = fields.FirstOrDefault(Function(o) TypeOf o.GetValue(control) Is System.Windows.Forms.ToolTip)
        If tooltip IsNot Nothing Then
            Return DirectCast(tooltip.GetValue(control), System.Windows.Forms.ToolTip)
        End If
        Return Nothing
    End Function

    Private Sub ReloadItems(ByVal controlName As String, ByVal list As System.Collections.IList, ByVal itemsNumber As Integer, ByVal resources As Resources.ResourceManager)
        ' Tries "<name>.Items" first and then "<name>.Items.Items". If neither key exists, the
        ' list is left untouched.
        Dim resourceKey As String = controlName & ".Items"
        ' GetString expects a string resource, so a non-string first item would make it throw
        ' rather than return Nothing.
        Dim item As Object = resources.GetString(resourceKey, Me.m_cultureInfo)
        If item Is Nothing Then
            resourceKey += ".Items"
            item = resources.GetString(resourceKey, Me.m_cultureInfo)
        End If

        If item IsNot Nothing Then
            ' itemsNumber is the list's current count, so the copy fits. For example, with three
            ' items the keys are "cbo.Items", "cbo.Items1" and "cbo.Items2", and each missing one
            ' keeps the old item at that position.
            Dim oldItems(itemsNumber - 1) As Object
            list.CopyTo(oldItems, 0)
            list.Clear()
            list.Add(item)
            For j As Integer = 1 To itemsNumber - 1
                list.Add(Me.GetSafeValue(resources, resourceKey & CStr(j), oldItems(j)))
            Next
        End If
    End Sub

    Public Sub ChangeFormFont(ByVal form As System.Windows.Forms.Control, ByVal font As System.Drawing.Font)
        form.SuspendLayout()

        ' Controls that have not set their own Font pick this one up from their parent.
        form.Font = font
        ' Check if the form contains other containers (GroupBox, Panel, TabControl, etc)
        RecurFont(form, font)

        form.ResumeLayout()
        form.Refresh()
    End Sub

    Private Sub RecurFont(ByVal parent As System.Windows.Forms.Control, ByVal font As System.Drawing.Font)
        ' Only nested forms and user controls get the font assigned explicitly. Other containers
        ' are just descended to reach them.
        For Each ctrl As System.Windows.Forms.Control In parent.Controls
            If TypeOf ctrl Is System.Windows.Forms.Form OrElse
              TypeOf ctrl Is System.Windows.Forms.UserControl Then
                ChangeFormFont(ctrl, font)
            ElseIf ctrl.Controls.Count > 0 Then
                RecurFont(ctrl, font)
            End If
        Next
    End Sub
End Class
