''' <summary>
''' The rest of the typed DataSet DSPOMember whose tables stand in DSPOMember.Designer.vb and its pieces: the
''' DataSet itself with its tables, and each table's row, row-change event and handler type.
''' </summary>
Partial Public Class DSPOMember
    Private tabledtagencies As dtagenciesDataTable
    Private tabledtline As dtlineDataTable
    Private tabledtposition As dtpositionDataTable
    Private tabledtstulevel As dtstulevelDataTable
    Private tabledtfaculty As dtfacultyDataTable
    Private tabledtprogram As dtprogramDataTable
    Private tabledtpttype As dtpttypeDataTable

    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Public Sub New()
        MyBase.New()
        Me.DataSetName = "DSPOMember"
        Me.tabledtagencies = New dtagenciesDataTable()
        MyBase.Tables.Add(Me.tabledtagencies)
        Me.tabledtline = New dtlineDataTable()
        MyBase.Tables.Add(Me.tabledtline)
        Me.tabledtposition = New dtpositionDataTable()
        MyBase.Tables.Add(Me.tabledtposition)
        Me.tabledtstulevel = New dtstulevelDataTable()
        MyBase.Tables.Add(Me.tabledtstulevel)
        Me.tabledtfaculty = New dtfacultyDataTable()
        MyBase.Tables.Add(Me.tabledtfaculty)
        Me.tabledtprogram = New dtprogramDataTable()
        MyBase.Tables.Add(Me.tabledtprogram)
        Me.tabledtpttype = New dtpttypeDataTable()
        MyBase.Tables.Add(Me.tabledtpttype)
    End Sub

    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Public ReadOnly Property dtagencies() As dtagenciesDataTable
        Get
            Return Me.tabledtagencies
        End Get
    End Property

    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Public ReadOnly Property dtline() As dtlineDataTable
        Get
            Return Me.tabledtline
        End Get
    End Property

    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Public ReadOnly Property dtposition() As dtpositionDataTable
        Get
            Return Me.tabledtposition
        End Get
    End Property

    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Public ReadOnly Property dtstulevel() As dtstulevelDataTable
        Get
            Return Me.tabledtstulevel
        End Get
    End Property

    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Public ReadOnly Property dtfaculty() As dtfacultyDataTable
        Get
            Return Me.tabledtfaculty
        End Get
    End Property

    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Public ReadOnly Property dtprogram() As dtprogramDataTable
        Get
            Return Me.tabledtprogram
        End Get
    End Property

    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Public ReadOnly Property dtpttype() As dtpttypeDataTable
        Get
            Return Me.tabledtpttype
        End Get
    End Property

    Public Delegate Sub dtagenciesRowChangeEventHandler(ByVal sender As Object, ByVal e As dtagenciesRowChangeEvent)

    Public Class dtagenciesRowChangeEvent
        Inherits Global.System.EventArgs

        Private eventRow As dtagenciesRow
        Private eventAction As Global.System.Data.DataRowAction

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Sub New(ByVal row As dtagenciesRow, ByVal action As Global.System.Data.DataRowAction)
            MyBase.New()
            Me.eventRow = row
            Me.eventAction = action
        End Sub

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public ReadOnly Property Row() As dtagenciesRow
            Get
                Return Me.eventRow
            End Get
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public ReadOnly Property Action() As Global.System.Data.DataRowAction
            Get
                Return Me.eventAction
            End Get
        End Property
    End Class

    Public Delegate Sub dtlineRowChangeEventHandler(ByVal sender As Object, ByVal e As dtlineRowChangeEvent)

    Public Class dtlineRowChangeEvent
        Inherits Global.System.EventArgs

        Private eventRow As dtlineRow
        Private eventAction As Global.System.Data.DataRowAction

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Sub New(ByVal row As dtlineRow, ByVal action As Global.System.Data.DataRowAction)
            MyBase.New()
            Me.eventRow = row
            Me.eventAction = action
        End Sub

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public ReadOnly Property Row() As dtlineRow
            Get
                Return Me.eventRow
            End Get
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public ReadOnly Property Action() As Global.System.Data.DataRowAction
            Get
                Return Me.eventAction
            End Get
        End Property
    End Class

    Public Delegate Sub dtpositionRowChangeEventHandler(ByVal sender As Object, ByVal e As dtpositionRowChangeEvent)

    Public Class dtpositionRowChangeEvent
        Inherits Global.System.EventArgs

        Private eventRow As dtpositionRow
        Private eventAction As Global.System.Data.DataRowAction

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Sub New(ByVal row As dtpositionRow, ByVal action As Global.System.Data.DataRowAction)
            MyBase.New()
            Me.eventRow = row
            Me.eventAction = action
        End Sub

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public ReadOnly Property Row() As dtpositionRow
            Get
                Return Me.eventRow
            End Get
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public ReadOnly Property Action() As Global.System.Data.DataRowAction
            Get
                Return Me.eventAction
            End Get
        End Property
    End Class

    Public Delegate Sub dtstulevelRowChangeEventHandler(ByVal sender As Object, ByVal e As dtstulevelRowChangeEvent)

    Public Class dtstulevelRowChangeEvent
        Inherits Global.System.EventArgs

        Private eventRow As dtstulevelRow
        Private eventAction As Global.System.Data.DataRowAction

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Sub New(ByVal row As dtstulevelRow, ByVal action As Global.System.Data.DataRowAction)
            MyBase.New()
            Me.eventRow = row
            Me.eventAction = action
        End Sub

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public ReadOnly Property Row() As dtstulevelRow
            Get
                Return Me.eventRow
            End Get
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public ReadOnly Property Action() As Global.System.Data.DataRowAction
            Get
                Return Me.eventAction
            End Get
        End Property
    End Class

    Partial Public Class dtstulevelRow
        Inherits Global.System.Data.DataRow

        Private tabledtstulevel As dtstulevelDataTable

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Friend Sub New(ByVal rb As Global.System.Data.DataRowBuilder)
            MyBase.New(rb)
            Me.tabledtstulevel = CType(Me.Table, dtstulevelDataTable)
        End Sub
    End Class

    Public Delegate Sub dtfacultyRowChangeEventHandler(ByVal sender As Object, ByVal e As dtfacultyRowChangeEvent)

    Public Class dtfacultyRowChangeEvent
        Inherits Global.System.EventArgs

        Private eventRow As dtfacultyRow
        Private eventAction As Global.System.Data.DataRowAction

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Sub New(ByVal row As dtfacultyRow, ByVal action As Global.System.Data.DataRowAction)
            MyBase.New()
            Me.eventRow = row
            Me.eventAction = action
        End Sub

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public ReadOnly Property Row() As dtfacultyRow
            Get
                Return Me.eventRow
            End Get
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public ReadOnly Property Action() As Global.System.Data.DataRowAction
            Get
                Return Me.eventAction
            End Get
        End Property
    End Class

    Partial Public Class dtfacultyRow
        Inherits Global.System.Data.DataRow

        Private tabledtfaculty As dtfacultyDataTable

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Friend Sub New(ByVal rb As Global.System.Data.DataRowBuilder)
            MyBase.New(rb)
            Me.tabledtfaculty = CType(Me.Table, dtfacultyDataTable)
        End Sub
    End Class

    Public Delegate Sub dtprogramRowChangeEventHandler(ByVal sender As Object, ByVal e As dtprogramRowChangeEvent)

    Public Class dtprogramRowChangeEvent
        Inherits Global.System.EventArgs

        Private eventRow As dtprogramRow
        Private eventAction As Global.System.Data.DataRowAction

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Sub New(ByVal row As dtprogramRow, ByVal action As Global.System.Data.DataRowAction)
            MyBase.New()
            Me.eventRow = row
            Me.eventAction = action
        End Sub

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public ReadOnly Property Row() As dtprogramRow
            Get
                Return Me.eventRow
            End Get
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public ReadOnly Property Action() As Global.System.Data.DataRowAction
            Get
                Return Me.eventAction
            End Get
        End Property
    End Class

    Partial Public Class dtprogramRow
        Inherits Global.System.Data.DataRow

        Private tabledtprogram As dtprogramDataTable

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Friend Sub New(ByVal rb As Global.System.Data.DataRowBuilder)
            MyBase.New(rb)
            Me.tabledtprogram = CType(Me.Table, dtprogramDataTable)
        End Sub
    End Class

    Public Delegate Sub dtpttypeRowChangeEventHandler(ByVal sender As Object, ByVal e As dtpttypeRowChangeEvent)

    Public Class dtpttypeRowChangeEvent
        Inherits Global.System.EventArgs

        Private eventRow As dtpttypeRow
        Private eventAction As Global.System.Data.DataRowAction

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Sub New(ByVal row As dtpttypeRow, ByVal action As Global.System.Data.DataRowAction)
            MyBase.New()
            Me.eventRow = row
            Me.eventAction = action
        End Sub

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public ReadOnly Property Row() As dtpttypeRow
            Get
                Return Me.eventRow
            End Get
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public ReadOnly Property Action() As Global.System.Data.DataRowAction
            Get
                Return Me.eventAction
            End Get
        End Property
    End Class

    Partial Public Class dtpttypeRow
        Inherits Global.System.Data.DataRow

        Private tabledtpttype As dtpttypeDataTable

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Friend Sub New(ByVal rb As Global.System.Data.DataRowBuilder)
            MyBase.New(rb)
            Me.tabledtpttype = CType(Me.Table, dtpttypeDataTable)
        End Sub
    End Class
    Partial Public Class dtpttypeDataTable
        Public Event dtpttypeRowChanging As dtpttypeRowChangeEventHandler
        Public Event dtpttypeRowChanged As dtpttypeRowChangeEventHandler

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Sub New()
            MyBase.New()
            Me.TableName = "dtpttype"
            Me.BeginInit()
            Me.InitClass()
            Me.EndInit()
        End Sub

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public ReadOnly Property noColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnno
            End Get
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public ReadOnly Property reportheaderColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnreportheader
            End Get
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public ReadOnly Property printdateColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnprintdate
            End Get
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public ReadOnly Property pttypenamethaiColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnpttypenamethai
            End Get
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public ReadOnly Property pttypenameengColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnpttypenameeng
            End Get
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public ReadOnly Property Count() As Integer
            Get
                Return Me.Rows.Count
            End Get
        End Property
    End Class
End Class
