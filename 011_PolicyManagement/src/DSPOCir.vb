''' <summary>
''' The rest of the typed DataSet DSPOCir whose tables stand in DSPOCir.Designer.vb and its pieces: the
''' DataSet itself with its tables, and each table's row, row-change event and handler type.
''' </summary>
Partial Public Class DSPOCir
    Private tabledtblock As dtblockDataTable
    Private tabledtfinerate As dtfinerateDataTable
    Private tabledtcirpolicy As dtcirpolicyDataTable
    Private tabledtpatronpolicy As dtpatronpolicyDataTable
    Private tabledtfinetype As dtfinetypeDataTable

    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Public Sub New()
        MyBase.New()
        Me.DataSetName = "DSPOCir"
        Me.tabledtblock = New dtblockDataTable()
        MyBase.Tables.Add(Me.tabledtblock)
        Me.tabledtfinerate = New dtfinerateDataTable()
        MyBase.Tables.Add(Me.tabledtfinerate)
        Me.tabledtcirpolicy = New dtcirpolicyDataTable()
        MyBase.Tables.Add(Me.tabledtcirpolicy)
        Me.tabledtpatronpolicy = New dtpatronpolicyDataTable()
        MyBase.Tables.Add(Me.tabledtpatronpolicy)
        Me.tabledtfinetype = New dtfinetypeDataTable()
        MyBase.Tables.Add(Me.tabledtfinetype)
    End Sub

    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Public ReadOnly Property dtblock() As dtblockDataTable
        Get
            Return Me.tabledtblock
        End Get
    End Property

    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Public ReadOnly Property dtfinerate() As dtfinerateDataTable
        Get
            Return Me.tabledtfinerate
        End Get
    End Property

    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Public ReadOnly Property dtcirpolicy() As dtcirpolicyDataTable
        Get
            Return Me.tabledtcirpolicy
        End Get
    End Property

    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Public ReadOnly Property dtpatronpolicy() As dtpatronpolicyDataTable
        Get
            Return Me.tabledtpatronpolicy
        End Get
    End Property

    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Public ReadOnly Property dtfinetype() As dtfinetypeDataTable
        Get
            Return Me.tabledtfinetype
        End Get
    End Property

    Public Delegate Sub dtblockRowChangeEventHandler(ByVal sender As Object, ByVal e As dtblockRowChangeEvent)

    Public Class dtblockRowChangeEvent
        Inherits Global.System.EventArgs

        Private eventRow As dtblockRow
        Private eventAction As Global.System.Data.DataRowAction

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Sub New(ByVal row As dtblockRow, ByVal action As Global.System.Data.DataRowAction)
            MyBase.New()
            Me.eventRow = row
            Me.eventAction = action
        End Sub

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public ReadOnly Property Row() As dtblockRow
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

    Public Delegate Sub dtfinerateRowChangeEventHandler(ByVal sender As Object, ByVal e As dtfinerateRowChangeEvent)

    Public Class dtfinerateRowChangeEvent
        Inherits Global.System.EventArgs

        Private eventRow As dtfinerateRow
        Private eventAction As Global.System.Data.DataRowAction

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Sub New(ByVal row As dtfinerateRow, ByVal action As Global.System.Data.DataRowAction)
            MyBase.New()
            Me.eventRow = row
            Me.eventAction = action
        End Sub

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public ReadOnly Property Row() As dtfinerateRow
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

    Public Delegate Sub dtcirpolicyRowChangeEventHandler(ByVal sender As Object, ByVal e As dtcirpolicyRowChangeEvent)

    Public Class dtcirpolicyRowChangeEvent
        Inherits Global.System.EventArgs

        Private eventRow As dtcirpolicyRow
        Private eventAction As Global.System.Data.DataRowAction

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Sub New(ByVal row As dtcirpolicyRow, ByVal action As Global.System.Data.DataRowAction)
            MyBase.New()
            Me.eventRow = row
            Me.eventAction = action
        End Sub

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public ReadOnly Property Row() As dtcirpolicyRow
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

    Public Delegate Sub dtpatronpolicyRowChangeEventHandler(ByVal sender As Object, ByVal e As dtpatronpolicyRowChangeEvent)

    Public Class dtpatronpolicyRowChangeEvent
        Inherits Global.System.EventArgs

        Private eventRow As dtpatronpolicyRow
        Private eventAction As Global.System.Data.DataRowAction

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Sub New(ByVal row As dtpatronpolicyRow, ByVal action As Global.System.Data.DataRowAction)
            MyBase.New()
            Me.eventRow = row
            Me.eventAction = action
        End Sub

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public ReadOnly Property Row() As dtpatronpolicyRow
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

    Partial Public Class dtpatronpolicyRow
        Inherits Global.System.Data.DataRow

        Private tabledtpatronpolicy As dtpatronpolicyDataTable

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Friend Sub New(ByVal rb As Global.System.Data.DataRowBuilder)
            MyBase.New(rb)
            Me.tabledtpatronpolicy = CType(Me.Table, dtpatronpolicyDataTable)
        End Sub
    End Class

    Public Delegate Sub dtfinetypeRowChangeEventHandler(ByVal sender As Object, ByVal e As dtfinetypeRowChangeEvent)

    Public Class dtfinetypeRowChangeEvent
        Inherits Global.System.EventArgs

        Private eventRow As dtfinetypeRow
        Private eventAction As Global.System.Data.DataRowAction

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Sub New(ByVal row As dtfinetypeRow, ByVal action As Global.System.Data.DataRowAction)
            MyBase.New()
            Me.eventRow = row
            Me.eventAction = action
        End Sub

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public ReadOnly Property Row() As dtfinetypeRow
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
    Partial Public Class dtfinetypeDataTable
        Public Event dtfinetypeRowChanging As dtfinetypeRowChangeEventHandler
        Public Event dtfinetypeRowChanged As dtfinetypeRowChangeEventHandler
        Public Event dtfinetypeRowDeleting As dtfinetypeRowChangeEventHandler
        Public Event dtfinetypeRowDeleted As dtfinetypeRowChangeEventHandler

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Sub New()
            MyBase.New()
            Me.TableName = "dtfinetype"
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
        Public ReadOnly Property locationnameColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnlocationname
            End Get
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public ReadOnly Property itemclassnameColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnitemclassname
            End Get
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public ReadOnly Property finetypeColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnfinetype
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
        Public ReadOnly Property Count() As Integer
            Get
                Return Me.Rows.Count
            End Get
        End Property
    End Class
End Class
