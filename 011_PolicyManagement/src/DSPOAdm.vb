''' <summary>
''' The rest of the typed DataSet DSPOAdm whose tables stand in DSPOAdm.Designer.vb and its pieces: the
''' DataSet itself with its tables, and each table's row, row-change event and handler type.
''' </summary>
Partial Public Class DSPOAdm
    Private tabledtOfficer As dtOfficerDataTable
    Private tabledtLocation As dtLocationDataTable
    Private tabledtHoliday As dtHolidayDataTable
    Private tabledtOpenhour As dtOpenhourDataTable
    Private tabledatasetHeader As datasetHeaderDataTable
    Private tabledtGrpOfficer As dtGrpOfficerDataTable

    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Public Sub New()
        MyBase.New()
        Me.DataSetName = "DSPOAdm"
        Me.tabledtOfficer = New dtOfficerDataTable()
        MyBase.Tables.Add(Me.tabledtOfficer)
        Me.tabledtLocation = New dtLocationDataTable()
        MyBase.Tables.Add(Me.tabledtLocation)
        Me.tabledtHoliday = New dtHolidayDataTable()
        MyBase.Tables.Add(Me.tabledtHoliday)
        Me.tabledtOpenhour = New dtOpenhourDataTable()
        MyBase.Tables.Add(Me.tabledtOpenhour)
        Me.tabledatasetHeader = New datasetHeaderDataTable()
        MyBase.Tables.Add(Me.tabledatasetHeader)
        Me.tabledtGrpOfficer = New dtGrpOfficerDataTable()
        MyBase.Tables.Add(Me.tabledtGrpOfficer)
    End Sub

    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Public ReadOnly Property dtOfficer() As dtOfficerDataTable
        Get
            Return Me.tabledtOfficer
        End Get
    End Property

    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Public ReadOnly Property dtLocation() As dtLocationDataTable
        Get
            Return Me.tabledtLocation
        End Get
    End Property

    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Public ReadOnly Property dtHoliday() As dtHolidayDataTable
        Get
            Return Me.tabledtHoliday
        End Get
    End Property

    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Public ReadOnly Property dtOpenhour() As dtOpenhourDataTable
        Get
            Return Me.tabledtOpenhour
        End Get
    End Property

    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Public ReadOnly Property datasetHeader() As datasetHeaderDataTable
        Get
            Return Me.tabledatasetHeader
        End Get
    End Property

    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Public ReadOnly Property dtGrpOfficer() As dtGrpOfficerDataTable
        Get
            Return Me.tabledtGrpOfficer
        End Get
    End Property

    Public Delegate Sub dtOfficerRowChangeEventHandler(ByVal sender As Object, ByVal e As dtOfficerRowChangeEvent)

    Public Class dtOfficerRowChangeEvent
        Inherits Global.System.EventArgs

        Private eventRow As dtOfficerRow
        Private eventAction As Global.System.Data.DataRowAction

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Sub New(ByVal row As dtOfficerRow, ByVal action As Global.System.Data.DataRowAction)
            MyBase.New()
            Me.eventRow = row
            Me.eventAction = action
        End Sub

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public ReadOnly Property Row() As dtOfficerRow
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

    Partial Public Class dtOfficerRow
        Inherits Global.System.Data.DataRow

        Private tabledtOfficer As dtOfficerDataTable

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Friend Sub New(ByVal rb As Global.System.Data.DataRowBuilder)
            MyBase.New(rb)
            Me.tabledtOfficer = CType(Me.Table, dtOfficerDataTable)
        End Sub
    End Class

    Public Delegate Sub dtLocationRowChangeEventHandler(ByVal sender As Object, ByVal e As dtLocationRowChangeEvent)

    Public Class dtLocationRowChangeEvent
        Inherits Global.System.EventArgs

        Private eventRow As dtLocationRow
        Private eventAction As Global.System.Data.DataRowAction

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Sub New(ByVal row As dtLocationRow, ByVal action As Global.System.Data.DataRowAction)
            MyBase.New()
            Me.eventRow = row
            Me.eventAction = action
        End Sub

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public ReadOnly Property Row() As dtLocationRow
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

    Partial Public Class dtLocationRow
        Inherits Global.System.Data.DataRow

        Private tabledtLocation As dtLocationDataTable

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Friend Sub New(ByVal rb As Global.System.Data.DataRowBuilder)
            MyBase.New(rb)
            Me.tabledtLocation = CType(Me.Table, dtLocationDataTable)
        End Sub
    End Class

    Public Delegate Sub dtHolidayRowChangeEventHandler(ByVal sender As Object, ByVal e As dtHolidayRowChangeEvent)

    Public Class dtHolidayRowChangeEvent
        Inherits Global.System.EventArgs

        Private eventRow As dtHolidayRow
        Private eventAction As Global.System.Data.DataRowAction

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Sub New(ByVal row As dtHolidayRow, ByVal action As Global.System.Data.DataRowAction)
            MyBase.New()
            Me.eventRow = row
            Me.eventAction = action
        End Sub

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public ReadOnly Property Row() As dtHolidayRow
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

    Partial Public Class dtHolidayRow
        Inherits Global.System.Data.DataRow

        Private tabledtHoliday As dtHolidayDataTable

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Friend Sub New(ByVal rb As Global.System.Data.DataRowBuilder)
            MyBase.New(rb)
            Me.tabledtHoliday = CType(Me.Table, dtHolidayDataTable)
        End Sub
    End Class

    Public Delegate Sub dtOpenhourRowChangeEventHandler(ByVal sender As Object, ByVal e As dtOpenhourRowChangeEvent)

    Public Class dtOpenhourRowChangeEvent
        Inherits Global.System.EventArgs

        Private eventRow As dtOpenhourRow
        Private eventAction As Global.System.Data.DataRowAction

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Sub New(ByVal row As dtOpenhourRow, ByVal action As Global.System.Data.DataRowAction)
            MyBase.New()
            Me.eventRow = row
            Me.eventAction = action
        End Sub

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public ReadOnly Property Row() As dtOpenhourRow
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

    Partial Public Class dtOpenhourRow
        Inherits Global.System.Data.DataRow

        Private tabledtOpenhour As dtOpenhourDataTable

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Friend Sub New(ByVal rb As Global.System.Data.DataRowBuilder)
            MyBase.New(rb)
            Me.tabledtOpenhour = CType(Me.Table, dtOpenhourDataTable)
        End Sub
    End Class

    Public Delegate Sub datasetHeaderRowChangeEventHandler(ByVal sender As Object, ByVal e As datasetHeaderRowChangeEvent)

    Public Class datasetHeaderRowChangeEvent
        Inherits Global.System.EventArgs

        Private eventRow As datasetHeaderRow
        Private eventAction As Global.System.Data.DataRowAction

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Sub New(ByVal row As datasetHeaderRow, ByVal action As Global.System.Data.DataRowAction)
            MyBase.New()
            Me.eventRow = row
            Me.eventAction = action
        End Sub

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public ReadOnly Property Row() As datasetHeaderRow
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

    Partial Public Class datasetHeaderRow
        Inherits Global.System.Data.DataRow

        Private tabledatasetHeader As datasetHeaderDataTable

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Friend Sub New(ByVal rb As Global.System.Data.DataRowBuilder)
            MyBase.New(rb)
            Me.tabledatasetHeader = CType(Me.Table, datasetHeaderDataTable)
        End Sub
    End Class

    Public Delegate Sub dtGrpOfficerRowChangeEventHandler(ByVal sender As Object, ByVal e As dtGrpOfficerRowChangeEvent)

    Public Class dtGrpOfficerRowChangeEvent
        Inherits Global.System.EventArgs

        Private eventRow As dtGrpOfficerRow
        Private eventAction As Global.System.Data.DataRowAction

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Sub New(ByVal row As dtGrpOfficerRow, ByVal action As Global.System.Data.DataRowAction)
            MyBase.New()
            Me.eventRow = row
            Me.eventAction = action
        End Sub

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public ReadOnly Property Row() As dtGrpOfficerRow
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
    Partial Public Class dtGrpOfficerDataTable

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Sub New()
            MyBase.New()
            Me.TableName = "dtGrpOfficer"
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
        Public ReadOnly Property offgrpidColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnoffgrpid
            End Get
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public ReadOnly Property OFFGRPNAMEColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnOFFGRPNAME
            End Get
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public ReadOnly Property OFFGRPDESCRIPTColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnOFFGRPDESCRIPT
            End Get
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public ReadOnly Property moduleidColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnmoduleid
            End Get
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public ReadOnly Property modulenameColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnmodulename
            End Get
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public ReadOnly Property rootroleidColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnrootroleid
            End Get
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public ReadOnly Property rootnameColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnrootname
            End Get
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public ReadOnly Property rootpriorityColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnrootpriority
            End Get
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public ReadOnly Property l1roleidColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnl1roleid
            End Get
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public ReadOnly Property l1parentidColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnl1parentid
            End Get
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public ReadOnly Property l1nameColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnl1name
            End Get
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public ReadOnly Property l1priorityColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnl1priority
            End Get
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public ReadOnly Property l2roleidColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnl2roleid
            End Get
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public ReadOnly Property l2parentidColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnl2parentid
            End Get
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public ReadOnly Property l2nameColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnl2name
            End Get
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public ReadOnly Property l2priorityColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnl2priority
            End Get
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public ReadOnly Property roleaccessColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnroleaccess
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
