''' <summary>
''' The inventory tables FrmPOInventory binds its grids to: floors, book cases, shelves and the
''' shelves waiting for their bib index. Each table takes its columns from the query rows merged
''' into it (lib_invfloor, lib_invbookcase, lib_invbookshelf), and its rows read the columns the
''' form's handlers use by name.
''' </summary>
Partial Public Class DsInv
    Inherits DataSet

    Public Sub New()
        DataSetName = "DsInv"
        Tables.Add(New InvFloorDataTable)
        Tables.Add(New InvCaseDataTable)
        Tables.Add(New InvShelfDataTable)
        Tables.Add(New InvIndexDataTable)
    End Sub

    Public Class InvFloorDataTable
        Inherits TypedTableBase(Of InvFloorRow)
        Public Sub New()
            TableName = "InvFloor"
        End Sub
        Protected Overrides Function NewRowFromBuilder(ByVal builder As DataRowBuilder) As DataRow
            Return New InvFloorRow(builder)
        End Function
        Protected Overrides Function GetRowType() As Type
            Return GetType(InvFloorRow)
        End Function
        Protected Overrides Function CreateInstance() As DataTable
            Return New InvFloorDataTable
        End Function
    End Class

    Public Class InvCaseDataTable
        Inherits TypedTableBase(Of InvCaseRow)
        Public Sub New()
            TableName = "InvCase"
        End Sub
        Protected Overrides Function NewRowFromBuilder(ByVal builder As DataRowBuilder) As DataRow
            Return New InvCaseRow(builder)
        End Function
        Protected Overrides Function GetRowType() As Type
            Return GetType(InvCaseRow)
        End Function
        Protected Overrides Function CreateInstance() As DataTable
            Return New InvCaseDataTable
        End Function
    End Class

    Public Class InvShelfDataTable
        Inherits TypedTableBase(Of InvShelfRow)
        Public Sub New()
            TableName = "InvShelf"
        End Sub
        Protected Overrides Function NewRowFromBuilder(ByVal builder As DataRowBuilder) As DataRow
            Return New InvShelfRow(builder)
        End Function
        Protected Overrides Function GetRowType() As Type
            Return GetType(InvShelfRow)
        End Function
        Protected Overrides Function CreateInstance() As DataTable
            Return New InvShelfDataTable
        End Function
    End Class

    Public Class InvIndexDataTable
        Inherits TypedTableBase(Of InvIndexRow)
        Public Sub New()
            TableName = "InvIndex"
        End Sub
        Protected Overrides Function NewRowFromBuilder(ByVal builder As DataRowBuilder) As DataRow
            Return New InvIndexRow(builder)
        End Function
        Protected Overrides Function GetRowType() As Type
            Return GetType(InvIndexRow)
        End Function
        Protected Overrides Function CreateInstance() As DataTable
            Return New InvIndexDataTable
        End Function
    End Class

    ''' <summary>A row's column as text, empty when the column is null or absent.</summary>
    Private Shared Function ColumnText(ByVal r As DataRow, ByVal name As String) As String
        If Not r.Table.Columns.Contains(name) Then Return ""
        Return r(name).ToString
    End Function

    Public Class InvFloorRow
        Inherits DataRow
        Friend Sub New(ByVal rb As DataRowBuilder)
            MyBase.New(rb)
        End Sub
        Public ReadOnly Property FloorID As String
            Get
                Return ColumnText(Me, "floorid")
            End Get
        End Property
        Public ReadOnly Property FloorName As String
            Get
                Return ColumnText(Me, "floorname")
            End Get
        End Property
    End Class

    Public Class InvCaseRow
        Inherits DataRow
        Friend Sub New(ByVal rb As DataRowBuilder)
            MyBase.New(rb)
        End Sub
        Public ReadOnly Property InvbcID As String
            Get
                Return ColumnText(Me, "invbcid")
            End Get
        End Property
        Public ReadOnly Property FloorID As String
            Get
                Return ColumnText(Me, "floorid")
            End Get
        End Property
        Public ReadOnly Property InvbcName As String
            Get
                Return ColumnText(Me, "invbcname")
            End Get
        End Property
        Public ReadOnly Property MapPath As String
            Get
                Return ColumnText(Me, "mappath")
            End Get
        End Property
        Public ReadOnly Property ItemClassID As String
            Get
                Return ColumnText(Me, "itemclassid")
            End Get
        End Property
    End Class

    Public Class InvShelfRow
        Inherits DataRow
        Friend Sub New(ByVal rb As DataRowBuilder)
            MyBase.New(rb)
        End Sub
        Public ReadOnly Property ShelfID As String
            Get
                Return ColumnText(Me, "shelfid")
            End Get
        End Property
        Public ReadOnly Property ShelfName As String
            Get
                Return ColumnText(Me, "shelfname")
            End Get
        End Property
        Public ReadOnly Property Ukey As String
            Get
                Return ColumnText(Me, "ukey")
            End Get
        End Property
        Public ReadOnly Property IndexStatus As Integer
            Get
                Return CInt(Val(ColumnText(Me, "indexstatus")))
            End Get
        End Property
    End Class

    Public Class InvIndexRow
        Inherits DataRow
        Friend Sub New(ByVal rb As DataRowBuilder)
            MyBase.New(rb)
        End Sub
        Public ReadOnly Property ShelfID As String
            Get
                Return ColumnText(Me, "shelfid")
            End Get
        End Property
        Public ReadOnly Property Ukey As String
            Get
                Return ColumnText(Me, "ukey")
            End Get
        End Property
        Public ReadOnly Property IndexStatus As Integer
            Get
                Return CInt(Val(ColumnText(Me, "indexstatus")))
            End Get
        End Property
    End Class
End Class
