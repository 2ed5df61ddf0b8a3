' Defines the typed DataSet DsBudget, which holds seven named tables for borrowing, budget report,
' cancel, summary borrowing, summary transfer, transfer and budget-use data. It also defines typed
' row classes whose String properties read and write those tables' columns, and an EventArgs class
' per table that carries a row and its DataRowAction. The constructor runs InitClass inside
' BeginInit/EndInit to create the tables, add them to Tables and cache them in private fields that
' the read-only table properties return. InitVars re-reads those fields from Tables by name
' whenever a table or relation is removed, and on a fresh Clone.
Partial Class DsBudget
    Partial Class dtCancelDataTable

    End Class

End Class

Partial Class DsBudget
End Class

' The typed DataSet's members that its split Designer files lack, in the TypedDataSetGenerator's form.
Partial Public Class DsBudget

    ''' <summary>
    ''' Cached references to the seven tables. InitClass fills them when the DataSet is built, and
    ''' InitVars refreshes them from Tables by name. Once a table with one of these names has been
    ''' removed from Tables, InitVars leaves its field as Nothing, so the matching property then
    ''' returns Nothing.
    ''' </summary>
    Private tabledtBorrowing As dtBorrowingDataTable
    Private tabledtBudgetReport As dtBudgetReportDataTable
    Private tabledtCancel As dtCancelDataTable
    Private tabledtSummaryBorrowing As dtSummaryBorrowingDataTable
    Private tabledtSummaryTransfer As dtSummaryTransferDataTable
    Private tabledtTransfer As dtTransferDataTable
    Private tabledtUseBudget As dtUseBudgetDataTable

    ''' <summary>
    ''' Builds an empty DsBudget with all seven tables in place; callers add rows later. The steps
    ''' run in a fixed order: schema setup inside BeginInit/EndInit comes first, and event wiring
    ''' comes only after the tables exist.
    ''' </summary>
    Public Sub New()
        MyBase.New
        ' BeginInit marks the DataSet as being initialized, so InitClass can set properties and
        ' add tables as one batch. It must be paired with the EndInit below, or the DataSet stays
        ' in its initializing state.
        Me.BeginInit
        Me.InitClass
        ' One handler instance serves both collections. It is attached only after InitClass has
        ' added the tables, so those seven adds never reach SchemaChanged. From here on, any table
        ' or relation removal makes the cached fields re-read Tables.
        Dim schemaChangedHandler As Global.System.ComponentModel.CollectionChangeEventHandler = AddressOf Me.SchemaChanged
        AddHandler MyBase.Tables.CollectionChanged, schemaChangedHandler
        ' A relation removal also triggers InitVars, which re-reads all seven table fields even
        ' though no table left Tables.
        AddHandler MyBase.Relations.CollectionChanged, schemaChangedHandler
        ' Closes the batch opened by BeginInit; the DataSet behaves as fully initialized only
        ' after this call.
        Me.EndInit
    End Sub

    ''' <summary>
    ''' Browsable(false) hides the table from property browsers such as the designer's property
    ''' grid, while code still reaches it through this property. The getter returns the cached field
    ''' directly, so it yields whatever InitClass or the last InitVars stored, and Nothing once
    ''' dtBorrowing has been removed from Tables.
    ''' </summary>
    <Global.System.ComponentModel.Browsable(false)>  _
    Public ReadOnly Property dtBorrowing() As dtBorrowingDataTable
        Get
            Return Me.tabledtBorrowing
        End Get
    End Property

    <Global.System.ComponentModel.Browsable(false)>  _
    Public ReadOnly Property dtBudgetReport() As dtBudgetReportDataTable
        Get
            Return Me.tabledtBudgetReport
        End Get
    End Property

    ''' <summary>
    ''' Follows the same pattern as the other table properties. Callers that may run after a table
    ''' removal need to check for Nothing before using dtCancel.
    ''' </summary>
    <Global.System.ComponentModel.Browsable(false)>  _
    Public ReadOnly Property dtCancel() As dtCancelDataTable
        Get
            Return Me.tabledtCancel
        End Get
    End Property

    <Global.System.ComponentModel.Browsable(false)>  _
    Public ReadOnly Property dtSummaryBorrowing() As dtSummaryBorrowingDataTable
        Get
            Return Me.tabledtSummaryBorrowing
        End Get
    End Property

    <Global.System.ComponentModel.Browsable(false)>  _
    Public ReadOnly Property dtSummaryTransfer() As dtSummaryTransferDataTable
        Get
            Return Me.tabledtSummaryTransfer
        End Get
    End Property

    <Global.System.ComponentModel.Browsable(false)>  _
    Public ReadOnly Property dtTransfer() As dtTransferDataTable
        Get
            Return Me.tabledtTransfer
        End Get
    End Property

    ''' <summary>
    ''' Last of the seven table accessors; there is exactly one property for each table that
    ''' InitClass adds.
    ''' </summary>
    <Global.System.ComponentModel.Browsable(false)>  _
    Public ReadOnly Property dtUseBudget() As dtUseBudgetDataTable
        Get
            Return Me.tabledtUseBudget
        End Get
    End Property

    ''' <summary>
    ''' Returns a copy of this DataSet's structure. The base DataSet.Clone copies table structure,
    ''' relations and constraints but no rows. This override then repairs the typed state of the
    ''' copy so that its table properties and serialization mode line up with this instance.
    ''' </summary>
    Public Overrides Function Clone() As Global.System.Data.DataSet
        ' The CType succeeds only if the base Clone produced an object of this same runtime type;
        ' a plain DataSet here would raise InvalidCastException.
        Dim cln As DsBudget = CType(MyBase.Clone,DsBudget)
        ' InitVars on the clone looks up each table by name in the clone's own Tables and
        ' refreshes the clone's fields and the tables' column fields. As a result, cln.dtBorrowing
        ' and the other properties refer to tables held by the clone's Tables collection.
        cln.InitVars
        ' Carries the source's SchemaSerializationMode over to the copy. Without this line, a
        ' source switched to ExcludeSchema would yield a clone that keeps whatever mode its own
        ' construction set.
        cln.SchemaSerializationMode = Me.SchemaSerializationMode
        Return cln
    End Function

    ''' <summary>
    ''' Returning False tells designer serialization not to persist the Tables collection. The
    ''' constructor already rebuilds every table through InitClass, so persisting them as well would
    ''' describe the same tables a second time.
    ''' </summary>
    Protected Overrides Function ShouldSerializeTables() As Boolean
        Return false
    End Function

    ''' <summary>
    ''' Relations are kept out of designer serialization for the same reason; InitClass creates no
    ''' relations here.
    ''' </summary>
    Protected Overrides Function ShouldSerializeRelations() As Boolean
        Return false
    End Function

    ''' <summary>
    ''' Parameterless form used by Clone and SchemaChanged. By passing True, it also re-binds each
    ''' found table's own column fields.
    ''' </summary>
    Friend Overloads Sub InitVars()
        Me.InitVars(true)
    End Sub
    
    ''' <summary>
    ''' Re-binds the seven typed-table fields to whatever Tables currently holds under each fixed
    ''' name, in the same order InitClass adds them. When initTable is True, each table that was
    ''' found also refreshes its cached column fields through its own InitVars; with False, only the
    ''' DataSet-level fields change. A missing table is tolerated and left as Nothing. A table
    ''' present under one of these names but not of the matching typed class is not tolerated: the
    ''' CType then throws InvalidCastException.
    ''' </summary>
    Friend Overloads Sub InitVars(ByVal initTable As Boolean)
        ' Tables(name) yields Nothing when no table has that name, and CType of Nothing gives
        ' Nothing, so a removed dtBorrowing simply clears this field.
        Me.tabledtBorrowing = CType(MyBase.Tables("dtBorrowing"),dtBorrowingDataTable)
        If (initTable = true) Then
            ' The Nothing check keeps a missing table from causing a NullReferenceException when
            ' initTable is True.
            If (Not (Me.tabledtBorrowing) Is Nothing) Then
                ' The table's InitVars re-binds its column fields, such as the one behind
                ' BORIDColumn, to the columns it now holds; the Column properties and typed row
                ' getters read those fields.
                Me.tabledtBorrowing.InitVars
            End If
        End If
        ' Each following block repeats the same lookup, flag check and Nothing guard for the next
        ' table. The blocks are independent, so one missing table does not stop the others from
        ' being bound.
        Me.tabledtBudgetReport = CType(MyBase.Tables("dtBudgetReport"),dtBudgetReportDataTable)
        If (initTable = true) Then
            If (Not (Me.tabledtBudgetReport) Is Nothing) Then
                Me.tabledtBudgetReport.InitVars
            End If
        End If
        Me.tabledtCancel = CType(MyBase.Tables("dtCancel"),dtCancelDataTable)
        If (initTable = true) Then
            If (Not (Me.tabledtCancel) Is Nothing) Then
                Me.tabledtCancel.InitVars
            End If
        End If
        Me.tabledtSummaryBorrowing = CType(MyBase.Tables("dtSummaryBorrowing"),dtSummaryBorrowingDataTable)
        If (initTable = true) Then
            If (Not (Me.tabledtSummaryBorrowing) Is Nothing) Then
                Me.tabledtSummaryBorrowing.InitVars
            End If
        End If
        Me.tabledtSummaryTransfer = CType(MyBase.Tables("dtSummaryTransfer"),dtSummaryTransferDataTable)
        If (initTable = true) Then
            If (Not (Me.tabledtSummaryTransfer) Is Nothing) Then
                Me.tabledtSummaryTransfer.InitVars
            End If
        End If
        Me.tabledtTransfer = CType(MyBase.Tables("dtTransfer"),dtTransferDataTable)
        If (initTable = true) Then
            If (Not (Me.tabledtTransfer) Is Nothing) Then
                Me.tabledtTransfer.InitVars
            End If
        End If
        ' A new typed table needs its own block here as well as its entry in InitClass, or
        ' InitVars never refreshes its field.
        Me.tabledtUseBudget = CType(MyBase.Tables("dtUseBudget"),dtUseBudgetDataTable)
        If (initTable = true) Then
            If (Not (Me.tabledtUseBudget) Is Nothing) Then
                Me.tabledtUseBudget.InitVars
            End If
        End If
    End Sub

    ''' <summary>
    ''' Sets the DataSet-level schema settings, then creates the seven typed tables, adding each to
    ''' Tables as soon as it is created and caching it in its field. It runs once, from the
    ''' constructor, before the SchemaChanged handler is attached.
    ''' </summary>
    Private Sub InitClass()
        ' DataSetName, Prefix and Namespace name the root element and XML namespace used in the
        ' DataSet's schema and whenever it is written or read as XML.
        Me.DataSetName = "DsBudget"
        Me.Prefix = ""
        Me.Namespace = "http://tempuri.org/DsBudget.xsd"
        ' With EnforceConstraints True, constraints defined on the tables are checked as rows
        ' change, and a violation raises an exception instead of being stored.
        Me.EnforceConstraints = true
        ' IncludeSchema makes serialization of this DataSet carry its schema along with the data;
        ' Clone copies this setting onto its copy.
        Me.SchemaSerializationMode = Global.System.Data.SchemaSerializationMode.IncludeSchema
        ' Tables are added in a fixed order, so their indexes in Tables are dtBorrowing 0,
        ' dtBudgetReport 1, dtCancel 2, dtSummaryBorrowing 3, dtSummaryTransfer 4, dtTransfer 5
        ' and dtUseBudget 6. Code that indexes Tables by number depends on this order.
        Me.tabledtBorrowing = New dtBorrowingDataTable()
        ' Adding the table to Tables attaches it to this DataSet, so from here on its DataSet
        ' property is this instance. The table keeps the name its own constructor set, which is
        ' the name InitVars later looks up.
        MyBase.Tables.Add(Me.tabledtBorrowing)
        Me.tabledtBudgetReport = New dtBudgetReportDataTable()
        MyBase.Tables.Add(Me.tabledtBudgetReport)
        Me.tabledtCancel = New dtCancelDataTable()
        MyBase.Tables.Add(Me.tabledtCancel)
        Me.tabledtSummaryBorrowing = New dtSummaryBorrowingDataTable()
        MyBase.Tables.Add(Me.tabledtSummaryBorrowing)
        Me.tabledtSummaryTransfer = New dtSummaryTransferDataTable()
        MyBase.Tables.Add(Me.tabledtSummaryTransfer)
        Me.tabledtTransfer = New dtTransferDataTable()
        MyBase.Tables.Add(Me.tabledtTransfer)
        ' dtUseBudget is added last; its field and this Tables entry are the same object until a
        ' removal or Clone leads InitVars to rebind it.
        Me.tabledtUseBudget = New dtUseBudgetDataTable()
        MyBase.Tables.Add(Me.tabledtUseBudget)
    End Sub

    ''' <summary>
    ''' Handles the CollectionChanged events of both Tables and Relations; the constructor attaches
    ''' it.
    ''' </summary>
    Private Sub SchemaChanged(ByVal sender As Object, ByVal e As Global.System.ComponentModel.CollectionChangeEventArgs)
        ' Only Remove is handled; Add and Refresh do nothing. A table added later under one of the
        ' seven names is therefore not bound to its field until something calls InitVars again,
        ' for example the next removal of any table or relation.
        If (e.Action = Global.System.ComponentModel.CollectionChangeAction.Remove) Then
            Me.InitVars
        End If
    End Sub

    ''' <summary>
    ''' Delegate types for typed row-change events, one per table. Each handler receives the sender
    ''' and an event-args object carrying the typed row and its DataRowAction.
    ''' </summary>
    Public Delegate Sub dtBorrowingRowChangeEventHandler(ByVal sender As Object, ByVal e As dtBorrowingRowChangeEvent)

    Public Delegate Sub dtBudgetReportRowChangeEventHandler(ByVal sender As Object, ByVal e As dtBudgetReportRowChangeEvent)

    Public Delegate Sub dtCancelRowChangeEventHandler(ByVal sender As Object, ByVal e As dtCancelRowChangeEvent)

    Public Delegate Sub dtSummaryBorrowingRowChangeEventHandler(ByVal sender As Object, ByVal e As dtSummaryBorrowingRowChangeEvent)

    Public Delegate Sub dtSummaryTransferRowChangeEventHandler(ByVal sender As Object, ByVal e As dtSummaryTransferRowChangeEvent)

    Public Delegate Sub dtTransferRowChangeEventHandler(ByVal sender As Object, ByVal e As dtTransferRowChangeEvent)

    Public Delegate Sub dtUseBudgetRowChangeEventHandler(ByVal sender As Object, ByVal e As dtUseBudgetRowChangeEvent)

    Partial Public Class dtBorrowingDataTable

        ''' <summary>
        ''' Creates an empty dtBorrowing table, ready to be added to a DataSet.
        ''' </summary>
        Public Sub New()
            MyBase.New
            ' TableName is set before InitClass, so the name that InitVars searches for in Tables
            ' is already in place by the time the table is added.
            Me.TableName = "dtBorrowing"
            ' BeginInit/EndInit bracket the column setup in InitClass, just as the DataSet
            ' constructor brackets its table setup.
            Me.BeginInit
            Me.InitClass
            Me.EndInit
        End Sub

        ''' <summary>
        ''' Creates a dtBorrowing table that takes its name and settings from an existing DataTable.
        ''' TableName, Prefix and MinimumCapacity are copied unconditionally; CaseSensitive, Locale
        ''' and Namespace are copied only where the source differs from its own DataSet. Because it
        ''' reads table.DataSet, the source must belong to a DataSet, or a NullReferenceException
        ''' follows. It calls neither InitClass nor InitVars, so this constructor adds no columns
        ''' and leaves the column fields unset.
        ''' </summary>
        Friend Sub New(ByVal table As Global.System.Data.DataTable)
            MyBase.New
            Me.TableName = table.TableName
            ' Copies CaseSensitive only when the source overrides its DataSet's setting. When the
            ' two match, the new table is left to take the setting from whichever DataSet it later
            ' joins.
            If (table.CaseSensitive <> table.DataSet.CaseSensitive) Then
                Me.CaseSensitive = table.CaseSensitive
            End If
            ' Locales are compared through ToString, which gives the culture name. A source at
            ' en-US inside an en-US DataSet counts as equal and nothing is copied, while a source
            ' set to fr-FR inside an en-US DataSet passes fr-FR on.
            If (table.Locale.ToString <> table.DataSet.Locale.ToString) Then
                Me.Locale = table.Locale
            End If
            ' Namespace follows the same rule: it is copied only when the source table has a
            ' namespace different from its DataSet's.
            If (table.Namespace <> table.DataSet.Namespace) Then
                Me.Namespace = table.Namespace
            End If
            ' Prefix and MinimumCapacity are copied whether or not they differ from the DataSet's
            ' values.
            Me.Prefix = table.Prefix
            Me.MinimumCapacity = table.MinimumCapacity
        End Sub

        ''' <summary>
        ''' Deserialization constructor: the base DataTable constructor rebuilds the table, its
        ''' columns and its data from the SerializationInfo.
        ''' </summary>
        Protected Sub New(ByVal info As Global.System.Runtime.Serialization.SerializationInfo, ByVal context As Global.System.Runtime.Serialization.StreamingContext)
            MyBase.New(info, context)
            ' InitVars must run after the base constructor so that the cached column fields point
            ' at the deserialized columns. Without it, the Column properties and typed row getters
            ' would have no column to use.
            Me.InitVars
        End Sub

        ''' <summary>
        ''' Column accessors return cached DataColumn fields instead of looking the column up by
        ''' name on each call. The fields are only as current as the last InitClass or InitVars on
        ''' this table.
        ''' </summary>
        Public ReadOnly Property BORIDColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnBORID
            End Get
        End Property

        Public ReadOnly Property BORCODEColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnBORCODE
            End Get
        End Property

        Public ReadOnly Property BORROWERColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnBORROWER
            End Get
        End Property

        Public ReadOnly Property LENDERColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnLENDER
            End Get
        End Property

        Public ReadOnly Property BORDATEColumn() As Global.System.Data.DataColumn
            Get
                ' Like every Column property, BORDATEColumn returns the DataColumn object, not a
                ' value; reading a date needs a row, as in row(table.BORDATEColumn).
                Return Me.columnBORDATE
            End Get
        End Property

        Public ReadOnly Property BORTIMEColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnBORTIME
            End Get
        End Property

        Public ReadOnly Property BORAMOUNTColumn() As Global.System.Data.DataColumn
            Get
                ' Using the returned column as the row indexer key, as in
                ' row(table.BORAMOUNTColumn), reaches the same cell as row("BORAMOUNT") without a
                ' name lookup.
                Return Me.columnBORAMOUNT
            End Get
        End Property

        Public ReadOnly Property BORSTATUSColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnBORSTATUS
            End Get
        End Property

        Public ReadOnly Property BORTYPEColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnBORTYPE
            End Get
        End Property

        Public ReadOnly Property OFFICERIDColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnOFFICERID
            End Get
        End Property

        Public ReadOnly Property PAYFLAGColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnPAYFLAG
            End Get
        End Property

        Public ReadOnly Property serverdateColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnserverdate
            End Get
        End Property

        Public ReadOnly Property DOCNAMEColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnDOCNAME
            End Get
        End Property

        Public ReadOnly Property SUBJECTColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnSUBJECT
            End Get
        End Property

        Public ReadOnly Property BODYColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnBODY
            End Get
        End Property

        Public ReadOnly Property FOOTERColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnFOOTER
            End Get
        End Property

        Public ReadOnly Property PATRONColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnPATRON
            End Get
        End Property

        Public ReadOnly Property POSITIONColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnPOSITION
            End Get
        End Property

        Public ReadOnly Property TELColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnTEL
            End Get
        End Property

        Public ReadOnly Property FAXColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnFAX
            End Get
        End Property

        Public ReadOnly Property officernameColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnofficername
            End Get
        End Property
    End Class

    Partial Public Class dtBorrowingRow

        ''' <summary>
        ''' Typed accessor for the FOOTER column. The getter reads the row's value through the
        ''' owning typed table's column field and converts it to String. A DBNull value makes that
        ''' conversion raise InvalidCastException, which is rethrown as StrongTypingException.
        ''' Callers that expect empty cells must check the cell for DBNull before reading the
        ''' property.
        ''' </summary>
        Public Property FOOTER() As String
            Get
                Try 
                    ' The cast applies Visual Basic's Object-to-String conversion, so a value that
                    ' is already a String comes back unchanged.
                    Return CType(Me(Me.tabledtBorrowing.FOOTERColumn),String)
                Catch e As Global.System.InvalidCastException
                    ' The original InvalidCastException is kept as the InnerException, so the
                    ' conversion's own message stays available alongside the column and table
                    ' named here.
                    Throw New Global.System.Data.StrongTypingException("The value for column 'FOOTER' in table 'dtBorrowing' is DBNull.", e)
                End Try
            End Get
            Set
                ' The setter writes through the DataRow indexer, so the column's type and
                ' constraints apply to the assignment and row-change events fire just as for an
                ' untyped write.
                Me(Me.tabledtBorrowing.FOOTERColumn) = value
            End Set
        End Property

        ''' <summary>
        ''' PATRON, POSITION, TEL, FAX and officername follow the FOOTER pattern exactly; only the
        ''' column and the exception text change.
        ''' </summary>
        Public Property PATRON() As String
            Get
                Try 
                    Return CType(Me(Me.tabledtBorrowing.PATRONColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'PATRON' in table 'dtBorrowing' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tabledtBorrowing.PATRONColumn) = value
            End Set
        End Property

        Public Property POSITION() As String
            Get
                Try 
                    Return CType(Me(Me.tabledtBorrowing.POSITIONColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'POSITION' in table 'dtBorrowing' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tabledtBorrowing.POSITIONColumn) = value
            End Set
        End Property

        Public Property TEL() As String
            Get
                Try 
                    Return CType(Me(Me.tabledtBorrowing.TELColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'TEL' in table 'dtBorrowing' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tabledtBorrowing.TELColumn) = value
            End Set
        End Property

        Public Property FAX() As String
            Get
                Try 
                    Return CType(Me(Me.tabledtBorrowing.FAXColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'FAX' in table 'dtBorrowing' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tabledtBorrowing.FAXColumn) = value
            End Set
        End Property

        Public Property officername() As String
            Get
                Try 
                    Return CType(Me(Me.tabledtBorrowing.officernameColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'officername' in table 'dtBorrowing' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tabledtBorrowing.officernameColumn) = value
            End Set
        End Property

        ''' <summary>
        ''' fromname, toname, fromapprover and toapprover use the same get/set pattern; each getter
        ''' raises a StrongTypingException naming its own column when the cell is DBNull.
        ''' </summary>
        Public Property fromname() As String
            Get
                Try 
                    Return CType(Me(Me.tabledtBorrowing.fromnameColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'fromname' in table 'dtBorrowing' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tabledtBorrowing.fromnameColumn) = value
            End Set
        End Property

        Public Property toname() As String
            Get
                Try 
                    Return CType(Me(Me.tabledtBorrowing.tonameColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'toname' in table 'dtBorrowing' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tabledtBorrowing.tonameColumn) = value
            End Set
        End Property

        Public Property fromapprover() As String
            Get
                Try 
                    Return CType(Me(Me.tabledtBorrowing.fromapproverColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'fromapprover' in table 'dtBorrowing' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tabledtBorrowing.fromapproverColumn) = value
            End Set
        End Property

        Public Property toapprover() As String
            Get
                Try 
                    Return CType(Me(Me.tabledtBorrowing.toapproverColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'toapprover' in table 'dtBorrowing' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tabledtBorrowing.toapproverColumn) = value
            End Set
        End Property
    End Class

    ''' <summary>
    ''' Event arguments for dtBorrowing row changes, matching dtBorrowingRowChangeEventHandler. The
    ''' row and action are set once in the constructor and exposed read-only, so a handler cannot
    ''' swap the row it was given.
    ''' </summary>
    Public Class dtBorrowingRowChangeEvent
        Inherits Global.System.EventArgs
        
        Private eventRow As dtBorrowingRow
        
        Private eventAction As Global.System.Data.DataRowAction
        
        ''' <summary>
        ''' Stores the row and action exactly as passed; neither is checked, so a Nothing row is
        ''' kept as Nothing.
        ''' </summary>
        Public Sub New(ByVal row As dtBorrowingRow, ByVal action As Global.System.Data.DataRowAction)
            MyBase.New
            Me.eventRow = row
            Me.eventAction = action
        End Sub
        
        Public ReadOnly Property Row() As dtBorrowingRow
            Get
                Return Me.eventRow
            End Get
        End Property
        
        ''' <summary>
        ''' The DataRowAction says what happened to the row, for example Add, Change or Delete.
        ''' </summary>
        Public ReadOnly Property Action() As Global.System.Data.DataRowAction
            Get
                Return Me.eventAction
            End Get
        End Property
    End Class

    Partial Public Class dtBudgetReportDataTable
    End Class

    Partial Public Class dtBudgetReportRow
        Inherits Global.System.Data.DataRow

        ''' <summary>
        ''' Cached owning table, already typed, so each property reaches its column without casting
        ''' Me.Table again.
        ''' </summary>
        Private tabledtBudgetReport As dtBudgetReportDataTable

        ''' <summary>
        ''' Declared Friend because rows are created through their table rather than directly by
        ''' outside callers; the DataRowBuilder comes from the table when it builds a new row.
        ''' </summary>
        Friend Sub New(ByVal rb As Global.System.Data.DataRowBuilder)
            MyBase.New(rb)
            ' The base constructor sets Me.Table from the builder, so this cast picks up the
            ' dtBudgetReport table the row belongs to. A builder from any other table type would
            ' make the cast throw InvalidCastException.
            Me.tabledtBudgetReport = CType(Me.Table,dtBudgetReportDataTable)
        End Sub

        ''' <summary>
        ''' Each dtBudgetReport property reads and writes one column as a String. When the stored
        ''' value is DBNull, it throws StrongTypingException naming the column and the table.
        ''' </summary>
        Public Property upid() As String
            Get
                Try 
                    Return CType(Me(Me.tabledtBudgetReport.upidColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'upid' in table 'dtBudgetReport' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tabledtBudgetReport.upidColumn) = value
            End Set
        End Property

        Public Property unitnamethai() As String
            Get
                Try 
                    Return CType(Me(Me.tabledtBudgetReport.unitnamethaiColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'unitnamethai' in table 'dtBudgetReport' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tabledtBudgetReport.unitnamethaiColumn) = value
            End Set
        End Property

        Public Property unitcode() As String
            Get
                Try 
                    Return CType(Me(Me.tabledtBudgetReport.unitcodeColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'unitcode' in table 'dtBudgetReport' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tabledtBudgetReport.unitcodeColumn) = value
            End Set
        End Property

        ''' <summary>
        ''' amount is exposed as a String, as are balance and balancetemp below, so comparisons on
        ''' these values are textual. For example, "900" compares greater than "1500" because '9'
        ''' sorts after '1'. Parse them to numbers before summing or comparing amounts.
        ''' </summary>
        Public Property amount() As String
            Get
                Try 
                    Return CType(Me(Me.tabledtBudgetReport.amountColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'amount' in table 'dtBudgetReport' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tabledtBudgetReport.amountColumn) = value
            End Set
        End Property

        Public Property balance() As String
            Get
                Try 
                    Return CType(Me(Me.tabledtBudgetReport.balanceColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'balance' in table 'dtBudgetReport' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tabledtBudgetReport.balanceColumn) = value
            End Set
        End Property

        Public Property balancetemp() As String
            Get
                Try 
                    Return CType(Me(Me.tabledtBudgetReport.balancetempColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'balancetemp' in table 'dtBudgetReport' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tabledtBudgetReport.balancetempColumn) = value
            End Set
        End Property

        Public Property no() As String
            Get
                Try 
                    Return CType(Me(Me.tabledtBudgetReport.noColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'no' in table 'dtBudgetReport' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tabledtBudgetReport.noColumn) = value
            End Set
        End Property

        ''' <summary>
        ''' serverdate is a String here too, so any date ordering or arithmetic needs an explicit
        ''' parse with a known format.
        ''' </summary>
        Public Property serverdate() As String
            Get
                Try 
                    Return CType(Me(Me.tabledtBudgetReport.serverdateColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'serverdate' in table 'dtBudgetReport' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tabledtBudgetReport.serverdateColumn) = value
            End Set
        End Property

        Public Property reportheader() As String
            Get
                Try 
                    Return CType(Me(Me.tabledtBudgetReport.reportheaderColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'reportheader' in table 'dtBudgetReport' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tabledtBudgetReport.reportheaderColumn) = value
            End Set
        End Property

        Public Property borrow() As String
            Get
                Try 
                    Return CType(Me(Me.tabledtBudgetReport.borrowColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'borrow' in table 'dtBudgetReport' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tabledtBudgetReport.borrowColumn) = value
            End Set
        End Property

        Public Property lender() As String
            Get
                Try 
                    Return CType(Me(Me.tabledtBudgetReport.lenderColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'lender' in table 'dtBudgetReport' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tabledtBudgetReport.lenderColumn) = value
            End Set
        End Property

        Public Property transferee() As String
            Get
                Try 
                    Return CType(Me(Me.tabledtBudgetReport.transfereeColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'transferee' in table 'dtBudgetReport' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tabledtBudgetReport.transfereeColumn) = value
            End Set
        End Property

        Public Property transferor() As String
            Get
                Try 
                    Return CType(Me(Me.tabledtBudgetReport.transferorColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'transferor' in table 'dtBudgetReport' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tabledtBudgetReport.transferorColumn) = value
            End Set
        End Property
    End Class

    ''' <summary>
    ''' Event arguments for dtBudgetReport row changes: the same read-only pair of row and
    ''' DataRowAction as the other tables' event classes.
    ''' </summary>
    Public Class dtBudgetReportRowChangeEvent
        Inherits Global.System.EventArgs
        
        Private eventRow As dtBudgetReportRow
        
        Private eventAction As Global.System.Data.DataRowAction
        
        Public Sub New(ByVal row As dtBudgetReportRow, ByVal action As Global.System.Data.DataRowAction)
            MyBase.New
            Me.eventRow = row
            Me.eventAction = action
        End Sub
        
        Public ReadOnly Property Row() As dtBudgetReportRow
            Get
                Return Me.eventRow
            End Get
        End Property
        
        Public ReadOnly Property Action() As Global.System.Data.DataRowAction
            Get
                Return Me.eventAction
            End Get
        End Property
    End Class

    Partial Public Class dtCancelDataTable
    End Class

    Partial Public Class dtCancelRow

        ''' <summary>
        ''' Caches the owning dtCancel table from Me.Table right after the base constructor attaches
        ''' the row, so every property below can reach its typed column fields.
        ''' </summary>
        Friend Sub New(ByVal rb As Global.System.Data.DataRowBuilder)
            MyBase.New(rb)
            Me.tabledtCancel = CType(Me.Table,dtCancelDataTable)
        End Sub

        Public Property no() As String
            Get
                Try 
                    Return CType(Me(Me.tabledtCancel.noColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'no' in table 'dtCancel' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tabledtCancel.noColumn) = value
            End Set
        End Property

        Public Property unitname() As String
            Get
                Try 
                    Return CType(Me(Me.tabledtCancel.unitnameColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'unitname' in table 'dtCancel' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tabledtCancel.unitnameColumn) = value
            End Set
        End Property

        Public Property itemTitle() As String
            Get
                Try 
                    Return CType(Me(Me.tabledtCancel.itemTitleColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'itemTitle' in table 'dtCancel' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tabledtCancel.itemTitleColumn) = value
            End Set
        End Property

        Public Property isbn() As String
            Get
                Try 
                    Return CType(Me(Me.tabledtCancel.isbnColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'isbn' in table 'dtCancel' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tabledtCancel.isbnColumn) = value
            End Set
        End Property

        ''' <summary>
        ''' price, netprice and discount are all Strings. No code in this class computes one from
        ''' the others, so any net or discounted figure is whatever was written into the cell.
        ''' </summary>
        Public Property price() As String
            Get
                Try 
                    Return CType(Me(Me.tabledtCancel.priceColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'price' in table 'dtCancel' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tabledtCancel.priceColumn) = value
            End Set
        End Property

        Public Property netprice() As String
            Get
                Try 
                    Return CType(Me(Me.tabledtCancel.netpriceColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'netprice' in table 'dtCancel' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tabledtCancel.netpriceColumn) = value
            End Set
        End Property

        Public Property discount() As String
            Get
                Try 
                    Return CType(Me(Me.tabledtCancel.discountColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'discount' in table 'dtCancel' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tabledtCancel.discountColumn) = value
            End Set
        End Property

        Public Property docname() As String
            Get
                Try 
                    Return CType(Me(Me.tabledtCancel.docnameColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'docname' in table 'dtCancel' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tabledtCancel.docnameColumn) = value
            End Set
        End Property

        Public Property serverdate() As String
            Get
                Try 
                    Return CType(Me(Me.tabledtCancel.serverdateColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'serverdate' in table 'dtCancel' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tabledtCancel.serverdateColumn) = value
            End Set
        End Property

        Public Property quantity() As String
            Get
                Try 
                    Return CType(Me(Me.tabledtCancel.quantityColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'quantity' in table 'dtCancel' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tabledtCancel.quantityColumn) = value
            End Set
        End Property

        Public Property pcsdetailthai() As String
            Get
                Try 
                    Return CType(Me(Me.tabledtCancel.pcsdetailthaiColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'pcsdetailthai' in table 'dtCancel' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tabledtCancel.pcsdetailthaiColumn) = value
            End Set
        End Property

        Public Property ACQTYPEDESC() As String
            Get
                Try 
                    Return CType(Me(Me.tabledtCancel.ACQTYPEDESCColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'ACQTYPEDESC' in table 'dtCancel' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tabledtCancel.ACQTYPEDESCColumn) = value
            End Set
        End Property

        ''' <summary>
        ''' total is also stored and returned as a String. A caller that wants a number must convert
        ''' it, and a DBNull total raises StrongTypingException like every other getter.
        ''' </summary>
        Public Property total() As String
            Get
                Try 
                    Return CType(Me(Me.tabledtCancel.totalColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'total' in table 'dtCancel' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tabledtCancel.totalColumn) = value
            End Set
        End Property
    End Class

    ''' <summary>
    ''' Event arguments pairing a dtCancelRow with its DataRowAction, consumed by
    ''' dtCancelRowChangeEventHandler.
    ''' </summary>
    Public Class dtCancelRowChangeEvent
        Inherits Global.System.EventArgs
        
        Private eventRow As dtCancelRow
        
        Private eventAction As Global.System.Data.DataRowAction
        
        Public Sub New(ByVal row As dtCancelRow, ByVal action As Global.System.Data.DataRowAction)
            MyBase.New
            Me.eventRow = row
            Me.eventAction = action
        End Sub
        
        Public ReadOnly Property Row() As dtCancelRow
            Get
                Return Me.eventRow
            End Get
        End Property
        
        Public ReadOnly Property Action() As Global.System.Data.DataRowAction
            Get
                Return Me.eventAction
            End Get
        End Property
    End Class

    Partial Public Class dtSummaryBorrowingDataTable
    End Class

    Partial Public Class dtSummaryBorrowingRow
    End Class

    ''' <summary>
    ''' Event arguments pairing a dtSummaryBorrowingRow with its DataRowAction, consumed by
    ''' dtSummaryBorrowingRowChangeEventHandler; both values are fixed at construction.
    ''' </summary>
    Public Class dtSummaryBorrowingRowChangeEvent
        Inherits Global.System.EventArgs
        
        Private eventRow As dtSummaryBorrowingRow
        
        Private eventAction As Global.System.Data.DataRowAction
        
        Public Sub New(ByVal row As dtSummaryBorrowingRow, ByVal action As Global.System.Data.DataRowAction)
            MyBase.New
            Me.eventRow = row
            Me.eventAction = action
        End Sub
        
        Public ReadOnly Property Row() As dtSummaryBorrowingRow
            Get
                Return Me.eventRow
            End Get
        End Property
        
        Public ReadOnly Property Action() As Global.System.Data.DataRowAction
            Get
                Return Me.eventAction
            End Get
        End Property
    End Class

    Partial Public Class dtSummaryTransferDataTable
    End Class

    Partial Public Class dtSummaryTransferRow
    End Class

    ''' <summary>
    ''' Event arguments pairing a dtSummaryTransferRow with its DataRowAction, consumed by
    ''' dtSummaryTransferRowChangeEventHandler; both values are fixed at construction.
    ''' </summary>
    Public Class dtSummaryTransferRowChangeEvent
        Inherits Global.System.EventArgs
        
        Private eventRow As dtSummaryTransferRow
        
        Private eventAction As Global.System.Data.DataRowAction
        
        Public Sub New(ByVal row As dtSummaryTransferRow, ByVal action As Global.System.Data.DataRowAction)
            MyBase.New
            Me.eventRow = row
            Me.eventAction = action
        End Sub
        
        Public ReadOnly Property Row() As dtSummaryTransferRow
            Get
                Return Me.eventRow
            End Get
        End Property
        
        Public ReadOnly Property Action() As Global.System.Data.DataRowAction
            Get
                Return Me.eventAction
            End Get
        End Property
    End Class

    Partial Public Class dtTransferDataTable
    End Class

    Partial Public Class dtTransferRow
        Inherits Global.System.Data.DataRow

        ''' <summary>
        ''' Typed owning table, set once by the constructor and used by every property of the row.
        ''' </summary>
        Private tabledtTransfer As dtTransferDataTable

        ''' <summary>
        ''' Same construction rule as the other typed rows: the table supplies the builder, and the
        ''' cast fails if Me.Table is not a dtTransferDataTable.
        ''' </summary>
        Friend Sub New(ByVal rb As Global.System.Data.DataRowBuilder)
            MyBase.New(rb)
            Me.tabledtTransfer = CType(Me.Table,dtTransferDataTable)
        End Sub

        ''' <summary>
        ''' TNFID is read and written as a String, like every dtTransfer column, including TNFDATE,
        ''' TNFTIME and TNFAMOUNT below.
        ''' </summary>
        Public Property TNFID() As String
            Get
                Try 
                    Return CType(Me(Me.tabledtTransfer.TNFIDColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'TNFID' in table 'dtTransfer' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tabledtTransfer.TNFIDColumn) = value
            End Set
        End Property

        Public Property TNFCODE() As String
            Get
                Try 
                    Return CType(Me(Me.tabledtTransfer.TNFCODEColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'TNFCODE' in table 'dtTransfer' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tabledtTransfer.TNFCODEColumn) = value
            End Set
        End Property

        Public Property TRANSFEREE() As String
            Get
                Try 
                    Return CType(Me(Me.tabledtTransfer.TRANSFEREEColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'TRANSFEREE' in table 'dtTransfer' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tabledtTransfer.TRANSFEREEColumn) = value
            End Set
        End Property

        Public Property TRANSFEROR() As String
            Get
                Try 
                    Return CType(Me(Me.tabledtTransfer.TRANSFERORColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'TRANSFEROR' in table 'dtTransfer' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tabledtTransfer.TRANSFERORColumn) = value
            End Set
        End Property

        Public Property TNFDATE() As String
            Get
                Try 
                    Return CType(Me(Me.tabledtTransfer.TNFDATEColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'TNFDATE' in table 'dtTransfer' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tabledtTransfer.TNFDATEColumn) = value
            End Set
        End Property

        Public Property TNFTIME() As String
            Get
                Try 
                    Return CType(Me(Me.tabledtTransfer.TNFTIMEColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'TNFTIME' in table 'dtTransfer' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tabledtTransfer.TNFTIMEColumn) = value
            End Set
        End Property

        ''' <summary>
        ''' TNFAMOUNT is a String, so the budget amount columns' textual-comparison caveat applies
        ''' here too: compare or add values only after parsing them.
        ''' </summary>
        Public Property TNFAMOUNT() As String
            Get
                Try 
                    Return CType(Me(Me.tabledtTransfer.TNFAMOUNTColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'TNFAMOUNT' in table 'dtTransfer' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tabledtTransfer.TNFAMOUNTColumn) = value
            End Set
        End Property

        Public Property TNFSTATUS() As String
            Get
                Try 
                    Return CType(Me(Me.tabledtTransfer.TNFSTATUSColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'TNFSTATUS' in table 'dtTransfer' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tabledtTransfer.TNFSTATUSColumn) = value
            End Set
        End Property

        Public Property OFFICERID() As String
            Get
                Try 
                    Return CType(Me(Me.tabledtTransfer.OFFICERIDColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'OFFICERID' in table 'dtTransfer' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tabledtTransfer.OFFICERIDColumn) = value
            End Set
        End Property

        Public Property DOCNAME() As String
            Get
                Try 
                    Return CType(Me(Me.tabledtTransfer.DOCNAMEColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'DOCNAME' in table 'dtTransfer' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tabledtTransfer.DOCNAMEColumn) = value
            End Set
        End Property

        Public Property SUBJECT() As String
            Get
                Try 
                    Return CType(Me(Me.tabledtTransfer.SUBJECTColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'SUBJECT' in table 'dtTransfer' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tabledtTransfer.SUBJECTColumn) = value
            End Set
        End Property

        Public Property BODY() As String
            Get
                Try 
                    Return CType(Me(Me.tabledtTransfer.BODYColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'BODY' in table 'dtTransfer' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tabledtTransfer.BODYColumn) = value
            End Set
        End Property

        Public Property FOOTER() As String
            Get
                Try 
                    Return CType(Me(Me.tabledtTransfer.FOOTERColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'FOOTER' in table 'dtTransfer' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tabledtTransfer.FOOTERColumn) = value
            End Set
        End Property

        Public Property PATRON() As String
            Get
                Try 
                    Return CType(Me(Me.tabledtTransfer.PATRONColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'PATRON' in table 'dtTransfer' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tabledtTransfer.PATRONColumn) = value
            End Set
        End Property

        Public Property POSITION() As String
            Get
                Try 
                    Return CType(Me(Me.tabledtTransfer.POSITIONColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'POSITION' in table 'dtTransfer' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tabledtTransfer.POSITIONColumn) = value
            End Set
        End Property

        Public Property TEL() As String
            Get
                Try 
                    Return CType(Me(Me.tabledtTransfer.TELColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'TEL' in table 'dtTransfer' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tabledtTransfer.TELColumn) = value
            End Set
        End Property

        Public Property FAX() As String
            Get
                Try 
                    Return CType(Me(Me.tabledtTransfer.FAXColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'FAX' in table 'dtTransfer' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tabledtTransfer.FAXColumn) = value
            End Set
        End Property

        ''' <summary>
        ''' SERVERDATE is upper case here, while dtBudgetReport and dtUseBudget use serverdate; each
        ''' property name matches the column property it reads in its own table.
        ''' </summary>
        Public Property SERVERDATE() As String
            Get
                Try 
                    Return CType(Me(Me.tabledtTransfer.SERVERDATEColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'SERVERDATE' in table 'dtTransfer' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tabledtTransfer.SERVERDATEColumn) = value
            End Set
        End Property

        Public Property officername() As String
            Get
                Try 
                    Return CType(Me(Me.tabledtTransfer.officernameColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'officername' in table 'dtTransfer' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tabledtTransfer.officernameColumn) = value
            End Set
        End Property

        Public Property toname() As String
            Get
                Try 
                    Return CType(Me(Me.tabledtTransfer.tonameColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'toname' in table 'dtTransfer' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tabledtTransfer.tonameColumn) = value
            End Set
        End Property

        Public Property fromname() As String
            Get
                Try 
                    Return CType(Me(Me.tabledtTransfer.fromnameColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'fromname' in table 'dtTransfer' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tabledtTransfer.fromnameColumn) = value
            End Set
        End Property

        Public Property fromapprover() As String
            Get
                Try 
                    Return CType(Me(Me.tabledtTransfer.fromapproverColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'fromapprover' in table 'dtTransfer' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tabledtTransfer.fromapproverColumn) = value
            End Set
        End Property

        Public Property toapprover() As String
            Get
                Try 
                    Return CType(Me(Me.tabledtTransfer.toapproverColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'toapprover' in table 'dtTransfer' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tabledtTransfer.toapproverColumn) = value
            End Set
        End Property
    End Class

    ''' <summary>
    ''' Event arguments pairing a dtTransferRow with its DataRowAction, consumed by
    ''' dtTransferRowChangeEventHandler.
    ''' </summary>
    Public Class dtTransferRowChangeEvent
        Inherits Global.System.EventArgs
        
        Private eventRow As dtTransferRow
        
        Private eventAction As Global.System.Data.DataRowAction
        
        Public Sub New(ByVal row As dtTransferRow, ByVal action As Global.System.Data.DataRowAction)
            MyBase.New
            Me.eventRow = row
            Me.eventAction = action
        End Sub
        
        Public ReadOnly Property Row() As dtTransferRow
            Get
                Return Me.eventRow
            End Get
        End Property
        
        Public ReadOnly Property Action() As Global.System.Data.DataRowAction
            Get
                Return Me.eventAction
            End Get
        End Property
    End Class

    Partial Public Class dtUseBudgetDataTable
    End Class

    Partial Public Class dtUseBudgetRow
        Inherits Global.System.Data.DataRow

        ''' <summary>
        ''' Typed owning table, set once by the constructor below and read by every column property
        ''' of the row.
        ''' </summary>
        Private tabledtUseBudget As dtUseBudgetDataTable

        ''' <summary>
        ''' Caches Me.Table as dtUseBudgetDataTable. A builder from another table type would make
        ''' the cast throw, so these rows come only from a dtUseBudget table.
        ''' </summary>
        Friend Sub New(ByVal rb As Global.System.Data.DataRowBuilder)
            MyBase.New(rb)
            Me.tabledtUseBudget = CType(Me.Table,dtUseBudgetDataTable)
        End Sub

        ''' <summary>
        ''' dtUseBudget rows share upid through reportheader, plus borrow, with dtBudgetReport. They
        ''' add use, transfer and total and have no lender, transferee or transferor. Every property
        ''' is a String with the same DBNull check.
        ''' </summary>
        Public Property upid() As String
            Get
                Try 
                    Return CType(Me(Me.tabledtUseBudget.upidColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'upid' in table 'dtUseBudget' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tabledtUseBudget.upidColumn) = value
            End Set
        End Property

        Public Property unitnamethai() As String
            Get
                Try 
                    Return CType(Me(Me.tabledtUseBudget.unitnamethaiColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'unitnamethai' in table 'dtUseBudget' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tabledtUseBudget.unitnamethaiColumn) = value
            End Set
        End Property

        Public Property unitcode() As String
            Get
                Try 
                    Return CType(Me(Me.tabledtUseBudget.unitcodeColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'unitcode' in table 'dtUseBudget' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tabledtUseBudget.unitcodeColumn) = value
            End Set
        End Property

        Public Property amount() As String
            Get
                Try 
                    Return CType(Me(Me.tabledtUseBudget.amountColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'amount' in table 'dtUseBudget' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tabledtUseBudget.amountColumn) = value
            End Set
        End Property

        Public Property balance() As String
            Get
                Try 
                    Return CType(Me(Me.tabledtUseBudget.balanceColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'balance' in table 'dtUseBudget' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tabledtUseBudget.balanceColumn) = value
            End Set
        End Property

        Public Property balancetemp() As String
            Get
                Try 
                    Return CType(Me(Me.tabledtUseBudget.balancetempColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'balancetemp' in table 'dtUseBudget' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tabledtUseBudget.balancetempColumn) = value
            End Set
        End Property

        Public Property no() As String
            Get
                Try 
                    Return CType(Me(Me.tabledtUseBudget.noColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'no' in table 'dtUseBudget' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tabledtUseBudget.noColumn) = value
            End Set
        End Property

        Public Property serverdate() As String
            Get
                Try 
                    Return CType(Me(Me.tabledtUseBudget.serverdateColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'serverdate' in table 'dtUseBudget' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tabledtUseBudget.serverdateColumn) = value
            End Set
        End Property

        Public Property reportheader() As String
            Get
                Try 
                    Return CType(Me(Me.tabledtUseBudget.reportheaderColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'reportheader' in table 'dtUseBudget' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tabledtUseBudget.reportheaderColumn) = value
            End Set
        End Property

        Public Property use() As String
            Get
                Try 
                    Return CType(Me(Me.tabledtUseBudget.useColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'use' in table 'dtUseBudget' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tabledtUseBudget.useColumn) = value
            End Set
        End Property

        Public Property borrow() As String
            Get
                Try 
                    Return CType(Me(Me.tabledtUseBudget.borrowColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'borrow' in table 'dtUseBudget' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tabledtUseBudget.borrowColumn) = value
            End Set
        End Property

        Public Property transfer() As String
            Get
                Try 
                    Return CType(Me(Me.tabledtUseBudget.transferColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'transfer' in table 'dtUseBudget' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tabledtUseBudget.transferColumn) = value
            End Set
        End Property

        ''' <summary>
        ''' No property here computes total from amount, use, borrow or transfer; the value is
        ''' whatever was last written to the cell.
        ''' </summary>
        Public Property total() As String
            Get
                Try 
                    Return CType(Me(Me.tabledtUseBudget.totalColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'total' in table 'dtUseBudget' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tabledtUseBudget.totalColumn) = value
            End Set
        End Property
    End Class

    ''' <summary>
    ''' Event arguments pairing a dtUseBudgetRow with its DataRowAction, consumed by
    ''' dtUseBudgetRowChangeEventHandler.
    ''' </summary>
    Public Class dtUseBudgetRowChangeEvent
        Inherits Global.System.EventArgs
        
        Private eventRow As dtUseBudgetRow
        
        Private eventAction As Global.System.Data.DataRowAction
        
        Public Sub New(ByVal row As dtUseBudgetRow, ByVal action As Global.System.Data.DataRowAction)
            MyBase.New
            Me.eventRow = row
            Me.eventAction = action
        End Sub
        
        Public ReadOnly Property Row() As dtUseBudgetRow
            Get
                Return Me.eventRow
            End Get
        End Property
        
        ''' <summary>
        ''' Like Row, Action is fixed at construction, so a handler sees exactly the DataRowAction
        ''' passed by whoever raised the event.
        ''' </summary>
        Public ReadOnly Property Action() As Global.System.Data.DataRowAction
            Get
                Return Me.eventAction
            End Get
        End Property
    End Class
End Class
