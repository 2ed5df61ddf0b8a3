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
                    resourceMan = New Global.System.Resources.ResourceManager("Acquisition.Resources", GetType(Resources).Assembly)
                End If
                Return resourceMan
            End Get
        End Property

        Friend ReadOnly Property a_budget_search() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("a_budget_search"), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property Acguisition16x16() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("Acguisition16x16"), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property Add16x16() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("Add16x16"), System.Drawing.Bitmap)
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

        Friend ReadOnly Property AddLangLink32() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("AddLangLink32"), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property AddTag32() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("AddTag32"), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property Arrow1() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("Arrow1"), System.Drawing.Bitmap)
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

        Friend ReadOnly Property Arrow6() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("Arrow6"), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property Bibliographic32() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("Bibliographic32"), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property bullet_star() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("bullet_star"), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property Complete16() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("Complete16"), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property Complete24x24() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("Complete24x24"), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property Complete48x48() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("Complete48x48"), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property CrossRef16() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("CrossRef16"), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property CrossRef32() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("CrossRef32"), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property csv() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("csv"), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property Cut() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("Cut"), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property Delete16x16() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("Delete16x16"), System.Drawing.Bitmap)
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

        Friend ReadOnly Property Down32() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("Down32"), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property Download24() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("Download24"), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property DuplicateCheck24() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("DuplicateCheck24"), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property DuplicateCheck32() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("DuplicateCheck32"), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property Edit16() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("Edit16"), System.Drawing.Bitmap)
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

        Friend ReadOnly Property ExamineGroup24() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("ExamineGroup24"), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property excel() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("excel"), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property Exchange24() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("Exchange24"), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property Exchange32() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("Exchange32"), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property Export24x24() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("Export24x24"), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property Export32() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("Export32"), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property Filter32() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("Filter32"), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property Fine32() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("Fine32"), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property FormDelete24() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("FormDelete24"), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property FormSearch24() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("FormSearch24"), System.Drawing.Bitmap)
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

        Friend ReadOnly Property GridError16() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("GridError16"), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property GridTransferBudget24() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("GridTransferBudget24"), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property Help24() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("Help24"), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property History24x24() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("History24x24"), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property History32() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("History32"), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property Import24x24() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("Import24x24"), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property Import32() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("Import32"), System.Drawing.Bitmap)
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

        Friend ReadOnly Property Library32() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("Library32"), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property LinkLanguage32() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("LinkLanguage32"), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property Lock32() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("Lock32"), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property minus_circle() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("minus_circle"), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property MoveTagDown32() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("MoveTagDown32"), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property MoveTagUp32() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("MoveTagUp32"), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property Noback() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("Noback"), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property NotEntrance16() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("NotEntrance16"), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property Open24() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("Open24"), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property OpenFile32_2() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("OpenFile32_2"), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property OrderColumn24() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("OrderColumn24"), System.Drawing.Bitmap)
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

        Friend ReadOnly Property Redo24x24() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("Redo24x24"), System.Drawing.Bitmap)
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

        Friend ReadOnly Property save_as24x24() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("save_as24x24"), System.Drawing.Bitmap)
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

        Friend ReadOnly Property Send_Mail24x24() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("Send_Mail24x24"), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property SendMail32() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("SendMail32"), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property ShowAllList24() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("ShowAllList24"), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property text() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("text"), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property tick_circle() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("tick_circle"), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property Undo32() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("Undo32"), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property Undo32x32() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("Undo32x32"), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property Unlock32() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("Unlock32"), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property Up32() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("Up32"), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property View16() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("View16"), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property View24() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("View24"), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property ViewDefaultData32() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("ViewDefaultData32"), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property VirwCard24() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("VirwCard24"), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property Warning32() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("Warning32"), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property warning_circle() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("warning_circle"), System.Drawing.Bitmap)
            End Get
        End Property
    End Module
End Namespace
