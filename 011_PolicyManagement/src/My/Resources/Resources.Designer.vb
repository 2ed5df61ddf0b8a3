Namespace My.Resources

    '''<summary>
    '''  A strongly-typed resource class, for looking up localized strings, etc.
    '''</summary>
    <Global.Microsoft.VisualBasic.HideModuleNameAttribute()>
    Friend Module Resources

        Private resourceMan As Global.System.Resources.ResourceManager

        Friend ReadOnly Property ResourceManager() As Global.System.Resources.ResourceManager
            Get
                If Object.ReferenceEquals(resourceMan, Nothing) Then
                    resourceMan = New Global.System.Resources.ResourceManager("PolicyManagement.Resources", GetType(Resources).Assembly)
                End If
                Return resourceMan
            End Get
        End Property

        Friend ReadOnly Property a_search_2() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("a_search_2"), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property Add24() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("Add24"), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property Add24x24() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("Add24x24"), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property Add32() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("Add32"), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property Add_Member_Templat32x32() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("Add_Member_Templat32x32"), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property AddMember24() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("AddMember24"), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property AddTemplate24() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("AddTemplate24"), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property AddTemplate32() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("AddTemplate32"), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property align_center() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("align_center"), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property align_left() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("align_left"), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property align_right() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("align_right"), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property application_double() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("application_double"), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property Arrow1() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("Arrow1"), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property Arrow2() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("Arrow2"), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property Arrow3() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("Arrow3"), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property Arrow4() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("Arrow4"), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property Arrow5() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("Arrow5"), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property Arrow6() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("Arrow6"), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property barcode() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("barcode"), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property CardView32() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("CardView32"), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property compaqblue7vy() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("compaqblue7vy"), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property Complete16() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("Complete16"), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property Complete16x16() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("Complete16x16"), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property Copy32() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("Copy32"), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property CopyTemplate24() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("CopyTemplate24"), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property CopyTemplate32() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("CopyTemplate32"), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property defaultMember32x32() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("defaultMember32x32"), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property Delete16x16() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("Delete16x16"), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property Delete24() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("Delete24"), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property Delete24x24() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("Delete24x24"), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property Delete32() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("Delete32"), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property Delete_Member_Templat32x32() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("Delete_Member_Templat32x32"), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property DeleteAll32() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("DeleteAll32"), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property DeleteCheck32() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("DeleteCheck32"), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property DeleteTemplate24() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("DeleteTemplate24"), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property DeleteTemplate32() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("DeleteTemplate32"), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property DISPLAYLOGO() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("DISPLAYLOGO"), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property document_edit() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("document_edit"), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property Down16x16() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("Down16x16"), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property Down32() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("Down32"), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property Edit16x16() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("Edit16x16"), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property Edit24x24() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("Edit24x24"), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property Edit32() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("Edit32"), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property edit_delete() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("edit_delete"), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property Edit_Member_Templat32x32() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("Edit_Member_Templat32x32"), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property EditTemplate24() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("EditTemplate24"), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property EditTemplate32() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("EditTemplate32"), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property Exchange24() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("Exchange24"), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property favorites16() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("favorites16"), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property FirstPage4() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("FirstPage4"), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property Font16() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("Font16"), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property FormAdd24() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("FormAdd24"), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property FormClear() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("FormClear"), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property FormDelete24() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("FormDelete24"), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property FormSearch() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("FormSearch"), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property FormSearch24() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("FormSearch24"), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property GridBorrowBudget24() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("GridBorrowBudget24"), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property GridDelete() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("GridDelete"), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property GridDelete16() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("GridDelete16"), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property GridEdit() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("GridEdit"), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property GridEdit16() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("GridEdit16"), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property GridTransferBudget24() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("GridTransferBudget24"), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property help() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("help"), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property Help32() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("Help32"), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property Hide32() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("Hide32"), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property HIDELOGO() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("HIDELOGO"), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property Incomplete16() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("Incomplete16"), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property IsBlock16() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("IsBlock16"), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property LastPage2() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("LastPage2"), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property leftarrow1() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("leftarrow1"), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property leftarrow2() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("leftarrow2"), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property mappoint() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("mappoint"), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property Member32() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("Member32"), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property Next2() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("Next2"), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property no_image() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("no_image"), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property Open() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("Open"), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property Open24() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("Open24"), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property preferences_desktop_font() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("preferences_desktop_font"), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property Previous2() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("Previous2"), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property Print24x24() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("Print24x24"), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property Print32() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("Print32"), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property ReferenceNo() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("ReferenceNo"), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property ReFresh24x24() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("ReFresh24x24"), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property Refresh32() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("Refresh32"), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property rightarrow1() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("rightarrow1"), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property rightarrow2() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("rightarrow2"), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property Save16x16() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("Save16x16"), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property Save24x24() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("Save24x24"), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property Save32() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("Save32"), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property Search24x24() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("Search24x24"), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property Search32() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("Search32"), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property SetDefaultData32() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("SetDefaultData32"), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property SetDefaultTemplate24() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("SetDefaultTemplate24"), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property SetDefaultTemplate32() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("SetDefaultTemplate32"), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property ShareTemplate24() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("ShareTemplate24"), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property ShareTemplate32() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("ShareTemplate32"), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property Undo32() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("Undo32"), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property Up32() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("Up32"), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property User() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("User"), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property View24() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("View24"), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property ViewInvoiceSlip32() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("ViewInvoiceSlip32"), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property ViewInvoiceStructure32() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("ViewInvoiceStructure32"), System.Drawing.Bitmap)
            End Get
        End Property
    End Module
End Namespace
