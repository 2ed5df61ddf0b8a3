' The typed DataSet's members that its split Designer files lack (the DataSet's own fields,
' constructor and table properties, rows, row events), in the TypedDataSetGenerator's form.
Partial Public Class DsDocument

    Private tabledtApprove As dtApproveDataTable
    Private tabledtBRC As dtBRCDataTable
    Private tabledtBorrowing As dtBorrowingDataTable
    Private tabledtBudget As dtBudgetDataTable
    Private tabledtBudgetReport As dtBudgetReportDataTable
    Private tabledtCMP As dtCMPDataTable
    Private tabledtCRT As dtCRTDataTable
    Private tabledtCancel As dtCancelDataTable
    Private tabledtClaim As dtClaimDataTable
    Private tabledtClearBRC As dtClearBRCDataTable
    Private tabledtEDBEstimate As dtEDBEstimateDataTable
    Private tabledtEDBPickChoose As dtEDBPickChooseDataTable
    Private tabledtEDBTrialDoc As dtEDBTrialDocDataTable
    Private tabledtEnvelope As dtEnvelopeDataTable
    Private tabledtExaim As dtExaimDataTable
    Private tabledtExamineStat As dtExamineStatDataTable
    Private tabledtExamineTeam As dtExamineTeamDataTable
    Private tabledtForUser As dtForUserDataTable
    Private tabledtForUserBib As dtForUserBibDataTable
    Private tabledtHeader As dtHeaderDataTable
    Private tabledtHeaderDORLAVEX As dtHeaderDORLAVEXDataTable
    Private tabledtJRegister As dtJRegisterDataTable
    Private tabledtLocation As dtLocationDataTable
    Private tabledtOrder As dtOrderDataTable
    Private tabledtQuo As dtQuoDataTable
    Private tabledtQuoCompare As dtQuoCompareDataTable
    Private tabledtStatistic As dtStatisticDataTable
    Private tabledtSummaryBorrowing As dtSummaryBorrowingDataTable
    Private tabledtSummarytransfer As dtSummarytransferDataTable
    Private tabledtTHK As dtTHKDataTable
    Private tabledtTransaction As dtTransactionDataTable
    Private tabledtTransfer As dtTransferDataTable
    Private tabledtUseBudget As dtUseBudgetDataTable
    Private tabledtVendor As dtVendorDataTable

    Public Sub New()
        MyBase.New
        Me.BeginInit
        Me.InitClass
        Dim schemaChangedHandler As Global.System.ComponentModel.CollectionChangeEventHandler = AddressOf Me.SchemaChanged
        AddHandler MyBase.Tables.CollectionChanged, schemaChangedHandler
        AddHandler MyBase.Relations.CollectionChanged, schemaChangedHandler
        Me.EndInit
    End Sub

    <Global.System.ComponentModel.Browsable(false)>  _
    Public ReadOnly Property dtApprove() As dtApproveDataTable
        Get
            Return Me.tabledtApprove
        End Get
    End Property

    <Global.System.ComponentModel.Browsable(false)>  _
    Public ReadOnly Property dtBRC() As dtBRCDataTable
        Get
            Return Me.tabledtBRC
        End Get
    End Property

    <Global.System.ComponentModel.Browsable(false)>  _
    Public ReadOnly Property dtBorrowing() As dtBorrowingDataTable
        Get
            Return Me.tabledtBorrowing
        End Get
    End Property

    <Global.System.ComponentModel.Browsable(false)>  _
    Public ReadOnly Property dtBudget() As dtBudgetDataTable
        Get
            Return Me.tabledtBudget
        End Get
    End Property

    <Global.System.ComponentModel.Browsable(false)>  _
    Public ReadOnly Property dtBudgetReport() As dtBudgetReportDataTable
        Get
            Return Me.tabledtBudgetReport
        End Get
    End Property

    <Global.System.ComponentModel.Browsable(false)>  _
    Public ReadOnly Property dtCMP() As dtCMPDataTable
        Get
            Return Me.tabledtCMP
        End Get
    End Property

    <Global.System.ComponentModel.Browsable(false)>  _
    Public ReadOnly Property dtCRT() As dtCRTDataTable
        Get
            Return Me.tabledtCRT
        End Get
    End Property

    <Global.System.ComponentModel.Browsable(false)>  _
    Public ReadOnly Property dtCancel() As dtCancelDataTable
        Get
            Return Me.tabledtCancel
        End Get
    End Property

    <Global.System.ComponentModel.Browsable(false)>  _
    Public ReadOnly Property dtClaim() As dtClaimDataTable
        Get
            Return Me.tabledtClaim
        End Get
    End Property

    <Global.System.ComponentModel.Browsable(false)>  _
    Public ReadOnly Property dtClearBRC() As dtClearBRCDataTable
        Get
            Return Me.tabledtClearBRC
        End Get
    End Property

    <Global.System.ComponentModel.Browsable(false)>  _
    Public ReadOnly Property dtEDBEstimate() As dtEDBEstimateDataTable
        Get
            Return Me.tabledtEDBEstimate
        End Get
    End Property

    <Global.System.ComponentModel.Browsable(false)>  _
    Public ReadOnly Property dtEDBPickChoose() As dtEDBPickChooseDataTable
        Get
            Return Me.tabledtEDBPickChoose
        End Get
    End Property

    <Global.System.ComponentModel.Browsable(false)>  _
    Public ReadOnly Property dtEDBTrialDoc() As dtEDBTrialDocDataTable
        Get
            Return Me.tabledtEDBTrialDoc
        End Get
    End Property

    <Global.System.ComponentModel.Browsable(false)>  _
    Public ReadOnly Property dtEnvelope() As dtEnvelopeDataTable
        Get
            Return Me.tabledtEnvelope
        End Get
    End Property

    <Global.System.ComponentModel.Browsable(false)>  _
    Public ReadOnly Property dtExaim() As dtExaimDataTable
        Get
            Return Me.tabledtExaim
        End Get
    End Property

    <Global.System.ComponentModel.Browsable(false)>  _
    Public ReadOnly Property dtExamineStat() As dtExamineStatDataTable
        Get
            Return Me.tabledtExamineStat
        End Get
    End Property

    <Global.System.ComponentModel.Browsable(false)>  _
    Public ReadOnly Property dtExamineTeam() As dtExamineTeamDataTable
        Get
            Return Me.tabledtExamineTeam
        End Get
    End Property

    <Global.System.ComponentModel.Browsable(false)>  _
    Public ReadOnly Property dtForUser() As dtForUserDataTable
        Get
            Return Me.tabledtForUser
        End Get
    End Property

    <Global.System.ComponentModel.Browsable(false)>  _
    Public ReadOnly Property dtForUserBib() As dtForUserBibDataTable
        Get
            Return Me.tabledtForUserBib
        End Get
    End Property

    <Global.System.ComponentModel.Browsable(false)>  _
    Public ReadOnly Property dtHeader() As dtHeaderDataTable
        Get
            Return Me.tabledtHeader
        End Get
    End Property

    <Global.System.ComponentModel.Browsable(false)>  _
    Public ReadOnly Property dtHeaderDORLAVEX() As dtHeaderDORLAVEXDataTable
        Get
            Return Me.tabledtHeaderDORLAVEX
        End Get
    End Property

    <Global.System.ComponentModel.Browsable(false)>  _
    Public ReadOnly Property dtJRegister() As dtJRegisterDataTable
        Get
            Return Me.tabledtJRegister
        End Get
    End Property

    <Global.System.ComponentModel.Browsable(false)>  _
    Public ReadOnly Property dtLocation() As dtLocationDataTable
        Get
            Return Me.tabledtLocation
        End Get
    End Property

    <Global.System.ComponentModel.Browsable(false)>  _
    Public ReadOnly Property dtOrder() As dtOrderDataTable
        Get
            Return Me.tabledtOrder
        End Get
    End Property

    <Global.System.ComponentModel.Browsable(false)>  _
    Public ReadOnly Property dtQuo() As dtQuoDataTable
        Get
            Return Me.tabledtQuo
        End Get
    End Property

    <Global.System.ComponentModel.Browsable(false)>  _
    Public ReadOnly Property dtQuoCompare() As dtQuoCompareDataTable
        Get
            Return Me.tabledtQuoCompare
        End Get
    End Property

    <Global.System.ComponentModel.Browsable(false)>  _
    Public ReadOnly Property dtStatistic() As dtStatisticDataTable
        Get
            Return Me.tabledtStatistic
        End Get
    End Property

    <Global.System.ComponentModel.Browsable(false)>  _
    Public ReadOnly Property dtSummaryBorrowing() As dtSummaryBorrowingDataTable
        Get
            Return Me.tabledtSummaryBorrowing
        End Get
    End Property

    <Global.System.ComponentModel.Browsable(false)>  _
    Public ReadOnly Property dtSummarytransfer() As dtSummarytransferDataTable
        Get
            Return Me.tabledtSummarytransfer
        End Get
    End Property

    <Global.System.ComponentModel.Browsable(false)>  _
    Public ReadOnly Property dtTHK() As dtTHKDataTable
        Get
            Return Me.tabledtTHK
        End Get
    End Property

    <Global.System.ComponentModel.Browsable(false)>  _
    Public ReadOnly Property dtTransaction() As dtTransactionDataTable
        Get
            Return Me.tabledtTransaction
        End Get
    End Property

    <Global.System.ComponentModel.Browsable(false)>  _
    Public ReadOnly Property dtTransfer() As dtTransferDataTable
        Get
            Return Me.tabledtTransfer
        End Get
    End Property

    <Global.System.ComponentModel.Browsable(false)>  _
    Public ReadOnly Property dtUseBudget() As dtUseBudgetDataTable
        Get
            Return Me.tabledtUseBudget
        End Get
    End Property

    <Global.System.ComponentModel.Browsable(false)>  _
    Public ReadOnly Property dtVendor() As dtVendorDataTable
        Get
            Return Me.tabledtVendor
        End Get
    End Property

    Public Overrides Function Clone() As Global.System.Data.DataSet
        Dim cln As DsDocument = CType(MyBase.Clone,DsDocument)
        cln.InitVars
        cln.SchemaSerializationMode = Me.SchemaSerializationMode
        Return cln
    End Function

    Protected Overrides Function ShouldSerializeTables() As Boolean
        Return false
    End Function

    Protected Overrides Function ShouldSerializeRelations() As Boolean
        Return false
    End Function

    Public Delegate Sub dtApproveRowChangeEventHandler(ByVal sender As Object, ByVal e As dtApproveRowChangeEvent)

    Public Delegate Sub dtBRCRowChangeEventHandler(ByVal sender As Object, ByVal e As dtBRCRowChangeEvent)

    Public Delegate Sub dtBorrowingRowChangeEventHandler(ByVal sender As Object, ByVal e As dtBorrowingRowChangeEvent)

    Public Delegate Sub dtBudgetRowChangeEventHandler(ByVal sender As Object, ByVal e As dtBudgetRowChangeEvent)

    Public Delegate Sub dtBudgetReportRowChangeEventHandler(ByVal sender As Object, ByVal e As dtBudgetReportRowChangeEvent)

    Public Delegate Sub dtCMPRowChangeEventHandler(ByVal sender As Object, ByVal e As dtCMPRowChangeEvent)

    Public Delegate Sub dtCRTRowChangeEventHandler(ByVal sender As Object, ByVal e As dtCRTRowChangeEvent)

    Public Delegate Sub dtCancelRowChangeEventHandler(ByVal sender As Object, ByVal e As dtCancelRowChangeEvent)

    Public Delegate Sub dtClaimRowChangeEventHandler(ByVal sender As Object, ByVal e As dtClaimRowChangeEvent)

    Public Delegate Sub dtClearBRCRowChangeEventHandler(ByVal sender As Object, ByVal e As dtClearBRCRowChangeEvent)

    Public Delegate Sub dtEDBEstimateRowChangeEventHandler(ByVal sender As Object, ByVal e As dtEDBEstimateRowChangeEvent)

    Public Delegate Sub dtEDBPickChooseRowChangeEventHandler(ByVal sender As Object, ByVal e As dtEDBPickChooseRowChangeEvent)

    Public Delegate Sub dtEDBTrialDocRowChangeEventHandler(ByVal sender As Object, ByVal e As dtEDBTrialDocRowChangeEvent)

    Public Delegate Sub dtEnvelopeRowChangeEventHandler(ByVal sender As Object, ByVal e As dtEnvelopeRowChangeEvent)

    Public Delegate Sub dtExaimRowChangeEventHandler(ByVal sender As Object, ByVal e As dtExaimRowChangeEvent)

    Public Delegate Sub dtExamineStatRowChangeEventHandler(ByVal sender As Object, ByVal e As dtExamineStatRowChangeEvent)

    Public Delegate Sub dtExamineTeamRowChangeEventHandler(ByVal sender As Object, ByVal e As dtExamineTeamRowChangeEvent)

    Public Delegate Sub dtForUserRowChangeEventHandler(ByVal sender As Object, ByVal e As dtForUserRowChangeEvent)

    Public Delegate Sub dtForUserBibRowChangeEventHandler(ByVal sender As Object, ByVal e As dtForUserBibRowChangeEvent)

    Public Delegate Sub dtHeaderRowChangeEventHandler(ByVal sender As Object, ByVal e As dtHeaderRowChangeEvent)

    Public Delegate Sub dtHeaderDORLAVEXRowChangeEventHandler(ByVal sender As Object, ByVal e As dtHeaderDORLAVEXRowChangeEvent)

    Public Delegate Sub dtJRegisterRowChangeEventHandler(ByVal sender As Object, ByVal e As dtJRegisterRowChangeEvent)

    Public Delegate Sub dtLocationRowChangeEventHandler(ByVal sender As Object, ByVal e As dtLocationRowChangeEvent)

    Public Delegate Sub dtOrderRowChangeEventHandler(ByVal sender As Object, ByVal e As dtOrderRowChangeEvent)

    Public Delegate Sub dtQuoRowChangeEventHandler(ByVal sender As Object, ByVal e As dtQuoRowChangeEvent)

    Public Delegate Sub dtQuoCompareRowChangeEventHandler(ByVal sender As Object, ByVal e As dtQuoCompareRowChangeEvent)

    Public Delegate Sub dtStatisticRowChangeEventHandler(ByVal sender As Object, ByVal e As dtStatisticRowChangeEvent)

    Public Delegate Sub dtSummaryBorrowingRowChangeEventHandler(ByVal sender As Object, ByVal e As dtSummaryBorrowingRowChangeEvent)

    Public Delegate Sub dtSummarytransferRowChangeEventHandler(ByVal sender As Object, ByVal e As dtSummarytransferRowChangeEvent)

    Public Delegate Sub dtTHKRowChangeEventHandler(ByVal sender As Object, ByVal e As dtTHKRowChangeEvent)

    Public Delegate Sub dtTransactionRowChangeEventHandler(ByVal sender As Object, ByVal e As dtTransactionRowChangeEvent)

    Public Delegate Sub dtTransferRowChangeEventHandler(ByVal sender As Object, ByVal e As dtTransferRowChangeEvent)

    Public Delegate Sub dtUseBudgetRowChangeEventHandler(ByVal sender As Object, ByVal e As dtUseBudgetRowChangeEvent)

    Public Delegate Sub dtVendorRowChangeEventHandler(ByVal sender As Object, ByVal e As dtVendorRowChangeEvent)

    Partial Public Class dtApproveDataTable
    End Class

    Partial Public Class dtApproveRow
    End Class

    Public Class dtApproveRowChangeEvent
        Inherits Global.System.EventArgs
        
        Private eventRow As dtApproveRow
        
        Private eventAction As Global.System.Data.DataRowAction
        
        Public Sub New(ByVal row As dtApproveRow, ByVal action As Global.System.Data.DataRowAction)
            MyBase.New
            Me.eventRow = row
            Me.eventAction = action
        End Sub
        
        Public ReadOnly Property Row() As dtApproveRow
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

    Partial Public Class dtBRCDataTable

        Public Sub New()
            MyBase.New
            Me.TableName = "dtBRC"
            Me.BeginInit
            Me.InitClass
            Me.EndInit
        End Sub

        Friend Sub New(ByVal table As Global.System.Data.DataTable)
            MyBase.New
            Me.TableName = table.TableName
            If (table.CaseSensitive <> table.DataSet.CaseSensitive) Then
                Me.CaseSensitive = table.CaseSensitive
            End If
            If (table.Locale.ToString <> table.DataSet.Locale.ToString) Then
                Me.Locale = table.Locale
            End If
            If (table.Namespace <> table.DataSet.Namespace) Then
                Me.Namespace = table.Namespace
            End If
            Me.Prefix = table.Prefix
            Me.MinimumCapacity = table.MinimumCapacity
        End Sub

        Protected Sub New(ByVal info As Global.System.Runtime.Serialization.SerializationInfo, ByVal context As Global.System.Runtime.Serialization.StreamingContext)
            MyBase.New(info, context)
            Me.InitVars
        End Sub

        Public ReadOnly Property noColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnno
            End Get
        End Property

        Public ReadOnly Property docnameColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columndocname
            End Get
        End Property

        Public ReadOnly Property subjectColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnsubject
            End Get
        End Property

        Public ReadOnly Property bodyColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnbody
            End Get
        End Property

        Public ReadOnly Property footerColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnfooter
            End Get
        End Property

        Public ReadOnly Property patronColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnpatron
            End Get
        End Property

        Public ReadOnly Property positionColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnposition
            End Get
        End Property

        Public ReadOnly Property telColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columntel
            End Get
        End Property

        Public ReadOnly Property faxColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnfax
            End Get
        End Property

        Public ReadOnly Property brcidColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnbrcid
            End Get
        End Property

        Public ReadOnly Property brcnoColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnbrcno
            End Get
        End Property

        Public ReadOnly Property brccreatedateColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnbrccreatedate
            End Get
        End Property

        Public ReadOnly Property totalborrowingColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columntotalborrowing
            End Get
        End Property

        Public ReadOnly Property createofficerColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columncreateofficer
            End Get
        End Property

        Public ReadOnly Property responsibleColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnresponsible
            End Get
        End Property

        Public ReadOnly Property approverColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnapprover
            End Get
        End Property

        Public ReadOnly Property upidColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnupid
            End Get
        End Property

        Public ReadOnly Property itemtitleColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnitemtitle
            End Get
        End Property

        Public ReadOnly Property isbnColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnisbn
            End Get
        End Property

        Public ReadOnly Property netpriceColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnnetprice
            End Get
        End Property

        Public ReadOnly Property qtyColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnqty
            End Get
        End Property

        Public ReadOnly Property sumqtyColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnsumqty
            End Get
        End Property

        Public ReadOnly Property serverdateColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnserverdate
            End Get
        End Property

        Public ReadOnly Property responseColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnresponse
            End Get
        End Property

        Public ReadOnly Property officerColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnofficer
            End Get
        End Property

        Public ReadOnly Property approvernameColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnapprovername
            End Get
        End Property

        Public ReadOnly Property approverpositionColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnapproverposition
            End Get
        End Property

        Public ReadOnly Property responsepositionColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnresponseposition
            End Get
        End Property

        Public ReadOnly Property unitColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnunit
            End Get
        End Property

        Public ReadOnly Property brcreasonColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnbrcreason
            End Get
        End Property

        Public ReadOnly Property priceColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnprice
            End Get
        End Property

        Public ReadOnly Property discountColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columndiscount
            End Get
        End Property

        Public ReadOnly Property responsedivColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnresponsediv
            End Get
        End Property

        <Global.System.ComponentModel.Browsable(false)>  _
        Public ReadOnly Property Count() As Integer
            Get
                Return Me.Rows.Count
            End Get
        End Property

        Public Default ReadOnly Property Item(ByVal index As Integer) As dtBRCRow
            Get
                Return CType(Me.Rows(index),dtBRCRow)
            End Get
        End Property

        Public Event dtBRCRowChanging As dtBRCRowChangeEventHandler

        Public Event dtBRCRowChanged As dtBRCRowChangeEventHandler

        Public Event dtBRCRowDeleting As dtBRCRowChangeEventHandler

        Public Event dtBRCRowDeleted As dtBRCRowChangeEventHandler

        Public Overloads Sub AdddtBRCRow(ByVal row As dtBRCRow)
            Me.Rows.Add(row)
        End Sub

        Public Overloads Function AdddtBRCRow(ByVal no As String, ByVal docname As String, ByVal subject As String, ByVal body As String, ByVal footer As String, ByVal patron As String, ByVal position As String, ByVal tel As String, ByVal fax As String, ByVal brcid As String, ByVal brcno As String, ByVal brccreatedate As String, ByVal totalborrowing As String, ByVal createofficer As String, ByVal responsible As String, ByVal approver As String, ByVal upid As String, ByVal itemtitle As String, ByVal isbn As String, ByVal netprice As String, ByVal qty As String, ByVal sumqty As String, ByVal serverdate As String, ByVal response As String, ByVal officer As String, ByVal approvername As String, ByVal approverposition As String, ByVal responseposition As String, ByVal unit As String, ByVal brcreason As String, ByVal price As String, ByVal discount As String, ByVal responsediv As String) As dtBRCRow
            Dim rowdtBRCRow As dtBRCRow = CType(Me.NewRow,dtBRCRow)
            Dim columnValuesArray() As Object = New Object() {no, docname, subject, body, footer, patron, position, tel, fax, brcid, brcno, brccreatedate, totalborrowing, createofficer, responsible, approver, upid, itemtitle, isbn, netprice, qty, sumqty, serverdate, response, officer, approvername, approverposition, responseposition, unit, brcreason, price, discount, responsediv}
            rowdtBRCRow.ItemArray = columnValuesArray
            Me.Rows.Add(rowdtBRCRow)
            Return rowdtBRCRow
        End Function

        Public Overrides Function Clone() As Global.System.Data.DataTable
            Dim cln As dtBRCDataTable = CType(MyBase.Clone,dtBRCDataTable)
            cln.InitVars
            Return cln
        End Function

        Protected Overrides Function CreateInstance() As Global.System.Data.DataTable
            Return New dtBRCDataTable()
        End Function
    End Class

    Partial Public Class dtBRCRow
        Inherits Global.System.Data.DataRow

        Private tabledtBRC As dtBRCDataTable

        Friend Sub New(ByVal rb As Global.System.Data.DataRowBuilder)
            MyBase.New(rb)
            Me.tabledtBRC = CType(Me.Table,dtBRCDataTable)
        End Sub

        Public Property no() As String
            Get
                Try 
                    Return CType(Me(Me.tabledtBRC.noColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'no' in table 'dtBRC' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tabledtBRC.noColumn) = value
            End Set
        End Property

        Public Property docname() As String
            Get
                Try 
                    Return CType(Me(Me.tabledtBRC.docnameColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'docname' in table 'dtBRC' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tabledtBRC.docnameColumn) = value
            End Set
        End Property

        Public Property subject() As String
            Get
                Try 
                    Return CType(Me(Me.tabledtBRC.subjectColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'subject' in table 'dtBRC' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tabledtBRC.subjectColumn) = value
            End Set
        End Property

        Public Property body() As String
            Get
                Try 
                    Return CType(Me(Me.tabledtBRC.bodyColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'body' in table 'dtBRC' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tabledtBRC.bodyColumn) = value
            End Set
        End Property

        Public Property footer() As String
            Get
                Try 
                    Return CType(Me(Me.tabledtBRC.footerColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'footer' in table 'dtBRC' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tabledtBRC.footerColumn) = value
            End Set
        End Property

        Public Property patron() As String
            Get
                Try 
                    Return CType(Me(Me.tabledtBRC.patronColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'patron' in table 'dtBRC' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tabledtBRC.patronColumn) = value
            End Set
        End Property

        Public Property position() As String
            Get
                Try 
                    Return CType(Me(Me.tabledtBRC.positionColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'position' in table 'dtBRC' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tabledtBRC.positionColumn) = value
            End Set
        End Property

        Public Property tel() As String
            Get
                Try 
                    Return CType(Me(Me.tabledtBRC.telColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'tel' in table 'dtBRC' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tabledtBRC.telColumn) = value
            End Set
        End Property

        Public Property fax() As String
            Get
                Try 
                    Return CType(Me(Me.tabledtBRC.faxColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'fax' in table 'dtBRC' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tabledtBRC.faxColumn) = value
            End Set
        End Property

        Public Property brcid() As String
            Get
                Try 
                    Return CType(Me(Me.tabledtBRC.brcidColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'brcid' in table 'dtBRC' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tabledtBRC.brcidColumn) = value
            End Set
        End Property

        Public Property brcno() As String
            Get
                Try 
                    Return CType(Me(Me.tabledtBRC.brcnoColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'brcno' in table 'dtBRC' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tabledtBRC.brcnoColumn) = value
            End Set
        End Property

        Public Property brccreatedate() As String
            Get
                Try 
                    Return CType(Me(Me.tabledtBRC.brccreatedateColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'brccreatedate' in table 'dtBRC' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tabledtBRC.brccreatedateColumn) = value
            End Set
        End Property

        Public Property totalborrowing() As String
            Get
                Try 
                    Return CType(Me(Me.tabledtBRC.totalborrowingColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'totalborrowing' in table 'dtBRC' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tabledtBRC.totalborrowingColumn) = value
            End Set
        End Property

        Public Property createofficer() As String
            Get
                Try 
                    Return CType(Me(Me.tabledtBRC.createofficerColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'createofficer' in table 'dtBRC' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tabledtBRC.createofficerColumn) = value
            End Set
        End Property

        Public Property responsible() As String
            Get
                Try 
                    Return CType(Me(Me.tabledtBRC.responsibleColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'responsible' in table 'dtBRC' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tabledtBRC.responsibleColumn) = value
            End Set
        End Property

        Public Property approver() As String
            Get
                Try 
                    Return CType(Me(Me.tabledtBRC.approverColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'approver' in table 'dtBRC' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tabledtBRC.approverColumn) = value
            End Set
        End Property

        Public Property upid() As String
            Get
                Try 
                    Return CType(Me(Me.tabledtBRC.upidColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'upid' in table 'dtBRC' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tabledtBRC.upidColumn) = value
            End Set
        End Property

        Public Property itemtitle() As String
            Get
                Try 
                    Return CType(Me(Me.tabledtBRC.itemtitleColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'itemtitle' in table 'dtBRC' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tabledtBRC.itemtitleColumn) = value
            End Set
        End Property

        Public Property isbn() As String
            Get
                Try 
                    Return CType(Me(Me.tabledtBRC.isbnColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'isbn' in table 'dtBRC' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tabledtBRC.isbnColumn) = value
            End Set
        End Property

        Public Property netprice() As String
            Get
                Try 
                    Return CType(Me(Me.tabledtBRC.netpriceColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'netprice' in table 'dtBRC' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tabledtBRC.netpriceColumn) = value
            End Set
        End Property

        Public Property qty() As String
            Get
                Try 
                    Return CType(Me(Me.tabledtBRC.qtyColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'qty' in table 'dtBRC' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tabledtBRC.qtyColumn) = value
            End Set
        End Property

        Public Property sumqty() As String
            Get
                Try 
                    Return CType(Me(Me.tabledtBRC.sumqtyColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'sumqty' in table 'dtBRC' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tabledtBRC.sumqtyColumn) = value
            End Set
        End Property

        Public Property serverdate() As String
            Get
                Try 
                    Return CType(Me(Me.tabledtBRC.serverdateColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'serverdate' in table 'dtBRC' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tabledtBRC.serverdateColumn) = value
            End Set
        End Property

        Public Property response() As String
            Get
                Try 
                    Return CType(Me(Me.tabledtBRC.responseColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'response' in table 'dtBRC' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tabledtBRC.responseColumn) = value
            End Set
        End Property

        Public Property officer() As String
            Get
                Try 
                    Return CType(Me(Me.tabledtBRC.officerColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'officer' in table 'dtBRC' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tabledtBRC.officerColumn) = value
            End Set
        End Property

        Public Property approvername() As String
            Get
                Try 
                    Return CType(Me(Me.tabledtBRC.approvernameColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'approvername' in table 'dtBRC' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tabledtBRC.approvernameColumn) = value
            End Set
        End Property

        Public Property approverposition() As String
            Get
                Try 
                    Return CType(Me(Me.tabledtBRC.approverpositionColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'approverposition' in table 'dtBRC' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tabledtBRC.approverpositionColumn) = value
            End Set
        End Property

        Public Property responseposition() As String
            Get
                Try 
                    Return CType(Me(Me.tabledtBRC.responsepositionColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'responseposition' in table 'dtBRC' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tabledtBRC.responsepositionColumn) = value
            End Set
        End Property

        Public Property unit() As String
            Get
                Try 
                    Return CType(Me(Me.tabledtBRC.unitColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'unit' in table 'dtBRC' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tabledtBRC.unitColumn) = value
            End Set
        End Property

        Public Property brcreason() As String
            Get
                Try 
                    Return CType(Me(Me.tabledtBRC.brcreasonColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'brcreason' in table 'dtBRC' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tabledtBRC.brcreasonColumn) = value
            End Set
        End Property

        Public Property price() As String
            Get
                Try 
                    Return CType(Me(Me.tabledtBRC.priceColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'price' in table 'dtBRC' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tabledtBRC.priceColumn) = value
            End Set
        End Property

        Public Property discount() As String
            Get
                Try 
                    Return CType(Me(Me.tabledtBRC.discountColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'discount' in table 'dtBRC' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tabledtBRC.discountColumn) = value
            End Set
        End Property

        Public Property responsediv() As String
            Get
                Try 
                    Return CType(Me(Me.tabledtBRC.responsedivColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'responsediv' in table 'dtBRC' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tabledtBRC.responsedivColumn) = value
            End Set
        End Property
    End Class

    Public Class dtBRCRowChangeEvent
        Inherits Global.System.EventArgs
        
        Private eventRow As dtBRCRow
        
        Private eventAction As Global.System.Data.DataRowAction
        
        Public Sub New(ByVal row As dtBRCRow, ByVal action As Global.System.Data.DataRowAction)
            MyBase.New
            Me.eventRow = row
            Me.eventAction = action
        End Sub
        
        Public ReadOnly Property Row() As dtBRCRow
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

    Partial Public Class dtBorrowingDataTable

        Public Function NewdtBorrowingRow() As dtBorrowingRow
            Return CType(Me.NewRow,dtBorrowingRow)
        End Function

        Protected Overrides Function NewRowFromBuilder(ByVal builder As Global.System.Data.DataRowBuilder) As Global.System.Data.DataRow
            Return New dtBorrowingRow(builder)
        End Function

        Protected Overrides Function GetRowType() As Global.System.Type
            Return GetType(dtBorrowingRow)
        End Function

        Protected Overrides Sub OnRowChanged(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowChanged(e)
            If (Not (Me.dtBorrowingRowChangedEvent) Is Nothing) Then
                RaiseEvent dtBorrowingRowChanged(Me, New dtBorrowingRowChangeEvent(CType(e.Row,dtBorrowingRow), e.Action))
            End If
        End Sub

        Protected Overrides Sub OnRowChanging(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowChanging(e)
            If (Not (Me.dtBorrowingRowChangingEvent) Is Nothing) Then
                RaiseEvent dtBorrowingRowChanging(Me, New dtBorrowingRowChangeEvent(CType(e.Row,dtBorrowingRow), e.Action))
            End If
        End Sub

        Protected Overrides Sub OnRowDeleted(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowDeleted(e)
            If (Not (Me.dtBorrowingRowDeletedEvent) Is Nothing) Then
                RaiseEvent dtBorrowingRowDeleted(Me, New dtBorrowingRowChangeEvent(CType(e.Row,dtBorrowingRow), e.Action))
            End If
        End Sub

        Protected Overrides Sub OnRowDeleting(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowDeleting(e)
            If (Not (Me.dtBorrowingRowDeletingEvent) Is Nothing) Then
                RaiseEvent dtBorrowingRowDeleting(Me, New dtBorrowingRowChangeEvent(CType(e.Row,dtBorrowingRow), e.Action))
            End If
        End Sub

        Public Sub RemovedtBorrowingRow(ByVal row As dtBorrowingRow)
            Me.Rows.Remove(row)
        End Sub
    End Class

    Partial Public Class dtBorrowingRow
        Inherits Global.System.Data.DataRow

        Private tabledtBorrowing As dtBorrowingDataTable

        Friend Sub New(ByVal rb As Global.System.Data.DataRowBuilder)
            MyBase.New(rb)
            Me.tabledtBorrowing = CType(Me.Table,dtBorrowingDataTable)
        End Sub

        Public Property BORID() As String
            Get
                Try 
                    Return CType(Me(Me.tabledtBorrowing.BORIDColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'BORID' in table 'dtBorrowing' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tabledtBorrowing.BORIDColumn) = value
            End Set
        End Property

        Public Property BORCODE() As String
            Get
                Try 
                    Return CType(Me(Me.tabledtBorrowing.BORCODEColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'BORCODE' in table 'dtBorrowing' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tabledtBorrowing.BORCODEColumn) = value
            End Set
        End Property

        Public Property BORROWER() As String
            Get
                Try 
                    Return CType(Me(Me.tabledtBorrowing.BORROWERColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'BORROWER' in table 'dtBorrowing' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tabledtBorrowing.BORROWERColumn) = value
            End Set
        End Property

        Public Property LENDER() As String
            Get
                Try 
                    Return CType(Me(Me.tabledtBorrowing.LENDERColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'LENDER' in table 'dtBorrowing' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tabledtBorrowing.LENDERColumn) = value
            End Set
        End Property

        Public Property BORDATE() As String
            Get
                Try 
                    Return CType(Me(Me.tabledtBorrowing.BORDATEColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'BORDATE' in table 'dtBorrowing' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tabledtBorrowing.BORDATEColumn) = value
            End Set
        End Property

        Public Property BORTIME() As String
            Get
                Try 
                    Return CType(Me(Me.tabledtBorrowing.BORTIMEColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'BORTIME' in table 'dtBorrowing' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tabledtBorrowing.BORTIMEColumn) = value
            End Set
        End Property

        Public Property BORAMOUNT() As String
            Get
                Try 
                    Return CType(Me(Me.tabledtBorrowing.BORAMOUNTColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'BORAMOUNT' in table 'dtBorrowing' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tabledtBorrowing.BORAMOUNTColumn) = value
            End Set
        End Property

        Public Property BORSTATUS() As String
            Get
                Try 
                    Return CType(Me(Me.tabledtBorrowing.BORSTATUSColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'BORSTATUS' in table 'dtBorrowing' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tabledtBorrowing.BORSTATUSColumn) = value
            End Set
        End Property

        Public Property BORTYPE() As String
            Get
                Try 
                    Return CType(Me(Me.tabledtBorrowing.BORTYPEColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'BORTYPE' in table 'dtBorrowing' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tabledtBorrowing.BORTYPEColumn) = value
            End Set
        End Property

        Public Property OFFICERID() As String
            Get
                Try 
                    Return CType(Me(Me.tabledtBorrowing.OFFICERIDColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'OFFICERID' in table 'dtBorrowing' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tabledtBorrowing.OFFICERIDColumn) = value
            End Set
        End Property

        Public Property PAYFLAG() As String
            Get
                Try 
                    Return CType(Me(Me.tabledtBorrowing.PAYFLAGColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'PAYFLAG' in table 'dtBorrowing' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tabledtBorrowing.PAYFLAGColumn) = value
            End Set
        End Property

        Public Property serverdate() As String
            Get
                Try 
                    Return CType(Me(Me.tabledtBorrowing.serverdateColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'serverdate' in table 'dtBorrowing' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tabledtBorrowing.serverdateColumn) = value
            End Set
        End Property

        Public Property DOCNAME() As String
            Get
                Try 
                    Return CType(Me(Me.tabledtBorrowing.DOCNAMEColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'DOCNAME' in table 'dtBorrowing' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tabledtBorrowing.DOCNAMEColumn) = value
            End Set
        End Property

        Public Property SUBJECT() As String
            Get
                Try 
                    Return CType(Me(Me.tabledtBorrowing.SUBJECTColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'SUBJECT' in table 'dtBorrowing' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tabledtBorrowing.SUBJECTColumn) = value
            End Set
        End Property

        Public Property BODY() As String
            Get
                Try 
                    Return CType(Me(Me.tabledtBorrowing.BODYColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'BODY' in table 'dtBorrowing' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tabledtBorrowing.BODYColumn) = value
            End Set
        End Property

        Public Property FOOTER() As String
            Get
                Try 
                    Return CType(Me(Me.tabledtBorrowing.FOOTERColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'FOOTER' in table 'dtBorrowing' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tabledtBorrowing.FOOTERColumn) = value
            End Set
        End Property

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

    Public Class dtBorrowingRowChangeEvent
        Inherits Global.System.EventArgs
        
        Private eventRow As dtBorrowingRow
        
        Private eventAction As Global.System.Data.DataRowAction
        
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
        
        Public ReadOnly Property Action() As Global.System.Data.DataRowAction
            Get
                Return Me.eventAction
            End Get
        End Property
    End Class

    Partial Public Class dtBudgetDataTable
    End Class

    Partial Public Class dtBudgetRow
        Inherits Global.System.Data.DataRow

        Private tabledtBudget As dtBudgetDataTable

        Friend Sub New(ByVal rb As Global.System.Data.DataRowBuilder)
            MyBase.New(rb)
            Me.tabledtBudget = CType(Me.Table,dtBudgetDataTable)
        End Sub

        Public Property upid() As String
            Get
                Try 
                    Return CType(Me(Me.tabledtBudget.upidColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'upid' in table 'dtBudget' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tabledtBudget.upidColumn) = value
            End Set
        End Property

        Public Property unitnamethai() As String
            Get
                Try 
                    Return CType(Me(Me.tabledtBudget.unitnamethaiColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'unitnamethai' in table 'dtBudget' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tabledtBudget.unitnamethaiColumn) = value
            End Set
        End Property

        Public Property year() As String
            Get
                Try 
                    Return CType(Me(Me.tabledtBudget.yearColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'year' in table 'dtBudget' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tabledtBudget.yearColumn) = value
            End Set
        End Property

        Public Property unitnameeng() As String
            Get
                Try 
                    Return CType(Me(Me.tabledtBudget.unitnameengColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'unitnameeng' in table 'dtBudget' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tabledtBudget.unitnameengColumn) = value
            End Set
        End Property

        Public Property unitcode() As String
            Get
                Try 
                    Return CType(Me(Me.tabledtBudget.unitcodeColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'unitcode' in table 'dtBudget' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tabledtBudget.unitcodeColumn) = value
            End Set
        End Property

        Public Property amount() As String
            Get
                Try 
                    Return CType(Me(Me.tabledtBudget.amountColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'amount' in table 'dtBudget' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tabledtBudget.amountColumn) = value
            End Set
        End Property

        Public Property balance() As String
            Get
                Try 
                    Return CType(Me(Me.tabledtBudget.balanceColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'balance' in table 'dtBudget' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tabledtBudget.balanceColumn) = value
            End Set
        End Property

        Public Property balancetemp() As String
            Get
                Try 
                    Return CType(Me(Me.tabledtBudget.balancetempColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'balancetemp' in table 'dtBudget' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tabledtBudget.balancetempColumn) = value
            End Set
        End Property
    End Class

    Public Class dtBudgetRowChangeEvent
        Inherits Global.System.EventArgs
        
        Private eventRow As dtBudgetRow
        
        Private eventAction As Global.System.Data.DataRowAction
        
        Public Sub New(ByVal row As dtBudgetRow, ByVal action As Global.System.Data.DataRowAction)
            MyBase.New
            Me.eventRow = row
            Me.eventAction = action
        End Sub
        
        Public ReadOnly Property Row() As dtBudgetRow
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

    Partial Public Class dtBudgetReportDataTable
    End Class

    Partial Public Class dtBudgetReportRow
        Inherits Global.System.Data.DataRow

        Private tabledtBudgetReport As dtBudgetReportDataTable

        Friend Sub New(ByVal rb As Global.System.Data.DataRowBuilder)
            MyBase.New(rb)
            Me.tabledtBudgetReport = CType(Me.Table,dtBudgetReportDataTable)
        End Sub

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

    Partial Public Class dtCMPDataTable
    End Class

    Partial Public Class dtCMPRow
    End Class

    Public Class dtCMPRowChangeEvent
        Inherits Global.System.EventArgs
        
        Private eventRow As dtCMPRow
        
        Private eventAction As Global.System.Data.DataRowAction
        
        Public Sub New(ByVal row As dtCMPRow, ByVal action As Global.System.Data.DataRowAction)
            MyBase.New
            Me.eventRow = row
            Me.eventAction = action
        End Sub
        
        Public ReadOnly Property Row() As dtCMPRow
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

    Partial Public Class dtCRTDataTable
    End Class

    Partial Public Class dtCRTRow
    End Class

    Public Class dtCRTRowChangeEvent
        Inherits Global.System.EventArgs
        
        Private eventRow As dtCRTRow
        
        Private eventAction As Global.System.Data.DataRowAction
        
        Public Sub New(ByVal row As dtCRTRow, ByVal action As Global.System.Data.DataRowAction)
            MyBase.New
            Me.eventRow = row
            Me.eventAction = action
        End Sub
        
        Public ReadOnly Property Row() As dtCRTRow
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
        Inherits Global.System.Data.DataRow

        Private tabledtCancel As dtCancelDataTable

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

    Partial Public Class dtClaimDataTable

        Public Sub RemovedtClaimRow(ByVal row As dtClaimRow)
            Me.Rows.Remove(row)
        End Sub
    End Class

    Partial Public Class dtClaimRow

        Friend Sub New(ByVal rb As Global.System.Data.DataRowBuilder)
            MyBase.New(rb)
            Me.tabledtClaim = CType(Me.Table,dtClaimDataTable)
        End Sub

        Public Property claimid() As String
            Get
                Try 
                    Return CType(Me(Me.tabledtClaim.claimidColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'claimid' in table 'dtClaim' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tabledtClaim.claimidColumn) = value
            End Set
        End Property

        Public Property SUBJECT() As String
            Get
                Try 
                    Return CType(Me(Me.tabledtClaim.SUBJECTColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'SUBJECT' in table 'dtClaim' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tabledtClaim.SUBJECTColumn) = value
            End Set
        End Property

        Public Property DOCNAME() As String
            Get
                Try 
                    Return CType(Me(Me.tabledtClaim.DOCNAMEColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'DOCNAME' in table 'dtClaim' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tabledtClaim.DOCNAMEColumn) = value
            End Set
        End Property

        Public Property BODY() As String
            Get
                Try 
                    Return CType(Me(Me.tabledtClaim.BODYColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'BODY' in table 'dtClaim' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tabledtClaim.BODYColumn) = value
            End Set
        End Property

        Public Property FOOTER() As String
            Get
                Try 
                    Return CType(Me(Me.tabledtClaim.FOOTERColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'FOOTER' in table 'dtClaim' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tabledtClaim.FOOTERColumn) = value
            End Set
        End Property

        Public Property PATRON() As String
            Get
                Try 
                    Return CType(Me(Me.tabledtClaim.PATRONColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'PATRON' in table 'dtClaim' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tabledtClaim.PATRONColumn) = value
            End Set
        End Property

        Public Property POSITION() As String
            Get
                Try 
                    Return CType(Me(Me.tabledtClaim.POSITIONColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'POSITION' in table 'dtClaim' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tabledtClaim.POSITIONColumn) = value
            End Set
        End Property

        Public Property itemTitle() As String
            Get
                Try 
                    Return CType(Me(Me.tabledtClaim.itemTitleColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'itemTitle' in table 'dtClaim' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tabledtClaim.itemTitleColumn) = value
            End Set
        End Property

        Public Property qty() As String
            Get
                Try 
                    Return CType(Me(Me.tabledtClaim.qtyColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'qty' in table 'dtClaim' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tabledtClaim.qtyColumn) = value
            End Set
        End Property

        Public Property price() As String
            Get
                Try 
                    Return CType(Me(Me.tabledtClaim.priceColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'price' in table 'dtClaim' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tabledtClaim.priceColumn) = value
            End Set
        End Property

        Public Property totalmoney() As String
            Get
                Try 
                    Return CType(Me(Me.tabledtClaim.totalmoneyColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'totalmoney' in table 'dtClaim' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tabledtClaim.totalmoneyColumn) = value
            End Set
        End Property

        Public Property no() As String
            Get
                Try 
                    Return CType(Me(Me.tabledtClaim.noColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'no' in table 'dtClaim' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tabledtClaim.noColumn) = value
            End Set
        End Property

        Public Property serverdate() As String
            Get
                Try 
                    Return CType(Me(Me.tabledtClaim.serverdateColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'serverdate' in table 'dtClaim' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tabledtClaim.serverdateColumn) = value
            End Set
        End Property

        Public Property orderid() As String
            Get
                Try 
                    Return CType(Me(Me.tabledtClaim.orderidColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'orderid' in table 'dtClaim' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tabledtClaim.orderidColumn) = value
            End Set
        End Property

        Public Property VDPROVINCE() As String
            Get
                Try 
                    Return CType(Me(Me.tabledtClaim.VDPROVINCEColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'VDPROVINCE' in table 'dtClaim' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tabledtClaim.VDPROVINCEColumn) = value
            End Set
        End Property

        Public Property vdaddrth() As String
            Get
                Try 
                    Return CType(Me(Me.tabledtClaim.vdaddrthColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'vdaddrth' in table 'dtClaim' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tabledtClaim.vdaddrthColumn) = value
            End Set
        End Property

        Public Property VDPOSTCODE() As String
            Get
                Try 
                    Return CType(Me(Me.tabledtClaim.VDPOSTCODEColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'VDPOSTCODE' in table 'dtClaim' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tabledtClaim.VDPOSTCODEColumn) = value
            End Set
        End Property

        Public Property VDFAX() As String
            Get
                Try 
                    Return CType(Me(Me.tabledtClaim.VDFAXColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'VDFAX' in table 'dtClaim' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tabledtClaim.VDFAXColumn) = value
            End Set
        End Property

        Public Property vdtel() As String
            Get
                Try 
                    Return CType(Me(Me.tabledtClaim.vdtelColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'vdtel' in table 'dtClaim' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tabledtClaim.vdtelColumn) = value
            End Set
        End Property

        Public Property VDNAME() As String
            Get
                Try 
                    Return CType(Me(Me.tabledtClaim.VDNAMEColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'VDNAME' in table 'dtClaim' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tabledtClaim.VDNAMEColumn) = value
            End Set
        End Property

        Public Property VDCONTECTPERSON() As String
            Get
                Try 
                    Return CType(Me(Me.tabledtClaim.VDCONTECTPERSONColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'VDCONTECTPERSON' in table 'dtClaim' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tabledtClaim.VDCONTECTPERSONColumn) = value
            End Set
        End Property

        Public Property isbn() As String
            Get
                Try 
                    Return CType(Me(Me.tabledtClaim.isbnColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'isbn' in table 'dtClaim' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tabledtClaim.isbnColumn) = value
            End Set
        End Property

        Public Property sumqty() As String
            Get
                Try 
                    Return CType(Me(Me.tabledtClaim.sumqtyColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'sumqty' in table 'dtClaim' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tabledtClaim.sumqtyColumn) = value
            End Set
        End Property

        Public Property vdmail() As String
            Get
                Try 
                    Return CType(Me(Me.tabledtClaim.vdmailColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'vdmail' in table 'dtClaim' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tabledtClaim.vdmailColumn) = value
            End Set
        End Property

        Public Property netprice() As String
            Get
                Try 
                    Return CType(Me(Me.tabledtClaim.netpriceColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'netprice' in table 'dtClaim' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tabledtClaim.netpriceColumn) = value
            End Set
        End Property

        Public Property claimcreatedate() As String
            Get
                Try 
                    Return CType(Me(Me.tabledtClaim.claimcreatedateColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'claimcreatedate' in table 'dtClaim' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tabledtClaim.claimcreatedateColumn) = value
            End Set
        End Property

        Public Property discount() As String
            Get
                Try 
                    Return CType(Me(Me.tabledtClaim.discountColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'discount' in table 'dtClaim' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tabledtClaim.discountColumn) = value
            End Set
        End Property
    End Class

    Public Class dtClaimRowChangeEvent
        Inherits Global.System.EventArgs
        
        Private eventRow As dtClaimRow
        
        Private eventAction As Global.System.Data.DataRowAction
        
        Public Sub New(ByVal row As dtClaimRow, ByVal action As Global.System.Data.DataRowAction)
            MyBase.New
            Me.eventRow = row
            Me.eventAction = action
        End Sub
        
        Public ReadOnly Property Row() As dtClaimRow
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

    Partial Public Class dtClearBRCDataTable
        Private columnno As Global.System.Data.DataColumn
        Private columndocname As Global.System.Data.DataColumn
        Private columnsubject As Global.System.Data.DataColumn
        Private columnbody As Global.System.Data.DataColumn
        Private columnfooter As Global.System.Data.DataColumn
        Private columnpatron As Global.System.Data.DataColumn
        Private columnposition As Global.System.Data.DataColumn
        Private columntel As Global.System.Data.DataColumn
        Private columnfax As Global.System.Data.DataColumn
        Private columnbrcid As Global.System.Data.DataColumn
        Private columnbrcno As Global.System.Data.DataColumn
        Private columnbrccreatedate As Global.System.Data.DataColumn
        Private columntotalborrowing As Global.System.Data.DataColumn
        Private columncreateofficer As Global.System.Data.DataColumn
        Private columnresponsible As Global.System.Data.DataColumn
        Private columnapprover As Global.System.Data.DataColumn
        Private columnupid As Global.System.Data.DataColumn
        Private columnitemtitle As Global.System.Data.DataColumn
        Private columnisbn As Global.System.Data.DataColumn
        Private columnnetprice As Global.System.Data.DataColumn
        Private columnqty As Global.System.Data.DataColumn
        Private columnsumqty As Global.System.Data.DataColumn
        Private columnserverdate As Global.System.Data.DataColumn
        Private columnresponse As Global.System.Data.DataColumn
        Private columnofficer As Global.System.Data.DataColumn
        Private columnapprovername As Global.System.Data.DataColumn
        Private columnapproverposition As Global.System.Data.DataColumn
        Private columnresponseposition As Global.System.Data.DataColumn
        Private columnunit As Global.System.Data.DataColumn
        Private columnbrcreason As Global.System.Data.DataColumn
        Private columnbrcfee As Global.System.Data.DataColumn
        Private columncomplete As Global.System.Data.DataColumn
        Private columnreturn As Global.System.Data.DataColumn
        Private columnplus As Global.System.Data.DataColumn
        Private columnreturndate As Global.System.Data.DataColumn
        Private columnclearmoney As Global.System.Data.DataColumn
        Private columnreturnmoney As Global.System.Data.DataColumn
        Private columnprice As Global.System.Data.DataColumn
        Private columndiscount As Global.System.Data.DataColumn

        Public Sub New()
            MyBase.New
            Me.TableName = "dtClearBRC"
            Me.BeginInit
            Me.InitClass
            Me.EndInit
        End Sub

        Friend Sub New(ByVal table As Global.System.Data.DataTable)
            MyBase.New
            Me.TableName = table.TableName
            If (table.CaseSensitive <> table.DataSet.CaseSensitive) Then
                Me.CaseSensitive = table.CaseSensitive
            End If
            If (table.Locale.ToString <> table.DataSet.Locale.ToString) Then
                Me.Locale = table.Locale
            End If
            If (table.Namespace <> table.DataSet.Namespace) Then
                Me.Namespace = table.Namespace
            End If
            Me.Prefix = table.Prefix
            Me.MinimumCapacity = table.MinimumCapacity
        End Sub

        Protected Sub New(ByVal info As Global.System.Runtime.Serialization.SerializationInfo, ByVal context As Global.System.Runtime.Serialization.StreamingContext)
            MyBase.New(info, context)
            Me.InitVars
        End Sub

        Public ReadOnly Property noColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnno
            End Get
        End Property

        Public ReadOnly Property docnameColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columndocname
            End Get
        End Property

        Public ReadOnly Property subjectColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnsubject
            End Get
        End Property

        Public ReadOnly Property bodyColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnbody
            End Get
        End Property

        Public ReadOnly Property footerColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnfooter
            End Get
        End Property

        Public ReadOnly Property patronColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnpatron
            End Get
        End Property

        Public ReadOnly Property positionColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnposition
            End Get
        End Property

        Public ReadOnly Property telColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columntel
            End Get
        End Property

        Public ReadOnly Property faxColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnfax
            End Get
        End Property

        Public ReadOnly Property brcidColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnbrcid
            End Get
        End Property

        Public ReadOnly Property brcnoColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnbrcno
            End Get
        End Property

        Public ReadOnly Property brccreatedateColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnbrccreatedate
            End Get
        End Property

        Public ReadOnly Property totalborrowingColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columntotalborrowing
            End Get
        End Property

        Public ReadOnly Property createofficerColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columncreateofficer
            End Get
        End Property

        Public ReadOnly Property responsibleColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnresponsible
            End Get
        End Property

        Public ReadOnly Property approverColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnapprover
            End Get
        End Property

        Public ReadOnly Property upidColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnupid
            End Get
        End Property

        Public ReadOnly Property itemtitleColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnitemtitle
            End Get
        End Property

        Public ReadOnly Property isbnColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnisbn
            End Get
        End Property

        Public ReadOnly Property netpriceColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnnetprice
            End Get
        End Property

        Public ReadOnly Property qtyColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnqty
            End Get
        End Property

        Public ReadOnly Property sumqtyColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnsumqty
            End Get
        End Property

        Public ReadOnly Property serverdateColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnserverdate
            End Get
        End Property

        Public ReadOnly Property responseColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnresponse
            End Get
        End Property

        Public ReadOnly Property officerColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnofficer
            End Get
        End Property

        Public ReadOnly Property approvernameColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnapprovername
            End Get
        End Property

        Public ReadOnly Property approverpositionColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnapproverposition
            End Get
        End Property

        Public ReadOnly Property responsepositionColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnresponseposition
            End Get
        End Property

        Public ReadOnly Property unitColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnunit
            End Get
        End Property

        Public ReadOnly Property brcreasonColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnbrcreason
            End Get
        End Property

        Public ReadOnly Property brcfeeColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnbrcfee
            End Get
        End Property

        Public ReadOnly Property completeColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columncomplete
            End Get
        End Property

        Public ReadOnly Property returnColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnreturn
            End Get
        End Property

        Public ReadOnly Property plusColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnplus
            End Get
        End Property

        Public ReadOnly Property returndateColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnreturndate
            End Get
        End Property

        Public ReadOnly Property clearmoneyColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnclearmoney
            End Get
        End Property

        Public ReadOnly Property returnmoneyColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnreturnmoney
            End Get
        End Property

        Public ReadOnly Property priceColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnprice
            End Get
        End Property

        Public ReadOnly Property discountColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columndiscount
            End Get
        End Property

        <Global.System.ComponentModel.Browsable(false)>  _
        Public ReadOnly Property Count() As Integer
            Get
                Return Me.Rows.Count
            End Get
        End Property

        Public Default ReadOnly Property Item(ByVal index As Integer) As dtClearBRCRow
            Get
                Return CType(Me.Rows(index),dtClearBRCRow)
            End Get
        End Property

        Public Event dtClearBRCRowChanging As dtClearBRCRowChangeEventHandler

        Public Event dtClearBRCRowChanged As dtClearBRCRowChangeEventHandler

        Public Event dtClearBRCRowDeleting As dtClearBRCRowChangeEventHandler

        Public Event dtClearBRCRowDeleted As dtClearBRCRowChangeEventHandler

        Public Overloads Sub AdddtClearBRCRow(ByVal row As dtClearBRCRow)
            Me.Rows.Add(row)
        End Sub

        Public Overloads Function AdddtClearBRCRow(ByVal no As String, ByVal docname As String, ByVal subject As String, ByVal body As String, ByVal footer As String, ByVal patron As String, ByVal position As String, ByVal tel As String, ByVal fax As String, ByVal brcid As String, ByVal brcno As String, ByVal brccreatedate As String, ByVal totalborrowing As String, ByVal createofficer As String, ByVal responsible As String, ByVal approver As String, ByVal upid As String, ByVal itemtitle As String, ByVal isbn As String, ByVal netprice As String, ByVal qty As String, ByVal sumqty As String, ByVal serverdate As String, ByVal response As String, ByVal officer As String, ByVal approvername As String, ByVal approverposition As String, ByVal responseposition As String, ByVal unit As String, ByVal brcreason As String, ByVal brcfee As String, ByVal complete As String, ByVal _return As String, ByVal plus As String, ByVal returndate As String, ByVal clearmoney As String, ByVal returnmoney As String, ByVal price As String, ByVal discount As String) As dtClearBRCRow
            Dim rowdtClearBRCRow As dtClearBRCRow = CType(Me.NewRow,dtClearBRCRow)
            Dim columnValuesArray() As Object = New Object() {no, docname, subject, body, footer, patron, position, tel, fax, brcid, brcno, brccreatedate, totalborrowing, createofficer, responsible, approver, upid, itemtitle, isbn, netprice, qty, sumqty, serverdate, response, officer, approvername, approverposition, responseposition, unit, brcreason, brcfee, complete, _return, plus, returndate, clearmoney, returnmoney, price, discount}
            rowdtClearBRCRow.ItemArray = columnValuesArray
            Me.Rows.Add(rowdtClearBRCRow)
            Return rowdtClearBRCRow
        End Function

        Public Overrides Function Clone() As Global.System.Data.DataTable
            Dim cln As dtClearBRCDataTable = CType(MyBase.Clone,dtClearBRCDataTable)
            cln.InitVars
            Return cln
        End Function

        Protected Overrides Function CreateInstance() As Global.System.Data.DataTable
            Return New dtClearBRCDataTable()
        End Function

        Friend Sub InitVars()
            Me.columnno = MyBase.Columns("no")
            Me.columndocname = MyBase.Columns("docname")
            Me.columnsubject = MyBase.Columns("subject")
            Me.columnbody = MyBase.Columns("body")
            Me.columnfooter = MyBase.Columns("footer")
            Me.columnpatron = MyBase.Columns("patron")
            Me.columnposition = MyBase.Columns("position")
            Me.columntel = MyBase.Columns("tel")
            Me.columnfax = MyBase.Columns("fax")
            Me.columnbrcid = MyBase.Columns("brcid")
            Me.columnbrcno = MyBase.Columns("brcno")
            Me.columnbrccreatedate = MyBase.Columns("brccreatedate")
            Me.columntotalborrowing = MyBase.Columns("totalborrowing")
            Me.columncreateofficer = MyBase.Columns("createofficer")
            Me.columnresponsible = MyBase.Columns("responsible")
            Me.columnapprover = MyBase.Columns("approver")
            Me.columnupid = MyBase.Columns("upid")
            Me.columnitemtitle = MyBase.Columns("itemtitle")
            Me.columnisbn = MyBase.Columns("isbn")
            Me.columnnetprice = MyBase.Columns("netprice")
            Me.columnqty = MyBase.Columns("qty")
            Me.columnsumqty = MyBase.Columns("sumqty")
            Me.columnserverdate = MyBase.Columns("serverdate")
            Me.columnresponse = MyBase.Columns("response")
            Me.columnofficer = MyBase.Columns("officer")
            Me.columnapprovername = MyBase.Columns("approvername")
            Me.columnapproverposition = MyBase.Columns("approverposition")
            Me.columnresponseposition = MyBase.Columns("responseposition")
            Me.columnunit = MyBase.Columns("unit")
            Me.columnbrcreason = MyBase.Columns("brcreason")
            Me.columnbrcfee = MyBase.Columns("brcfee")
            Me.columncomplete = MyBase.Columns("complete")
            Me.columnreturn = MyBase.Columns("return")
            Me.columnplus = MyBase.Columns("plus")
            Me.columnreturndate = MyBase.Columns("returndate")
            Me.columnclearmoney = MyBase.Columns("clearmoney")
            Me.columnreturnmoney = MyBase.Columns("returnmoney")
            Me.columnprice = MyBase.Columns("price")
            Me.columndiscount = MyBase.Columns("discount")
        End Sub
    End Class

    Partial Public Class dtClearBRCRow

        Public Property plus() As String
            Get
                Try 
                    Return CType(Me(Me.tabledtClearBRC.plusColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'plus' in table 'dtClearBRC' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tabledtClearBRC.plusColumn) = value
            End Set
        End Property

        Public Property returndate() As String
            Get
                Try 
                    Return CType(Me(Me.tabledtClearBRC.returndateColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'returndate' in table 'dtClearBRC' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tabledtClearBRC.returndateColumn) = value
            End Set
        End Property

        Public Property clearmoney() As String
            Get
                Try 
                    Return CType(Me(Me.tabledtClearBRC.clearmoneyColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'clearmoney' in table 'dtClearBRC' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tabledtClearBRC.clearmoneyColumn) = value
            End Set
        End Property

        Public Property returnmoney() As String
            Get
                Try 
                    Return CType(Me(Me.tabledtClearBRC.returnmoneyColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'returnmoney' in table 'dtClearBRC' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tabledtClearBRC.returnmoneyColumn) = value
            End Set
        End Property

        Public Property price() As String
            Get
                Try 
                    Return CType(Me(Me.tabledtClearBRC.priceColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'price' in table 'dtClearBRC' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tabledtClearBRC.priceColumn) = value
            End Set
        End Property

        Public Property discount() As String
            Get
                Try 
                    Return CType(Me(Me.tabledtClearBRC.discountColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'discount' in table 'dtClearBRC' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tabledtClearBRC.discountColumn) = value
            End Set
        End Property
    End Class

    Public Class dtClearBRCRowChangeEvent
        Inherits Global.System.EventArgs
        
        Private eventRow As dtClearBRCRow
        
        Private eventAction As Global.System.Data.DataRowAction
        
        Public Sub New(ByVal row As dtClearBRCRow, ByVal action As Global.System.Data.DataRowAction)
            MyBase.New
            Me.eventRow = row
            Me.eventAction = action
        End Sub
        
        Public ReadOnly Property Row() As dtClearBRCRow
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

    Partial Public Class dtEDBEstimateDataTable
    End Class

    Partial Public Class dtEDBEstimateRow
    End Class

    Public Class dtEDBEstimateRowChangeEvent
        Inherits Global.System.EventArgs
        
        Private eventRow As dtEDBEstimateRow
        
        Private eventAction As Global.System.Data.DataRowAction
        
        Public Sub New(ByVal row As dtEDBEstimateRow, ByVal action As Global.System.Data.DataRowAction)
            MyBase.New
            Me.eventRow = row
            Me.eventAction = action
        End Sub
        
        Public ReadOnly Property Row() As dtEDBEstimateRow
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

    Partial Public Class dtEDBPickChooseDataTable
    End Class

    Partial Public Class dtEDBPickChooseRow

        Public Property edbprice() As String
            Get
                Try 
                    Return CType(Me(Me.tabledtEDBPickChoose.edbpriceColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'edbprice' in table 'dtEDBPickChoose' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tabledtEDBPickChoose.edbpriceColumn) = value
            End Set
        End Property

        Public Property edblink() As String
            Get
                Try 
                    Return CType(Me(Me.tabledtEDBPickChoose.edblinkColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'edblink' in table 'dtEDBPickChoose' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tabledtEDBPickChoose.edblinkColumn) = value
            End Set
        End Property

        Public Property vendor() As String
            Get
                Try 
                    Return CType(Me(Me.tabledtEDBPickChoose.vendorColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'vendor' in table 'dtEDBPickChoose' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tabledtEDBPickChoose.vendorColumn) = value
            End Set
        End Property

        Public Property approver() As String
            Get
                Try 
                    Return CType(Me(Me.tabledtEDBPickChoose.approverColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'approver' in table 'dtEDBPickChoose' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tabledtEDBPickChoose.approverColumn) = value
            End Set
        End Property

        Public Property officer() As String
            Get
                Try 
                    Return CType(Me(Me.tabledtEDBPickChoose.officerColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'officer' in table 'dtEDBPickChoose' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tabledtEDBPickChoose.officerColumn) = value
            End Set
        End Property

        Public Property docto() As String
            Get
                Try 
                    Return CType(Me(Me.tabledtEDBPickChoose.doctoColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'docto' in table 'dtEDBPickChoose' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tabledtEDBPickChoose.doctoColumn) = value
            End Set
        End Property

        Public Property approverposition() As String
            Get
                Try 
                    Return CType(Me(Me.tabledtEDBPickChoose.approverpositionColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'approverposition' in table 'dtEDBPickChoose' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tabledtEDBPickChoose.approverpositionColumn) = value
            End Set
        End Property

        Public Property docno() As String
            Get
                Try 
                    Return CType(Me(Me.tabledtEDBPickChoose.docnoColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'docno' in table 'dtEDBPickChoose' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tabledtEDBPickChoose.docnoColumn) = value
            End Set
        End Property

        Public Property serverdate() As String
            Get
                Try 
                    Return CType(Me(Me.tabledtEDBPickChoose.serverdateColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'serverdate' in table 'dtEDBPickChoose' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tabledtEDBPickChoose.serverdateColumn) = value
            End Set
        End Property

        Public Property vdcontact() As String
            Get
                Try 
                    Return CType(Me(Me.tabledtEDBPickChoose.vdcontactColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'vdcontact' in table 'dtEDBPickChoose' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tabledtEDBPickChoose.vdcontactColumn) = value
            End Set
        End Property

        Public Property vdaddress() As String
            Get
                Try 
                    Return CType(Me(Me.tabledtEDBPickChoose.vdaddressColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'vdaddress' in table 'dtEDBPickChoose' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tabledtEDBPickChoose.vdaddressColumn) = value
            End Set
        End Property

        Public Property vdprovince() As String
            Get
                Try 
                    Return CType(Me(Me.tabledtEDBPickChoose.vdprovinceColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'vdprovince' in table 'dtEDBPickChoose' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tabledtEDBPickChoose.vdprovinceColumn) = value
            End Set
        End Property

        Public Property vdpostcode() As String
            Get
                Try 
                    Return CType(Me(Me.tabledtEDBPickChoose.vdpostcodeColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'vdpostcode' in table 'dtEDBPickChoose' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tabledtEDBPickChoose.vdpostcodeColumn) = value
            End Set
        End Property

        Public Property vdtel() As String
            Get
                Try 
                    Return CType(Me(Me.tabledtEDBPickChoose.vdtelColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'vdtel' in table 'dtEDBPickChoose' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tabledtEDBPickChoose.vdtelColumn) = value
            End Set
        End Property

        Public Property vdfax() As String
            Get
                Try 
                    Return CType(Me(Me.tabledtEDBPickChoose.vdfaxColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'vdfax' in table 'dtEDBPickChoose' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tabledtEDBPickChoose.vdfaxColumn) = value
            End Set
        End Property

        Public Property pctitle() As String
            Get
                Try 
                    Return CType(Me(Me.tabledtEDBPickChoose.pctitleColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'pctitle' in table 'dtEDBPickChoose' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tabledtEDBPickChoose.pctitleColumn) = value
            End Set
        End Property

        Public Property pcauthor() As String
            Get
                Try 
                    Return CType(Me(Me.tabledtEDBPickChoose.pcauthorColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'pcauthor' in table 'dtEDBPickChoose' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tabledtEDBPickChoose.pcauthorColumn) = value
            End Set
        End Property

        Public Property pcisbn() As String
            Get
                Try 
                    Return CType(Me(Me.tabledtEDBPickChoose.pcisbnColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'pcisbn' in table 'dtEDBPickChoose' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tabledtEDBPickChoose.pcisbnColumn) = value
            End Set
        End Property

        Public Property pcdate() As String
            Get
                Try 
                    Return CType(Me(Me.tabledtEDBPickChoose.pcdateColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'pcdate' in table 'dtEDBPickChoose' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tabledtEDBPickChoose.pcdateColumn) = value
            End Set
        End Property
    End Class

    Public Class dtEDBPickChooseRowChangeEvent
        Inherits Global.System.EventArgs
        
        Private eventRow As dtEDBPickChooseRow
        
        Private eventAction As Global.System.Data.DataRowAction
        
        Public Sub New(ByVal row As dtEDBPickChooseRow, ByVal action As Global.System.Data.DataRowAction)
            MyBase.New
            Me.eventRow = row
            Me.eventAction = action
        End Sub
        
        Public ReadOnly Property Row() As dtEDBPickChooseRow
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

    Partial Public Class dtEDBTrialDocDataTable
    End Class

    Partial Public Class dtEDBTrialDocRow

        Friend Sub New(ByVal rb As Global.System.Data.DataRowBuilder)
            MyBase.New(rb)
            Me.tabledtEDBTrialDoc = CType(Me.Table,dtEDBTrialDocDataTable)
        End Sub

        Public Property no() As String
            Get
                Try 
                    Return CType(Me(Me.tabledtEDBTrialDoc.noColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'no' in table 'dtEDBTrialDoc' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tabledtEDBTrialDoc.noColumn) = value
            End Set
        End Property

        Public Property docname() As String
            Get
                Try 
                    Return CType(Me(Me.tabledtEDBTrialDoc.docnameColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'docname' in table 'dtEDBTrialDoc' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tabledtEDBTrialDoc.docnameColumn) = value
            End Set
        End Property

        Public Property subject() As String
            Get
                Try 
                    Return CType(Me(Me.tabledtEDBTrialDoc.subjectColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'subject' in table 'dtEDBTrialDoc' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tabledtEDBTrialDoc.subjectColumn) = value
            End Set
        End Property

        Public Property body() As String
            Get
                Try 
                    Return CType(Me(Me.tabledtEDBTrialDoc.bodyColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'body' in table 'dtEDBTrialDoc' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tabledtEDBTrialDoc.bodyColumn) = value
            End Set
        End Property

        Public Property footer() As String
            Get
                Try 
                    Return CType(Me(Me.tabledtEDBTrialDoc.footerColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'footer' in table 'dtEDBTrialDoc' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tabledtEDBTrialDoc.footerColumn) = value
            End Set
        End Property

        Public Property patron() As String
            Get
                Try 
                    Return CType(Me(Me.tabledtEDBTrialDoc.patronColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'patron' in table 'dtEDBTrialDoc' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tabledtEDBTrialDoc.patronColumn) = value
            End Set
        End Property

        Public Property position() As String
            Get
                Try 
                    Return CType(Me(Me.tabledtEDBTrialDoc.positionColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'position' in table 'dtEDBTrialDoc' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tabledtEDBTrialDoc.positionColumn) = value
            End Set
        End Property

        Public Property edbtitle() As String
            Get
                Try 
                    Return CType(Me(Me.tabledtEDBTrialDoc.edbtitleColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'edbtitle' in table 'dtEDBTrialDoc' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tabledtEDBTrialDoc.edbtitleColumn) = value
            End Set
        End Property

        Public Property edbdescription() As String
            Get
                Try 
                    Return CType(Me(Me.tabledtEDBTrialDoc.edbdescriptionColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'edbdescription' in table 'dtEDBTrialDoc' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tabledtEDBTrialDoc.edbdescriptionColumn) = value
            End Set
        End Property

        Public Property edbprice() As String
            Get
                Try 
                    Return CType(Me(Me.tabledtEDBTrialDoc.edbpriceColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'edbprice' in table 'dtEDBTrialDoc' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tabledtEDBTrialDoc.edbpriceColumn) = value
            End Set
        End Property

        Public Property edblink() As String
            Get
                Try 
                    Return CType(Me(Me.tabledtEDBTrialDoc.edblinkColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'edblink' in table 'dtEDBTrialDoc' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tabledtEDBTrialDoc.edblinkColumn) = value
            End Set
        End Property

        Public Property vendor() As String
            Get
                Try 
                    Return CType(Me(Me.tabledtEDBTrialDoc.vendorColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'vendor' in table 'dtEDBTrialDoc' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tabledtEDBTrialDoc.vendorColumn) = value
            End Set
        End Property

        Public Property approver() As String
            Get
                Try 
                    Return CType(Me(Me.tabledtEDBTrialDoc.approverColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'approver' in table 'dtEDBTrialDoc' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tabledtEDBTrialDoc.approverColumn) = value
            End Set
        End Property

        Public Property officer() As String
            Get
                Try 
                    Return CType(Me(Me.tabledtEDBTrialDoc.officerColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'officer' in table 'dtEDBTrialDoc' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tabledtEDBTrialDoc.officerColumn) = value
            End Set
        End Property

        Public Property docto() As String
            Get
                Try 
                    Return CType(Me(Me.tabledtEDBTrialDoc.doctoColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'docto' in table 'dtEDBTrialDoc' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tabledtEDBTrialDoc.doctoColumn) = value
            End Set
        End Property

        Public Property approverposition() As String
            Get
                Try 
                    Return CType(Me(Me.tabledtEDBTrialDoc.approverpositionColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'approverposition' in table 'dtEDBTrialDoc' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tabledtEDBTrialDoc.approverpositionColumn) = value
            End Set
        End Property

        Public Property docno() As String
            Get
                Try 
                    Return CType(Me(Me.tabledtEDBTrialDoc.docnoColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'docno' in table 'dtEDBTrialDoc' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tabledtEDBTrialDoc.docnoColumn) = value
            End Set
        End Property

        Public Property serverdate() As String
            Get
                Try 
                    Return CType(Me(Me.tabledtEDBTrialDoc.serverdateColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'serverdate' in table 'dtEDBTrialDoc' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tabledtEDBTrialDoc.serverdateColumn) = value
            End Set
        End Property

        Public Property vdcontact() As String
            Get
                Try 
                    Return CType(Me(Me.tabledtEDBTrialDoc.vdcontactColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'vdcontact' in table 'dtEDBTrialDoc' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tabledtEDBTrialDoc.vdcontactColumn) = value
            End Set
        End Property

        Public Property vdaddress() As String
            Get
                Try 
                    Return CType(Me(Me.tabledtEDBTrialDoc.vdaddressColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'vdaddress' in table 'dtEDBTrialDoc' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tabledtEDBTrialDoc.vdaddressColumn) = value
            End Set
        End Property

        Public Property vdprovince() As String
            Get
                Try 
                    Return CType(Me(Me.tabledtEDBTrialDoc.vdprovinceColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'vdprovince' in table 'dtEDBTrialDoc' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tabledtEDBTrialDoc.vdprovinceColumn) = value
            End Set
        End Property

        Public Property vdpostcode() As String
            Get
                Try 
                    Return CType(Me(Me.tabledtEDBTrialDoc.vdpostcodeColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'vdpostcode' in table 'dtEDBTrialDoc' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tabledtEDBTrialDoc.vdpostcodeColumn) = value
            End Set
        End Property

        Public Property vdtel() As String
            Get
                Try 
                    Return CType(Me(Me.tabledtEDBTrialDoc.vdtelColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'vdtel' in table 'dtEDBTrialDoc' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tabledtEDBTrialDoc.vdtelColumn) = value
            End Set
        End Property

        Public Property vdfax() As String
            Get
                Try 
                    Return CType(Me(Me.tabledtEDBTrialDoc.vdfaxColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'vdfax' in table 'dtEDBTrialDoc' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tabledtEDBTrialDoc.vdfaxColumn) = value
            End Set
        End Property
    End Class

    Public Class dtEDBTrialDocRowChangeEvent
        Inherits Global.System.EventArgs
        
        Private eventRow As dtEDBTrialDocRow
        
        Private eventAction As Global.System.Data.DataRowAction
        
        Public Sub New(ByVal row As dtEDBTrialDocRow, ByVal action As Global.System.Data.DataRowAction)
            MyBase.New
            Me.eventRow = row
            Me.eventAction = action
        End Sub
        
        Public ReadOnly Property Row() As dtEDBTrialDocRow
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

    Partial Public Class dtEnvelopeDataTable
    End Class

    Partial Public Class dtEnvelopeRow
        Inherits Global.System.Data.DataRow

        Private tabledtEnvelope As dtEnvelopeDataTable

        Friend Sub New(ByVal rb As Global.System.Data.DataRowBuilder)
            MyBase.New(rb)
            Me.tabledtEnvelope = CType(Me.Table,dtEnvelopeDataTable)
        End Sub

        Public Property docno() As String
            Get
                Try 
                    Return CType(Me(Me.tabledtEnvelope.docnoColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'docno' in table 'dtEnvelope' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tabledtEnvelope.docnoColumn) = value
            End Set
        End Property

        Public Property docfrom() As String
            Get
                Try 
                    Return CType(Me(Me.tabledtEnvelope.docfromColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'docfrom' in table 'dtEnvelope' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tabledtEnvelope.docfromColumn) = value
            End Set
        End Property

        Public Property addrfrom() As String
            Get
                Try 
                    Return CType(Me(Me.tabledtEnvelope.addrfromColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'addrfrom' in table 'dtEnvelope' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tabledtEnvelope.addrfromColumn) = value
            End Set
        End Property

        Public Property postcodefrom() As String
            Get
                Try 
                    Return CType(Me(Me.tabledtEnvelope.postcodefromColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'postcodefrom' in table 'dtEnvelope' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tabledtEnvelope.postcodefromColumn) = value
            End Set
        End Property

        Public Property docto() As String
            Get
                Try 
                    Return CType(Me(Me.tabledtEnvelope.doctoColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'docto' in table 'dtEnvelope' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tabledtEnvelope.doctoColumn) = value
            End Set
        End Property

        Public Property addrto() As String
            Get
                Try 
                    Return CType(Me(Me.tabledtEnvelope.addrtoColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'addrto' in table 'dtEnvelope' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tabledtEnvelope.addrtoColumn) = value
            End Set
        End Property

        Public Property postcodeto() As String
            Get
                Try 
                    Return CType(Me(Me.tabledtEnvelope.postcodetoColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'postcodeto' in table 'dtEnvelope' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tabledtEnvelope.postcodetoColumn) = value
            End Set
        End Property
    End Class

    Public Class dtEnvelopeRowChangeEvent
        Inherits Global.System.EventArgs
        
        Private eventRow As dtEnvelopeRow
        
        Private eventAction As Global.System.Data.DataRowAction
        
        Public Sub New(ByVal row As dtEnvelopeRow, ByVal action As Global.System.Data.DataRowAction)
            MyBase.New
            Me.eventRow = row
            Me.eventAction = action
        End Sub
        
        Public ReadOnly Property Row() As dtEnvelopeRow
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

    Partial Public Class dtExaimDataTable
    End Class

    Partial Public Class dtExaimRow
        Inherits Global.System.Data.DataRow

        Private tabledtExaim As dtExaimDataTable

        Friend Sub New(ByVal rb As Global.System.Data.DataRowBuilder)
            MyBase.New(rb)
            Me.tabledtExaim = CType(Me.Table,dtExaimDataTable)
        End Sub

        Public Property no() As String
            Get
                Try 
                    Return CType(Me(Me.tabledtExaim.noColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'no' in table 'dtExaim' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tabledtExaim.noColumn) = value
            End Set
        End Property

        Public Property subject() As String
            Get
                Try 
                    Return CType(Me(Me.tabledtExaim.subjectColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'subject' in table 'dtExaim' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tabledtExaim.subjectColumn) = value
            End Set
        End Property

        Public Property docname() As String
            Get
                Try 
                    Return CType(Me(Me.tabledtExaim.docnameColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'docname' in table 'dtExaim' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tabledtExaim.docnameColumn) = value
            End Set
        End Property

        Public Property body() As String
            Get
                Try 
                    Return CType(Me(Me.tabledtExaim.bodyColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'body' in table 'dtExaim' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tabledtExaim.bodyColumn) = value
            End Set
        End Property

        Public Property patron() As String
            Get
                Try 
                    Return CType(Me(Me.tabledtExaim.patronColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'patron' in table 'dtExaim' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tabledtExaim.patronColumn) = value
            End Set
        End Property

        Public Property position() As String
            Get
                Try 
                    Return CType(Me(Me.tabledtExaim.positionColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'position' in table 'dtExaim' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tabledtExaim.positionColumn) = value
            End Set
        End Property

        Public Property tel() As String
            Get
                Try 
                    Return CType(Me(Me.tabledtExaim.telColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'tel' in table 'dtExaim' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tabledtExaim.telColumn) = value
            End Set
        End Property

        Public Property fax() As String
            Get
                Try 
                    Return CType(Me(Me.tabledtExaim.faxColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'fax' in table 'dtExaim' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tabledtExaim.faxColumn) = value
            End Set
        End Property

        Public Property itemtitle() As String
            Get
                Try 
                    Return CType(Me(Me.tabledtExaim.itemtitleColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'itemtitle' in table 'dtExaim' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tabledtExaim.itemtitleColumn) = value
            End Set
        End Property

        Public Property qty() As String
            Get
                Try 
                    Return CType(Me(Me.tabledtExaim.qtyColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'qty' in table 'dtExaim' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tabledtExaim.qtyColumn) = value
            End Set
        End Property

        Public Property isbn() As String
            Get
                Try 
                    Return CType(Me(Me.tabledtExaim.isbnColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'isbn' in table 'dtExaim' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tabledtExaim.isbnColumn) = value
            End Set
        End Property

        Public Property price() As String
            Get
                Try 
                    Return CType(Me(Me.tabledtExaim.priceColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'price' in table 'dtExaim' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tabledtExaim.priceColumn) = value
            End Set
        End Property

        Public Property estatus() As String
            Get
                Try 
                    Return CType(Me(Me.tabledtExaim.estatusColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'estatus' in table 'dtExaim' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tabledtExaim.estatusColumn) = value
            End Set
        End Property

        Public Property serverdate() As String
            Get
                Try 
                    Return CType(Me(Me.tabledtExaim.serverdateColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'serverdate' in table 'dtExaim' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tabledtExaim.serverdateColumn) = value
            End Set
        End Property

        Public Property footer() As String
            Get
                Try 
                    Return CType(Me(Me.tabledtExaim.footerColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'footer' in table 'dtExaim' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tabledtExaim.footerColumn) = value
            End Set
        End Property

        Public Property excno() As String
            Get
                Try 
                    Return CType(Me(Me.tabledtExaim.excnoColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'excno' in table 'dtExaim' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tabledtExaim.excnoColumn) = value
            End Set
        End Property

        Public Property quantity() As String
            Get
                Try 
                    Return CType(Me(Me.tabledtExaim.quantityColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'quantity' in table 'dtExaim' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tabledtExaim.quantityColumn) = value
            End Set
        End Property

        Public Property recqty() As String
            Get
                Try 
                    Return CType(Me(Me.tabledtExaim.recqtyColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'recqty' in table 'dtExaim' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tabledtExaim.recqtyColumn) = value
            End Set
        End Property

        Public Property EXCDATE() As String
            Get
                Try 
                    Return CType(Me(Me.tabledtExaim.EXCDATEColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'EXCDATE' in table 'dtExaim' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tabledtExaim.EXCDATEColumn) = value
            End Set
        End Property
    End Class

    Public Class dtExaimRowChangeEvent
        Inherits Global.System.EventArgs
        
        Private eventRow As dtExaimRow
        
        Private eventAction As Global.System.Data.DataRowAction
        
        Public Sub New(ByVal row As dtExaimRow, ByVal action As Global.System.Data.DataRowAction)
            MyBase.New
            Me.eventRow = row
            Me.eventAction = action
        End Sub
        
        Public ReadOnly Property Row() As dtExaimRow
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

    Partial Public Class dtExamineStatDataTable
    End Class

    Partial Public Class dtExamineStatRow

        Friend Sub New(ByVal rb As Global.System.Data.DataRowBuilder)
            MyBase.New(rb)
            Me.tabledtExamineStat = CType(Me.Table,dtExamineStatDataTable)
        End Sub

        Public Property no() As String
            Get
                Try 
                    Return CType(Me(Me.tabledtExamineStat.noColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'no' in table 'dtExamineStat' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tabledtExamineStat.noColumn) = value
            End Set
        End Property

        Public Property docname() As String
            Get
                Try 
                    Return CType(Me(Me.tabledtExamineStat.docnameColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'docname' in table 'dtExamineStat' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tabledtExamineStat.docnameColumn) = value
            End Set
        End Property

        Public Property serverdate() As String
            Get
                Try 
                    Return CType(Me(Me.tabledtExamineStat.serverdateColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'serverdate' in table 'dtExamineStat' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tabledtExamineStat.serverdateColumn) = value
            End Set
        End Property

        Public Property patronname() As String
            Get
                Try 
                    Return CType(Me(Me.tabledtExamineStat.patronnameColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'patronname' in table 'dtExamineStat' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tabledtExamineStat.patronnameColumn) = value
            End Set
        End Property

        Public Property positionnamethai() As String
            Get
                Try 
                    Return CType(Me(Me.tabledtExamineStat.positionnamethaiColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'positionnamethai' in table 'dtExamineStat' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tabledtExamineStat.positionnamethaiColumn) = value
            End Set
        End Property

        Public Property total() As String
            Get
                Try 
                    Return CType(Me(Me.tabledtExamineStat.totalColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'total' in table 'dtExamineStat' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tabledtExamineStat.totalColumn) = value
            End Set
        End Property
    End Class

    Public Class dtExamineStatRowChangeEvent
        Inherits Global.System.EventArgs
        
        Private eventRow As dtExamineStatRow
        
        Private eventAction As Global.System.Data.DataRowAction
        
        Public Sub New(ByVal row As dtExamineStatRow, ByVal action As Global.System.Data.DataRowAction)
            MyBase.New
            Me.eventRow = row
            Me.eventAction = action
        End Sub
        
        Public ReadOnly Property Row() As dtExamineStatRow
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

    Partial Public Class dtExamineTeamDataTable
    End Class

    Partial Public Class dtExamineTeamRow
    End Class

    Public Class dtExamineTeamRowChangeEvent
        Inherits Global.System.EventArgs
        
        Private eventRow As dtExamineTeamRow
        
        Private eventAction As Global.System.Data.DataRowAction
        
        Public Sub New(ByVal row As dtExamineTeamRow, ByVal action As Global.System.Data.DataRowAction)
            MyBase.New
            Me.eventRow = row
            Me.eventAction = action
        End Sub
        
        Public ReadOnly Property Row() As dtExamineTeamRow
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

    Partial Public Class dtForUserDataTable
    End Class

    Partial Public Class dtForUserRow
    End Class

    Public Class dtForUserRowChangeEvent
        Inherits Global.System.EventArgs
        
        Private eventRow As dtForUserRow
        
        Private eventAction As Global.System.Data.DataRowAction
        
        Public Sub New(ByVal row As dtForUserRow, ByVal action As Global.System.Data.DataRowAction)
            MyBase.New
            Me.eventRow = row
            Me.eventAction = action
        End Sub
        
        Public ReadOnly Property Row() As dtForUserRow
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

    Partial Public Class dtForUserBibDataTable
    End Class

    Partial Public Class dtForUserBibRow
        Inherits Global.System.Data.DataRow

        Private tabledtForUserBib As dtForUserBibDataTable

        Friend Sub New(ByVal rb As Global.System.Data.DataRowBuilder)
            MyBase.New(rb)
            Me.tabledtForUserBib = CType(Me.Table,dtForUserBibDataTable)
        End Sub

        Public Property no() As String
            Get
                Try 
                    Return CType(Me(Me.tabledtForUserBib.noColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'no' in table 'dtForUserBib' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tabledtForUserBib.noColumn) = value
            End Set
        End Property

        Public Property docid() As String
            Get
                Try 
                    Return CType(Me(Me.tabledtForUserBib.docidColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'docid' in table 'dtForUserBib' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tabledtForUserBib.docidColumn) = value
            End Set
        End Property

        Public Property subject() As String
            Get
                Try 
                    Return CType(Me(Me.tabledtForUserBib.subjectColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'subject' in table 'dtForUserBib' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tabledtForUserBib.subjectColumn) = value
            End Set
        End Property

        Public Property docname() As String
            Get
                Try 
                    Return CType(Me(Me.tabledtForUserBib.docnameColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'docname' in table 'dtForUserBib' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tabledtForUserBib.docnameColumn) = value
            End Set
        End Property

        Public Property body() As String
            Get
                Try 
                    Return CType(Me(Me.tabledtForUserBib.bodyColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'body' in table 'dtForUserBib' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tabledtForUserBib.bodyColumn) = value
            End Set
        End Property

        Public Property patron() As String
            Get
                Try 
                    Return CType(Me(Me.tabledtForUserBib.patronColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'patron' in table 'dtForUserBib' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tabledtForUserBib.patronColumn) = value
            End Set
        End Property

        Public Property tel() As String
            Get
                Try 
                    Return CType(Me(Me.tabledtForUserBib.telColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'tel' in table 'dtForUserBib' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tabledtForUserBib.telColumn) = value
            End Set
        End Property

        Public Property fax() As String
            Get
                Try 
                    Return CType(Me(Me.tabledtForUserBib.faxColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'fax' in table 'dtForUserBib' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tabledtForUserBib.faxColumn) = value
            End Set
        End Property

        Public Property itemtitle() As String
            Get
                Try 
                    Return CType(Me(Me.tabledtForUserBib.itemtitleColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'itemtitle' in table 'dtForUserBib' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tabledtForUserBib.itemtitleColumn) = value
            End Set
        End Property

        Public Property qty() As String
            Get
                Try 
                    Return CType(Me(Me.tabledtForUserBib.qtyColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'qty' in table 'dtForUserBib' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tabledtForUserBib.qtyColumn) = value
            End Set
        End Property

        Public Property isbn() As String
            Get
                Try 
                    Return CType(Me(Me.tabledtForUserBib.isbnColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'isbn' in table 'dtForUserBib' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tabledtForUserBib.isbnColumn) = value
            End Set
        End Property

        Public Property netprice() As String
            Get
                Try 
                    Return CType(Me(Me.tabledtForUserBib.netpriceColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'netprice' in table 'dtForUserBib' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tabledtForUserBib.netpriceColumn) = value
            End Set
        End Property

        Public Property publisher() As String
            Get
                Try 
                    Return CType(Me(Me.tabledtForUserBib.publisherColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'publisher' in table 'dtForUserBib' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tabledtForUserBib.publisherColumn) = value
            End Set
        End Property

        Public Property usersuggest() As String
            Get
                Try 
                    Return CType(Me(Me.tabledtForUserBib.usersuggestColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'usersuggest' in table 'dtForUserBib' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tabledtForUserBib.usersuggestColumn) = value
            End Set
        End Property

        Public Property serverdate() As String
            Get
                Try 
                    Return CType(Me(Me.tabledtForUserBib.serverdateColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'serverdate' in table 'dtForUserBib' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tabledtForUserBib.serverdateColumn) = value
            End Set
        End Property

        Public Property member() As String
            Get
                Try 
                    Return CType(Me(Me.tabledtForUserBib.memberColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'member' in table 'dtForUserBib' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tabledtForUserBib.memberColumn) = value
            End Set
        End Property

        Public Property pcsdetailthai() As String
            Get
                Try 
                    Return CType(Me(Me.tabledtForUserBib.pcsdetailthaiColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'pcsdetailthai' in table 'dtForUserBib' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tabledtForUserBib.pcsdetailthaiColumn) = value
            End Set
        End Property

        Public Property footer() As String
            Get
                Try 
                    Return CType(Me(Me.tabledtForUserBib.footerColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'footer' in table 'dtForUserBib' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tabledtForUserBib.footerColumn) = value
            End Set
        End Property

        Public Property position() As String
            Get
                Try 
                    Return CType(Me(Me.tabledtForUserBib.positionColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'position' in table 'dtForUserBib' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tabledtForUserBib.positionColumn) = value
            End Set
        End Property

        Public Property memberemail() As String
            Get
                Try 
                    Return CType(Me(Me.tabledtForUserBib.memberemailColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'memberemail' in table 'dtForUserBib' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tabledtForUserBib.memberemailColumn) = value
            End Set
        End Property

        Public Property price() As String
            Get
                Try 
                    Return CType(Me(Me.tabledtForUserBib.priceColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'price' in table 'dtForUserBib' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tabledtForUserBib.priceColumn) = value
            End Set
        End Property

        Public Property discount() As String
            Get
                Try 
                    Return CType(Me(Me.tabledtForUserBib.discountColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'discount' in table 'dtForUserBib' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tabledtForUserBib.discountColumn) = value
            End Set
        End Property

        Public Property total() As String
            Get
                Try 
                    Return CType(Me(Me.tabledtForUserBib.totalColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'total' in table 'dtForUserBib' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tabledtForUserBib.totalColumn) = value
            End Set
        End Property

        Public Property callno() As String
            Get
                Try 
                    Return CType(Me(Me.tabledtForUserBib.callnoColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'callno' in table 'dtForUserBib' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tabledtForUserBib.callnoColumn) = value
            End Set
        End Property

        Public Property barcode() As String
            Get
                Try 
                    Return CType(Me(Me.tabledtForUserBib.barcodeColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'barcode' in table 'dtForUserBib' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tabledtForUserBib.barcodeColumn) = value
            End Set
        End Property

        Public Property status() As String
            Get
                Try 
                    Return CType(Me(Me.tabledtForUserBib.statusColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'status' in table 'dtForUserBib' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tabledtForUserBib.statusColumn) = value
            End Set
        End Property
    End Class

    Public Class dtForUserBibRowChangeEvent
        Inherits Global.System.EventArgs
        
        Private eventRow As dtForUserBibRow
        
        Private eventAction As Global.System.Data.DataRowAction
        
        Public Sub New(ByVal row As dtForUserBibRow, ByVal action As Global.System.Data.DataRowAction)
            MyBase.New
            Me.eventRow = row
            Me.eventAction = action
        End Sub
        
        Public ReadOnly Property Row() As dtForUserBibRow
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

    Partial Public Class dtHeaderDataTable

        Friend Sub New(ByVal table As Global.System.Data.DataTable)
            MyBase.New
            Me.TableName = table.TableName
            If (table.CaseSensitive <> table.DataSet.CaseSensitive) Then
                Me.CaseSensitive = table.CaseSensitive
            End If
            If (table.Locale.ToString <> table.DataSet.Locale.ToString) Then
                Me.Locale = table.Locale
            End If
            If (table.Namespace <> table.DataSet.Namespace) Then
                Me.Namespace = table.Namespace
            End If
            Me.Prefix = table.Prefix
            Me.MinimumCapacity = table.MinimumCapacity
        End Sub

        Protected Sub New(ByVal info As Global.System.Runtime.Serialization.SerializationInfo, ByVal context As Global.System.Runtime.Serialization.StreamingContext)
            MyBase.New(info, context)
            Me.InitVars
        End Sub

        Public ReadOnly Property docnameColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columndocname
            End Get
        End Property

        Public ReadOnly Property serverdateColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnserverdate
            End Get
        End Property

        Public ReadOnly Property docnoColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columndocno
            End Get
        End Property

        Public ReadOnly Property logopathColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnlogopath
            End Get
        End Property

        <Global.System.ComponentModel.Browsable(false)>  _
        Public ReadOnly Property Count() As Integer
            Get
                Return Me.Rows.Count
            End Get
        End Property

        Public Default ReadOnly Property Item(ByVal index As Integer) As dtHeaderRow
            Get
                Return CType(Me.Rows(index),dtHeaderRow)
            End Get
        End Property

        Public Event dtHeaderRowChanging As dtHeaderRowChangeEventHandler

        Public Event dtHeaderRowChanged As dtHeaderRowChangeEventHandler

        Public Event dtHeaderRowDeleting As dtHeaderRowChangeEventHandler

        Public Event dtHeaderRowDeleted As dtHeaderRowChangeEventHandler

        Public Overloads Sub AdddtHeaderRow(ByVal row As dtHeaderRow)
            Me.Rows.Add(row)
        End Sub

        Public Overloads Function AdddtHeaderRow(ByVal docname As String, ByVal serverdate As String, ByVal docno As String, ByVal logopath As String) As dtHeaderRow
            Dim rowdtHeaderRow As dtHeaderRow = CType(Me.NewRow,dtHeaderRow)
            Dim columnValuesArray() As Object = New Object() {docname, serverdate, docno, logopath}
            rowdtHeaderRow.ItemArray = columnValuesArray
            Me.Rows.Add(rowdtHeaderRow)
            Return rowdtHeaderRow
        End Function

        Public Overrides Function Clone() As Global.System.Data.DataTable
            Dim cln As dtHeaderDataTable = CType(MyBase.Clone,dtHeaderDataTable)
            cln.InitVars
            Return cln
        End Function

        Protected Overrides Function CreateInstance() As Global.System.Data.DataTable
            Return New dtHeaderDataTable()
        End Function

        Friend Sub InitVars()
            Me.columndocname = MyBase.Columns("docname")
            Me.columnserverdate = MyBase.Columns("serverdate")
            Me.columndocno = MyBase.Columns("docno")
            Me.columnlogopath = MyBase.Columns("logopath")
        End Sub

        Private Sub InitClass()
            Me.columndocname = New Global.System.Data.DataColumn("docname", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columndocname)
            Me.columnserverdate = New Global.System.Data.DataColumn("serverdate", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnserverdate)
            Me.columndocno = New Global.System.Data.DataColumn("docno", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columndocno)
            Me.columnlogopath = New Global.System.Data.DataColumn("logopath", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnlogopath)
        End Sub

        Public Function NewdtHeaderRow() As dtHeaderRow
            Return CType(Me.NewRow,dtHeaderRow)
        End Function

        Protected Overrides Function NewRowFromBuilder(ByVal builder As Global.System.Data.DataRowBuilder) As Global.System.Data.DataRow
            Return New dtHeaderRow(builder)
        End Function

        Protected Overrides Function GetRowType() As Global.System.Type
            Return GetType(dtHeaderRow)
        End Function

        Protected Overrides Sub OnRowChanged(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowChanged(e)
            If (Not (Me.dtHeaderRowChangedEvent) Is Nothing) Then
                RaiseEvent dtHeaderRowChanged(Me, New dtHeaderRowChangeEvent(CType(e.Row,dtHeaderRow), e.Action))
            End If
        End Sub

        Protected Overrides Sub OnRowChanging(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowChanging(e)
            If (Not (Me.dtHeaderRowChangingEvent) Is Nothing) Then
                RaiseEvent dtHeaderRowChanging(Me, New dtHeaderRowChangeEvent(CType(e.Row,dtHeaderRow), e.Action))
            End If
        End Sub

        Protected Overrides Sub OnRowDeleted(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowDeleted(e)
            If (Not (Me.dtHeaderRowDeletedEvent) Is Nothing) Then
                RaiseEvent dtHeaderRowDeleted(Me, New dtHeaderRowChangeEvent(CType(e.Row,dtHeaderRow), e.Action))
            End If
        End Sub

        Protected Overrides Sub OnRowDeleting(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowDeleting(e)
            If (Not (Me.dtHeaderRowDeletingEvent) Is Nothing) Then
                RaiseEvent dtHeaderRowDeleting(Me, New dtHeaderRowChangeEvent(CType(e.Row,dtHeaderRow), e.Action))
            End If
        End Sub

        Public Sub RemovedtHeaderRow(ByVal row As dtHeaderRow)
            Me.Rows.Remove(row)
        End Sub
    End Class

    Partial Public Class dtHeaderRow
        Inherits Global.System.Data.DataRow

        Private tabledtHeader As dtHeaderDataTable

        Friend Sub New(ByVal rb As Global.System.Data.DataRowBuilder)
            MyBase.New(rb)
            Me.tabledtHeader = CType(Me.Table,dtHeaderDataTable)
        End Sub

        Public Property docname() As String
            Get
                Try 
                    Return CType(Me(Me.tabledtHeader.docnameColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'docname' in table 'dtHeader' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tabledtHeader.docnameColumn) = value
            End Set
        End Property

        Public Property serverdate() As String
            Get
                Try 
                    Return CType(Me(Me.tabledtHeader.serverdateColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'serverdate' in table 'dtHeader' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tabledtHeader.serverdateColumn) = value
            End Set
        End Property

        Public Property docno() As String
            Get
                Try 
                    Return CType(Me(Me.tabledtHeader.docnoColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'docno' in table 'dtHeader' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tabledtHeader.docnoColumn) = value
            End Set
        End Property

        Public Property logopath() As String
            Get
                Try 
                    Return CType(Me(Me.tabledtHeader.logopathColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'logopath' in table 'dtHeader' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tabledtHeader.logopathColumn) = value
            End Set
        End Property
    End Class

    Public Class dtHeaderRowChangeEvent
        Inherits Global.System.EventArgs
        
        Private eventRow As dtHeaderRow
        
        Private eventAction As Global.System.Data.DataRowAction
        
        Public Sub New(ByVal row As dtHeaderRow, ByVal action As Global.System.Data.DataRowAction)
            MyBase.New
            Me.eventRow = row
            Me.eventAction = action
        End Sub
        
        Public ReadOnly Property Row() As dtHeaderRow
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

    Partial Public Class dtHeaderDORLAVEXDataTable

        Public Sub New()
            MyBase.New
            Me.TableName = "dtHeaderDORLAVEX"
            Me.BeginInit
            Me.InitClass
            Me.EndInit
        End Sub

        Friend Sub New(ByVal table As Global.System.Data.DataTable)
            MyBase.New
            Me.TableName = table.TableName
            If (table.CaseSensitive <> table.DataSet.CaseSensitive) Then
                Me.CaseSensitive = table.CaseSensitive
            End If
            If (table.Locale.ToString <> table.DataSet.Locale.ToString) Then
                Me.Locale = table.Locale
            End If
            If (table.Namespace <> table.DataSet.Namespace) Then
                Me.Namespace = table.Namespace
            End If
            Me.Prefix = table.Prefix
            Me.MinimumCapacity = table.MinimumCapacity
        End Sub

        Protected Sub New(ByVal info As Global.System.Runtime.Serialization.SerializationInfo, ByVal context As Global.System.Runtime.Serialization.StreamingContext)
            MyBase.New(info, context)
            Me.InitVars
        End Sub

        Public ReadOnly Property docnameColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columndocname
            End Get
        End Property

        Public ReadOnly Property docnoColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columndocno
            End Get
        End Property

        Public ReadOnly Property code1Column() As Global.System.Data.DataColumn
            Get
                Return Me.columncode1
            End Get
        End Property

        Public ReadOnly Property code2Column() As Global.System.Data.DataColumn
            Get
                Return Me.columncode2
            End Get
        End Property

        Public ReadOnly Property code3Column() As Global.System.Data.DataColumn
            Get
                Return Me.columncode3
            End Get
        End Property

        Public ReadOnly Property code4Column() As Global.System.Data.DataColumn
            Get
                Return Me.columncode4
            End Get
        End Property

        Public ReadOnly Property code5Column() As Global.System.Data.DataColumn
            Get
                Return Me.columncode5
            End Get
        End Property

        Public ReadOnly Property code6Column() As Global.System.Data.DataColumn
            Get
                Return Me.columncode6
            End Get
        End Property

        Public ReadOnly Property code7Column() As Global.System.Data.DataColumn
            Get
                Return Me.columncode7
            End Get
        End Property

        Public ReadOnly Property code8Column() As Global.System.Data.DataColumn
            Get
                Return Me.columncode8
            End Get
        End Property

        Public ReadOnly Property code9Column() As Global.System.Data.DataColumn
            Get
                Return Me.columncode9
            End Get
        End Property

        Public ReadOnly Property code10Column() As Global.System.Data.DataColumn
            Get
                Return Me.columncode10
            End Get
        End Property

        Public ReadOnly Property code11Column() As Global.System.Data.DataColumn
            Get
                Return Me.columncode11
            End Get
        End Property

        Public ReadOnly Property code12Column() As Global.System.Data.DataColumn
            Get
                Return Me.columncode12
            End Get
        End Property

        Public ReadOnly Property code13Column() As Global.System.Data.DataColumn
            Get
                Return Me.columncode13
            End Get
        End Property

        Public ReadOnly Property code14Column() As Global.System.Data.DataColumn
            Get
                Return Me.columncode14
            End Get
        End Property

        Public ReadOnly Property logopathColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnlogopath
            End Get
        End Property

        <Global.System.ComponentModel.Browsable(false)>  _
        Public ReadOnly Property Count() As Integer
            Get
                Return Me.Rows.Count
            End Get
        End Property

        Public Default ReadOnly Property Item(ByVal index As Integer) As dtHeaderDORLAVEXRow
            Get
                Return CType(Me.Rows(index),dtHeaderDORLAVEXRow)
            End Get
        End Property

        Public Event dtHeaderDORLAVEXRowChanging As dtHeaderDORLAVEXRowChangeEventHandler
    End Class

    Partial Public Class dtHeaderDORLAVEXRow

        Friend Sub New(ByVal rb As Global.System.Data.DataRowBuilder)
            MyBase.New(rb)
            Me.tabledtHeaderDORLAVEX = CType(Me.Table,dtHeaderDORLAVEXDataTable)
        End Sub

        Public Property docname() As String
            Get
                Try 
                    Return CType(Me(Me.tabledtHeaderDORLAVEX.docnameColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'docname' in table 'dtHeaderDORLAVEX' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tabledtHeaderDORLAVEX.docnameColumn) = value
            End Set
        End Property

        Public Property docno() As String
            Get
                Try 
                    Return CType(Me(Me.tabledtHeaderDORLAVEX.docnoColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'docno' in table 'dtHeaderDORLAVEX' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tabledtHeaderDORLAVEX.docnoColumn) = value
            End Set
        End Property

        Public Property code1() As String
            Get
                Try 
                    Return CType(Me(Me.tabledtHeaderDORLAVEX.code1Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'code1' in table 'dtHeaderDORLAVEX' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tabledtHeaderDORLAVEX.code1Column) = value
            End Set
        End Property

        Public Property code2() As String
            Get
                Try 
                    Return CType(Me(Me.tabledtHeaderDORLAVEX.code2Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'code2' in table 'dtHeaderDORLAVEX' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tabledtHeaderDORLAVEX.code2Column) = value
            End Set
        End Property
    End Class

    Public Class dtHeaderDORLAVEXRowChangeEvent
        Inherits Global.System.EventArgs
        
        Private eventRow As dtHeaderDORLAVEXRow
        
        Private eventAction As Global.System.Data.DataRowAction
        
        Public Sub New(ByVal row As dtHeaderDORLAVEXRow, ByVal action As Global.System.Data.DataRowAction)
            MyBase.New
            Me.eventRow = row
            Me.eventAction = action
        End Sub
        
        Public ReadOnly Property Row() As dtHeaderDORLAVEXRow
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

    Partial Public Class dtJRegisterDataTable
    End Class

    Partial Public Class dtJRegisterRow

        Public Property payfee() As String
            Get
                Try 
                    Return CType(Me(Me.tabledtJRegister.payfeeColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'payfee' in table 'dtJRegister' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tabledtJRegister.payfeeColumn) = value
            End Set
        End Property

        Public Property paydate() As String
            Get
                Try 
                    Return CType(Me(Me.tabledtJRegister.paydateColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'paydate' in table 'dtJRegister' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tabledtJRegister.paydateColumn) = value
            End Set
        End Property

        Public Property vdname() As String
            Get
                Try 
                    Return CType(Me(Me.tabledtJRegister.vdnameColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'vdname' in table 'dtJRegister' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tabledtJRegister.vdnameColumn) = value
            End Set
        End Property

        Public Property subject() As String
            Get
                Try 
                    Return CType(Me(Me.tabledtJRegister.subjectColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'subject' in table 'dtJRegister' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tabledtJRegister.subjectColumn) = value
            End Set
        End Property

        Public Property docto() As String
            Get
                Try 
                    Return CType(Me(Me.tabledtJRegister.doctoColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'docto' in table 'dtJRegister' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tabledtJRegister.doctoColumn) = value
            End Set
        End Property

        Public Property body() As String
            Get
                Try 
                    Return CType(Me(Me.tabledtJRegister.bodyColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'body' in table 'dtJRegister' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tabledtJRegister.bodyColumn) = value
            End Set
        End Property

        Public Property footer() As String
            Get
                Try 
                    Return CType(Me(Me.tabledtJRegister.footerColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'footer' in table 'dtJRegister' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tabledtJRegister.footerColumn) = value
            End Set
        End Property

        Public Property regid() As String
            Get
                Try 
                    Return CType(Me(Me.tabledtJRegister.regidColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'regid' in table 'dtJRegister' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tabledtJRegister.regidColumn) = value
            End Set
        End Property

        Public Property serverdate() As String
            Get
                Try 
                    Return CType(Me(Me.tabledtJRegister.serverdateColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'serverdate' in table 'dtJRegister' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tabledtJRegister.serverdateColumn) = value
            End Set
        End Property

        Public Property docname() As String
            Get
                Try 
                    Return CType(Me(Me.tabledtJRegister.docnameColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'docname' in table 'dtJRegister' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tabledtJRegister.docnameColumn) = value
            End Set
        End Property

        Public Property patron() As String
            Get
                Try 
                    Return CType(Me(Me.tabledtJRegister.patronColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'patron' in table 'dtJRegister' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tabledtJRegister.patronColumn) = value
            End Set
        End Property

        Public Property position() As String
            Get
                Try 
                    Return CType(Me(Me.tabledtJRegister.positionColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'position' in table 'dtJRegister' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tabledtJRegister.positionColumn) = value
            End Set
        End Property

        Public Property no() As String
            Get
                Try 
                    Return CType(Me(Me.tabledtJRegister.noColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'no' in table 'dtJRegister' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tabledtJRegister.noColumn) = value
            End Set
        End Property
    End Class

    Public Class dtJRegisterRowChangeEvent
        Inherits Global.System.EventArgs
        
        Private eventRow As dtJRegisterRow
        
        Private eventAction As Global.System.Data.DataRowAction
        
        Public Sub New(ByVal row As dtJRegisterRow, ByVal action As Global.System.Data.DataRowAction)
            MyBase.New
            Me.eventRow = row
            Me.eventAction = action
        End Sub
        
        Public ReadOnly Property Row() As dtJRegisterRow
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

    Partial Public Class dtLocationDataTable

        Public Event dtLocationRowDeleted As dtLocationRowChangeEventHandler

        Public Overloads Sub AdddtLocationRow(ByVal row As dtLocationRow)
            Me.Rows.Add(row)
        End Sub

        Public Overloads Function AdddtLocationRow(ByVal LOCATIONINITIAL As String, ByVal LOCATIONNAMETHAI As String, ByVal LOCATIONNAMEENG As String, ByVal ADDRESS As String, ByVal locationfax As String, ByVal locationtel As String) As dtLocationRow
            Dim rowdtLocationRow As dtLocationRow = CType(Me.NewRow,dtLocationRow)
            Dim columnValuesArray() As Object = New Object() {LOCATIONINITIAL, LOCATIONNAMETHAI, LOCATIONNAMEENG, ADDRESS, locationfax, locationtel}
            rowdtLocationRow.ItemArray = columnValuesArray
            Me.Rows.Add(rowdtLocationRow)
            Return rowdtLocationRow
        End Function

        Public Overrides Function Clone() As Global.System.Data.DataTable
            Dim cln As dtLocationDataTable = CType(MyBase.Clone,dtLocationDataTable)
            cln.InitVars
            Return cln
        End Function

        Protected Overrides Function CreateInstance() As Global.System.Data.DataTable
            Return New dtLocationDataTable()
        End Function

        Friend Sub InitVars()
            Me.columnLOCATIONINITIAL = MyBase.Columns("LOCATIONINITIAL")
            Me.columnLOCATIONNAMETHAI = MyBase.Columns("LOCATIONNAMETHAI")
            Me.columnLOCATIONNAMEENG = MyBase.Columns("LOCATIONNAMEENG")
            Me.columnADDRESS = MyBase.Columns("ADDRESS")
            Me.columnlocationfax = MyBase.Columns("locationfax")
            Me.columnlocationtel = MyBase.Columns("locationtel")
        End Sub

        Private Sub InitClass()
            Me.columnLOCATIONINITIAL = New Global.System.Data.DataColumn("LOCATIONINITIAL", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnLOCATIONINITIAL)
            Me.columnLOCATIONNAMETHAI = New Global.System.Data.DataColumn("LOCATIONNAMETHAI", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnLOCATIONNAMETHAI)
            Me.columnLOCATIONNAMEENG = New Global.System.Data.DataColumn("LOCATIONNAMEENG", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnLOCATIONNAMEENG)
            Me.columnADDRESS = New Global.System.Data.DataColumn("ADDRESS", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnADDRESS)
            Me.columnlocationfax = New Global.System.Data.DataColumn("locationfax", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnlocationfax)
            Me.columnlocationtel = New Global.System.Data.DataColumn("locationtel", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnlocationtel)
        End Sub

        Public Function NewdtLocationRow() As dtLocationRow
            Return CType(Me.NewRow,dtLocationRow)
        End Function

        Protected Overrides Function NewRowFromBuilder(ByVal builder As Global.System.Data.DataRowBuilder) As Global.System.Data.DataRow
            Return New dtLocationRow(builder)
        End Function

        Protected Overrides Function GetRowType() As Global.System.Type
            Return GetType(dtLocationRow)
        End Function

        Protected Overrides Sub OnRowChanged(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowChanged(e)
            If (Not (Me.dtLocationRowChangedEvent) Is Nothing) Then
                RaiseEvent dtLocationRowChanged(Me, New dtLocationRowChangeEvent(CType(e.Row,dtLocationRow), e.Action))
            End If
        End Sub

        Protected Overrides Sub OnRowChanging(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowChanging(e)
            If (Not (Me.dtLocationRowChangingEvent) Is Nothing) Then
                RaiseEvent dtLocationRowChanging(Me, New dtLocationRowChangeEvent(CType(e.Row,dtLocationRow), e.Action))
            End If
        End Sub

        Protected Overrides Sub OnRowDeleted(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowDeleted(e)
            If (Not (Me.dtLocationRowDeletedEvent) Is Nothing) Then
                RaiseEvent dtLocationRowDeleted(Me, New dtLocationRowChangeEvent(CType(e.Row,dtLocationRow), e.Action))
            End If
        End Sub

        Protected Overrides Sub OnRowDeleting(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowDeleting(e)
            If (Not (Me.dtLocationRowDeletingEvent) Is Nothing) Then
                RaiseEvent dtLocationRowDeleting(Me, New dtLocationRowChangeEvent(CType(e.Row,dtLocationRow), e.Action))
            End If
        End Sub

        Public Sub RemovedtLocationRow(ByVal row As dtLocationRow)
            Me.Rows.Remove(row)
        End Sub
    End Class

    Partial Public Class dtLocationRow

        Friend Sub New(ByVal rb As Global.System.Data.DataRowBuilder)
            MyBase.New(rb)
            Me.tabledtLocation = CType(Me.Table,dtLocationDataTable)
        End Sub

        Public Property LOCATIONINITIAL() As String
            Get
                Try 
                    Return CType(Me(Me.tabledtLocation.LOCATIONINITIALColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'LOCATIONINITIAL' in table 'dtLocation' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tabledtLocation.LOCATIONINITIALColumn) = value
            End Set
        End Property

        Public Property LOCATIONNAMETHAI() As String
            Get
                Try 
                    Return CType(Me(Me.tabledtLocation.LOCATIONNAMETHAIColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'LOCATIONNAMETHAI' in table 'dtLocation' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tabledtLocation.LOCATIONNAMETHAIColumn) = value
            End Set
        End Property

        Public Property LOCATIONNAMEENG() As String
            Get
                Try 
                    Return CType(Me(Me.tabledtLocation.LOCATIONNAMEENGColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'LOCATIONNAMEENG' in table 'dtLocation' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tabledtLocation.LOCATIONNAMEENGColumn) = value
            End Set
        End Property

        Public Property ADDRESS() As String
            Get
                Try 
                    Return CType(Me(Me.tabledtLocation.ADDRESSColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'ADDRESS' in table 'dtLocation' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tabledtLocation.ADDRESSColumn) = value
            End Set
        End Property

        Public Property locationfax() As String
            Get
                Try 
                    Return CType(Me(Me.tabledtLocation.locationfaxColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'locationfax' in table 'dtLocation' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tabledtLocation.locationfaxColumn) = value
            End Set
        End Property
    End Class

    Public Class dtLocationRowChangeEvent
        Inherits Global.System.EventArgs
        
        Private eventRow As dtLocationRow
        
        Private eventAction As Global.System.Data.DataRowAction
        
        Public Sub New(ByVal row As dtLocationRow, ByVal action As Global.System.Data.DataRowAction)
            MyBase.New
            Me.eventRow = row
            Me.eventAction = action
        End Sub
        
        Public ReadOnly Property Row() As dtLocationRow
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

    Partial Public Class dtOrderDataTable

        Public Sub New()
            MyBase.New
            Me.TableName = "dtOrder"
            Me.BeginInit
            Me.InitClass
            Me.EndInit
        End Sub

        Friend Sub New(ByVal table As Global.System.Data.DataTable)
            MyBase.New
            Me.TableName = table.TableName
            If (table.CaseSensitive <> table.DataSet.CaseSensitive) Then
                Me.CaseSensitive = table.CaseSensitive
            End If
            If (table.Locale.ToString <> table.DataSet.Locale.ToString) Then
                Me.Locale = table.Locale
            End If
            If (table.Namespace <> table.DataSet.Namespace) Then
                Me.Namespace = table.Namespace
            End If
            Me.Prefix = table.Prefix
            Me.MinimumCapacity = table.MinimumCapacity
        End Sub

        Protected Sub New(ByVal info As Global.System.Runtime.Serialization.SerializationInfo, ByVal context As Global.System.Runtime.Serialization.StreamingContext)
            MyBase.New(info, context)
            Me.InitVars
        End Sub

        Public ReadOnly Property ordernumberColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnordernumber
            End Get
        End Property

        Public ReadOnly Property SUBJECTColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnSUBJECT
            End Get
        End Property

        Public ReadOnly Property DOCNAMEColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnDOCNAME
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

        Public ReadOnly Property itemTitleColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnitemTitle
            End Get
        End Property

        Public ReadOnly Property qtyColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnqty
            End Get
        End Property

        Public ReadOnly Property priceColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnprice
            End Get
        End Property

        Public ReadOnly Property totalmoneyColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columntotalmoney
            End Get
        End Property

        Public ReadOnly Property noColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnno
            End Get
        End Property

        Public ReadOnly Property serverdateColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnserverdate
            End Get
        End Property

        Public ReadOnly Property orderidColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnorderid
            End Get
        End Property

        Public ReadOnly Property VDPROVINCEColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnVDPROVINCE
            End Get
        End Property

        Public ReadOnly Property vdaddrthColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnvdaddrth
            End Get
        End Property

        Public ReadOnly Property VDPOSTCODEColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnVDPOSTCODE
            End Get
        End Property

        Public ReadOnly Property VDFAXColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnVDFAX
            End Get
        End Property

        Public ReadOnly Property vdtelColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnvdtel
            End Get
        End Property

        Public ReadOnly Property VDNAMEColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnVDNAME
            End Get
        End Property

        Public ReadOnly Property VDCONTECTPERSONColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnVDCONTECTPERSON
            End Get
        End Property

        Public ReadOnly Property isbnColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnisbn
            End Get
        End Property

        Public ReadOnly Property sumqtyColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnsumqty
            End Get
        End Property

        Public ReadOnly Property vdmailColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnvdmail
            End Get
        End Property

        Public ReadOnly Property netpriceColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnnetprice
            End Get
        End Property

        Public ReadOnly Property totalColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columntotal
            End Get
        End Property

        Public ReadOnly Property discountColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columndiscount
            End Get
        End Property

        Public ReadOnly Property vdidColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnvdid
            End Get
        End Property

        <Global.System.ComponentModel.Browsable(false)>  _
        Public ReadOnly Property Count() As Integer
            Get
                Return Me.Rows.Count
            End Get
        End Property

        Public Default ReadOnly Property Item(ByVal index As Integer) As dtOrderRow
            Get
                Return CType(Me.Rows(index),dtOrderRow)
            End Get
        End Property

        Public Event dtOrderRowChanging As dtOrderRowChangeEventHandler

        Public Event dtOrderRowChanged As dtOrderRowChangeEventHandler

        Public Event dtOrderRowDeleting As dtOrderRowChangeEventHandler
    End Class

    Partial Public Class dtOrderRow
    End Class

    Public Class dtOrderRowChangeEvent
        Inherits Global.System.EventArgs
        
        Private eventRow As dtOrderRow
        
        Private eventAction As Global.System.Data.DataRowAction
        
        Public Sub New(ByVal row As dtOrderRow, ByVal action As Global.System.Data.DataRowAction)
            MyBase.New
            Me.eventRow = row
            Me.eventAction = action
        End Sub
        
        Public ReadOnly Property Row() As dtOrderRow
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

    Partial Public Class dtQuoDataTable
    End Class

    Partial Public Class dtQuoRow
        Inherits Global.System.Data.DataRow

        Private tabledtQuo As dtQuoDataTable

        Friend Sub New(ByVal rb As Global.System.Data.DataRowBuilder)
            MyBase.New(rb)
            Me.tabledtQuo = CType(Me.Table,dtQuoDataTable)
        End Sub

        Public Property qtid() As String
            Get
                Try 
                    Return CType(Me(Me.tabledtQuo.qtidColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'qtid' in table 'dtQuo' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tabledtQuo.qtidColumn) = value
            End Set
        End Property

        Public Property qunumber() As String
            Get
                Try 
                    Return CType(Me(Me.tabledtQuo.qunumberColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'qunumber' in table 'dtQuo' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tabledtQuo.qunumberColumn) = value
            End Set
        End Property

        Public Property VDNAME() As String
            Get
                Try 
                    Return CType(Me(Me.tabledtQuo.VDNAMEColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'VDNAME' in table 'dtQuo' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tabledtQuo.VDNAMEColumn) = value
            End Set
        End Property

        Public Property QTENDDATE() As String
            Get
                Try 
                    Return CType(Me(Me.tabledtQuo.QTENDDATEColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'QTENDDATE' in table 'dtQuo' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tabledtQuo.QTENDDATEColumn) = value
            End Set
        End Property

        Public Property QTSUBJECT() As String
            Get
                Try 
                    Return CType(Me(Me.tabledtQuo.QTSUBJECTColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'QTSUBJECT' in table 'dtQuo' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tabledtQuo.QTSUBJECTColumn) = value
            End Set
        End Property

        Public Property QTBODY() As String
            Get
                Try 
                    Return CType(Me(Me.tabledtQuo.QTBODYColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'QTBODY' in table 'dtQuo' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tabledtQuo.QTBODYColumn) = value
            End Set
        End Property

        Public Property QTFOOTER() As String
            Get
                Try 
                    Return CType(Me(Me.tabledtQuo.QTFOOTERColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'QTFOOTER' in table 'dtQuo' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tabledtQuo.QTFOOTERColumn) = value
            End Set
        End Property

        Public Property QTPATRON() As String
            Get
                Try 
                    Return CType(Me(Me.tabledtQuo.QTPATRONColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'QTPATRON' in table 'dtQuo' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tabledtQuo.QTPATRONColumn) = value
            End Set
        End Property

        Public Property QTPOSITION() As String
            Get
                Try 
                    Return CType(Me(Me.tabledtQuo.QTPOSITIONColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'QTPOSITION' in table 'dtQuo' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tabledtQuo.QTPOSITIONColumn) = value
            End Set
        End Property

        Public Property QTTEL() As String
            Get
                Try 
                    Return CType(Me(Me.tabledtQuo.QTTELColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'QTTEL' in table 'dtQuo' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tabledtQuo.QTTELColumn) = value
            End Set
        End Property

        Public Property QTFAX() As String
            Get
                Try 
                    Return CType(Me(Me.tabledtQuo.QTFAXColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'QTFAX' in table 'dtQuo' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tabledtQuo.QTFAXColumn) = value
            End Set
        End Property

        Public Property VDPROVINCE() As String
            Get
                Try 
                    Return CType(Me(Me.tabledtQuo.VDPROVINCEColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'VDPROVINCE' in table 'dtQuo' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tabledtQuo.VDPROVINCEColumn) = value
            End Set
        End Property

        Public Property vdaddrth() As String
            Get
                Try 
                    Return CType(Me(Me.tabledtQuo.vdaddrthColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'vdaddrth' in table 'dtQuo' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tabledtQuo.vdaddrthColumn) = value
            End Set
        End Property

        Public Property VDPOSTCODE() As String
            Get
                Try 
                    Return CType(Me(Me.tabledtQuo.VDPOSTCODEColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'VDPOSTCODE' in table 'dtQuo' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tabledtQuo.VDPOSTCODEColumn) = value
            End Set
        End Property

        Public Property VDFAX() As String
            Get
                Try 
                    Return CType(Me(Me.tabledtQuo.VDFAXColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'VDFAX' in table 'dtQuo' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tabledtQuo.VDFAXColumn) = value
            End Set
        End Property

        Public Property vdtel() As String
            Get
                Try 
                    Return CType(Me(Me.tabledtQuo.vdtelColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'vdtel' in table 'dtQuo' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tabledtQuo.vdtelColumn) = value
            End Set
        End Property

        Public Property VDCONTECTPERSON() As String
            Get
                Try 
                    Return CType(Me(Me.tabledtQuo.VDCONTECTPERSONColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'VDCONTECTPERSON' in table 'dtQuo' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tabledtQuo.VDCONTECTPERSONColumn) = value
            End Set
        End Property

        Public Property itemTitle() As String
            Get
                Try 
                    Return CType(Me(Me.tabledtQuo.itemTitleColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'itemTitle' in table 'dtQuo' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tabledtQuo.itemTitleColumn) = value
            End Set
        End Property

        Public Property isbn() As String
            Get
                Try 
                    Return CType(Me(Me.tabledtQuo.isbnColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'isbn' in table 'dtQuo' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tabledtQuo.isbnColumn) = value
            End Set
        End Property

        Public Property serverdate() As String
            Get
                Try 
                    Return CType(Me(Me.tabledtQuo.serverdateColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'serverdate' in table 'dtQuo' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tabledtQuo.serverdateColumn) = value
            End Set
        End Property

        Public Property no() As String
            Get
                Try 
                    Return CType(Me(Me.tabledtQuo.noColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'no' in table 'dtQuo' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tabledtQuo.noColumn) = value
            End Set
        End Property

        Public Property docname() As String
            Get
                Try 
                    Return CType(Me(Me.tabledtQuo.docnameColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'docname' in table 'dtQuo' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tabledtQuo.docnameColumn) = value
            End Set
        End Property

        Public Property qty() As String
            Get
                Try 
                    Return CType(Me(Me.tabledtQuo.qtyColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'qty' in table 'dtQuo' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tabledtQuo.qtyColumn) = value
            End Set
        End Property

        Public Property vdmail() As String
            Get
                Try 
                    Return CType(Me(Me.tabledtQuo.vdmailColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'vdmail' in table 'dtQuo' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tabledtQuo.vdmailColumn) = value
            End Set
        End Property

        Public Property vdid() As String
            Get
                Try 
                    Return CType(Me(Me.tabledtQuo.vdidColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'vdid' in table 'dtQuo' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tabledtQuo.vdidColumn) = value
            End Set
        End Property
    End Class

    Public Class dtQuoRowChangeEvent
        Inherits Global.System.EventArgs
        
        Private eventRow As dtQuoRow
        
        Private eventAction As Global.System.Data.DataRowAction
        
        Public Sub New(ByVal row As dtQuoRow, ByVal action As Global.System.Data.DataRowAction)
            MyBase.New
            Me.eventRow = row
            Me.eventAction = action
        End Sub
        
        Public ReadOnly Property Row() As dtQuoRow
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

    Partial Public Class dtQuoCompareDataTable
    End Class

    Partial Public Class dtQuoCompareRow
        Inherits Global.System.Data.DataRow

        Private tabledtQuoCompare As dtQuoCompareDataTable

        Friend Sub New(ByVal rb As Global.System.Data.DataRowBuilder)
            MyBase.New(rb)
            Me.tabledtQuoCompare = CType(Me.Table,dtQuoCompareDataTable)
        End Sub

        Public Property no() As String
            Get
                Try 
                    Return CType(Me(Me.tabledtQuoCompare.noColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'no' in table 'dtQuoCompare' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tabledtQuoCompare.noColumn) = value
            End Set
        End Property

        Public Property qtid() As String
            Get
                Try 
                    Return CType(Me(Me.tabledtQuoCompare.qtidColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'qtid' in table 'dtQuoCompare' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tabledtQuoCompare.qtidColumn) = value
            End Set
        End Property

        Public Property quono() As String
            Get
                Try 
                    Return CType(Me(Me.tabledtQuoCompare.quonoColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'quono' in table 'dtQuoCompare' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tabledtQuoCompare.quonoColumn) = value
            End Set
        End Property

        Public Property vdid() As String
            Get
                Try 
                    Return CType(Me(Me.tabledtQuoCompare.vdidColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'vdid' in table 'dtQuoCompare' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tabledtQuoCompare.vdidColumn) = value
            End Set
        End Property

        Public Property vdname() As String
            Get
                Try 
                    Return CType(Me(Me.tabledtQuoCompare.vdnameColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'vdname' in table 'dtQuoCompare' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tabledtQuoCompare.vdnameColumn) = value
            End Set
        End Property

        Public Property itemtitle() As String
            Get
                Try 
                    Return CType(Me(Me.tabledtQuoCompare.itemtitleColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'itemtitle' in table 'dtQuoCompare' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tabledtQuoCompare.itemtitleColumn) = value
            End Set
        End Property

        Public Property price() As String
            Get
                Try 
                    Return CType(Me(Me.tabledtQuoCompare.priceColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'price' in table 'dtQuoCompare' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tabledtQuoCompare.priceColumn) = value
            End Set
        End Property

        Public Property discount() As String
            Get
                Try 
                    Return CType(Me(Me.tabledtQuoCompare.discountColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'discount' in table 'dtQuoCompare' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tabledtQuoCompare.discountColumn) = value
            End Set
        End Property

        Public Property offer() As String
            Get
                Try 
                    Return CType(Me(Me.tabledtQuoCompare.offerColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'offer' in table 'dtQuoCompare' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tabledtQuoCompare.offerColumn) = value
            End Set
        End Property

        Public Property qtyitem() As String
            Get
                Try 
                    Return CType(Me(Me.tabledtQuoCompare.qtyitemColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'qtyitem' in table 'dtQuoCompare' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tabledtQuoCompare.qtyitemColumn) = value
            End Set
        End Property

        Public Property quantity() As String
            Get
                Try 
                    Return CType(Me(Me.tabledtQuoCompare.quantityColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'quantity' in table 'dtQuoCompare' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tabledtQuoCompare.quantityColumn) = value
            End Set
        End Property

        Public Property selectflag() As String
            Get
                Try 
                    Return CType(Me(Me.tabledtQuoCompare.selectflagColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'selectflag' in table 'dtQuoCompare' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tabledtQuoCompare.selectflagColumn) = value
            End Set
        End Property

        Public Property sumselect() As String
            Get
                Try 
                    Return CType(Me(Me.tabledtQuoCompare.sumselectColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'sumselect' in table 'dtQuoCompare' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tabledtQuoCompare.sumselectColumn) = value
            End Set
        End Property

        Public Property quodate() As String
            Get
                Try 
                    Return CType(Me(Me.tabledtQuoCompare.quodateColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'quodate' in table 'dtQuoCompare' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tabledtQuoCompare.quodateColumn) = value
            End Set
        End Property

        Public Property transfertime() As String
            Get
                Try 
                    Return CType(Me(Me.tabledtQuoCompare.transfertimeColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'transfertime' in table 'dtQuoCompare' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tabledtQuoCompare.transfertimeColumn) = value
            End Set
        End Property

        Public Property serverdate() As String
            Get
                Try 
                    Return CType(Me(Me.tabledtQuoCompare.serverdateColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'serverdate' in table 'dtQuoCompare' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tabledtQuoCompare.serverdateColumn) = value
            End Set
        End Property

        Public Property docname() As String
            Get
                Try 
                    Return CType(Me(Me.tabledtQuoCompare.docnameColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'docname' in table 'dtQuoCompare' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tabledtQuoCompare.docnameColumn) = value
            End Set
        End Property
    End Class

    Public Class dtQuoCompareRowChangeEvent
        Inherits Global.System.EventArgs
        
        Private eventRow As dtQuoCompareRow
        
        Private eventAction As Global.System.Data.DataRowAction
        
        Public Sub New(ByVal row As dtQuoCompareRow, ByVal action As Global.System.Data.DataRowAction)
            MyBase.New
            Me.eventRow = row
            Me.eventAction = action
        End Sub
        
        Public ReadOnly Property Row() As dtQuoCompareRow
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

    Partial Public Class dtStatisticDataTable
    End Class

    Partial Public Class dtStatisticRow

        Friend Sub New(ByVal rb As Global.System.Data.DataRowBuilder)
            MyBase.New(rb)
            Me.tabledtStatistic = CType(Me.Table,dtStatisticDataTable)
        End Sub

        Public Property docname() As String
            Get
                Try 
                    Return CType(Me(Me.tabledtStatistic.docnameColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'docname' in table 'dtStatistic' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tabledtStatistic.docnameColumn) = value
            End Set
        End Property

        Public Property no() As String
            Get
                Try 
                    Return CType(Me(Me.tabledtStatistic.noColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'no' in table 'dtStatistic' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tabledtStatistic.noColumn) = value
            End Set
        End Property

        Public Property vendorname() As String
            Get
                Try 
                    Return CType(Me(Me.tabledtStatistic.vendornameColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'vendorname' in table 'dtStatistic' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tabledtStatistic.vendornameColumn) = value
            End Set
        End Property

        Public Property unitname() As String
            Get
                Try 
                    Return CType(Me(Me.tabledtStatistic.unitnameColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'unitname' in table 'dtStatistic' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tabledtStatistic.unitnameColumn) = value
            End Set
        End Property

        Public Property locationname() As String
            Get
                Try 
                    Return CType(Me(Me.tabledtStatistic.locationnameColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'locationname' in table 'dtStatistic' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tabledtStatistic.locationnameColumn) = value
            End Set
        End Property

        Public Property reqqty() As String
            Get
                Try 
                    Return CType(Me(Me.tabledtStatistic.reqqtyColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'reqqty' in table 'dtStatistic' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tabledtStatistic.reqqtyColumn) = value
            End Set
        End Property

        Public Property recpqty() As String
            Get
                Try 
                    Return CType(Me(Me.tabledtStatistic.recpqtyColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'recpqty' in table 'dtStatistic' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tabledtStatistic.recpqtyColumn) = value
            End Set
        End Property

        Public Property noqty() As String
            Get
                Try 
                    Return CType(Me(Me.tabledtStatistic.noqtyColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'noqty' in table 'dtStatistic' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tabledtStatistic.noqtyColumn) = value
            End Set
        End Property

        Public Property price() As String
            Get
                Try 
                    Return CType(Me(Me.tabledtStatistic.priceColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'price' in table 'dtStatistic' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tabledtStatistic.priceColumn) = value
            End Set
        End Property

        Public Property serverdate() As String
            Get
                Try 
                    Return CType(Me(Me.tabledtStatistic.serverdateColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'serverdate' in table 'dtStatistic' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tabledtStatistic.serverdateColumn) = value
            End Set
        End Property

        Public Property acqtype() As String
            Get
                Try 
                    Return CType(Me(Me.tabledtStatistic.acqtypeColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'acqtype' in table 'dtStatistic' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tabledtStatistic.acqtypeColumn) = value
            End Set
        End Property

        Public Property sumqty() As String
            Get
                Try 
                    Return CType(Me(Me.tabledtStatistic.sumqtyColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'sumqty' in table 'dtStatistic' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tabledtStatistic.sumqtyColumn) = value
            End Set
        End Property

        Public Property sumrecpqty() As String
            Get
                Try 
                    Return CType(Me(Me.tabledtStatistic.sumrecpqtyColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'sumrecpqty' in table 'dtStatistic' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tabledtStatistic.sumrecpqtyColumn) = value
            End Set
        End Property

        Public Property sumnoqty() As String
            Get
                Try 
                    Return CType(Me(Me.tabledtStatistic.sumnoqtyColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'sumnoqty' in table 'dtStatistic' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tabledtStatistic.sumnoqtyColumn) = value
            End Set
        End Property

        Public Property sumprice() As String
            Get
                Try 
                    Return CType(Me(Me.tabledtStatistic.sumpriceColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'sumprice' in table 'dtStatistic' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tabledtStatistic.sumpriceColumn) = value
            End Set
        End Property
    End Class

    Public Class dtStatisticRowChangeEvent
        Inherits Global.System.EventArgs
        
        Private eventRow As dtStatisticRow
        
        Private eventAction As Global.System.Data.DataRowAction
        
        Public Sub New(ByVal row As dtStatisticRow, ByVal action As Global.System.Data.DataRowAction)
            MyBase.New
            Me.eventRow = row
            Me.eventAction = action
        End Sub
        
        Public ReadOnly Property Row() As dtStatisticRow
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

    Partial Public Class dtSummarytransferDataTable
    End Class

    Partial Public Class dtSummarytransferRow
    End Class

    Public Class dtSummarytransferRowChangeEvent
        Inherits Global.System.EventArgs
        
        Private eventRow As dtSummarytransferRow
        
        Private eventAction As Global.System.Data.DataRowAction
        
        Public Sub New(ByVal row As dtSummarytransferRow, ByVal action As Global.System.Data.DataRowAction)
            MyBase.New
            Me.eventRow = row
            Me.eventAction = action
        End Sub
        
        Public ReadOnly Property Row() As dtSummarytransferRow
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

    Partial Public Class dtTHKDataTable
    End Class

    Partial Public Class dtTHKRow

        Friend Sub New(ByVal rb As Global.System.Data.DataRowBuilder)
            MyBase.New(rb)
            Me.tabledtTHK = CType(Me.Table,dtTHKDataTable)
        End Sub

        Public Property thkid() As String
            Get
                Try 
                    Return CType(Me(Me.tabledtTHK.thkidColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'thkid' in table 'dtTHK' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tabledtTHK.thkidColumn) = value
            End Set
        End Property

        Public Property thkno() As String
            Get
                Try 
                    Return CType(Me(Me.tabledtTHK.thknoColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'thkno' in table 'dtTHK' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tabledtTHK.thknoColumn) = value
            End Set
        End Property

        Public Property thksubject() As String
            Get
                Try 
                    Return CType(Me(Me.tabledtTHK.thksubjectColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'thksubject' in table 'dtTHK' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tabledtTHK.thksubjectColumn) = value
            End Set
        End Property

        Public Property thkto() As String
            Get
                Try 
                    Return CType(Me(Me.tabledtTHK.thktoColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'thkto' in table 'dtTHK' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tabledtTHK.thktoColumn) = value
            End Set
        End Property

        Public Property thkbody() As String
            Get
                Try 
                    Return CType(Me(Me.tabledtTHK.thkbodyColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'thkbody' in table 'dtTHK' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tabledtTHK.thkbodyColumn) = value
            End Set
        End Property

        Public Property thkfooter() As String
            Get
                Try 
                    Return CType(Me(Me.tabledtTHK.thkfooterColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'thkfooter' in table 'dtTHK' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tabledtTHK.thkfooterColumn) = value
            End Set
        End Property

        Public Property thkpatron() As String
            Get
                Try 
                    Return CType(Me(Me.tabledtTHK.thkpatronColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'thkpatron' in table 'dtTHK' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tabledtTHK.thkpatronColumn) = value
            End Set
        End Property

        Public Property thkposition() As String
            Get
                Try 
                    Return CType(Me(Me.tabledtTHK.thkpositionColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'thkposition' in table 'dtTHK' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tabledtTHK.thkpositionColumn) = value
            End Set
        End Property

        Public Property title() As String
            Get
                Try 
                    Return CType(Me(Me.tabledtTHK.titleColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'title' in table 'dtTHK' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tabledtTHK.titleColumn) = value
            End Set
        End Property

        Public Property isbn() As String
            Get
                Try 
                    Return CType(Me(Me.tabledtTHK.isbnColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'isbn' in table 'dtTHK' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tabledtTHK.isbnColumn) = value
            End Set
        End Property

        Public Property year() As String
            Get
                Try 
                    Return CType(Me(Me.tabledtTHK.yearColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'year' in table 'dtTHK' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tabledtTHK.yearColumn) = value
            End Set
        End Property

        Public Property edition() As String
            Get
                Try 
                    Return CType(Me(Me.tabledtTHK.editionColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'edition' in table 'dtTHK' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tabledtTHK.editionColumn) = value
            End Set
        End Property

        Public Property qty() As String
            Get
                Try 
                    Return CType(Me(Me.tabledtTHK.qtyColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'qty' in table 'dtTHK' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tabledtTHK.qtyColumn) = value
            End Set
        End Property

        Public Property no() As String
            Get
                Try 
                    Return CType(Me(Me.tabledtTHK.noColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'no' in table 'dtTHK' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tabledtTHK.noColumn) = value
            End Set
        End Property

        Public Property serverdate() As String
            Get
                Try 
                    Return CType(Me(Me.tabledtTHK.serverdateColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'serverdate' in table 'dtTHK' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tabledtTHK.serverdateColumn) = value
            End Set
        End Property

        Public Property docname() As String
            Get
                Try 
                    Return CType(Me(Me.tabledtTHK.docnameColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'docname' in table 'dtTHK' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tabledtTHK.docnameColumn) = value
            End Set
        End Property
    End Class

    Public Class dtTHKRowChangeEvent
        Inherits Global.System.EventArgs
        
        Private eventRow As dtTHKRow
        
        Private eventAction As Global.System.Data.DataRowAction
        
        Public Sub New(ByVal row As dtTHKRow, ByVal action As Global.System.Data.DataRowAction)
            MyBase.New
            Me.eventRow = row
            Me.eventAction = action
        End Sub
        
        Public ReadOnly Property Row() As dtTHKRow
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

    Partial Public Class dtTransactionDataTable
    End Class

    Partial Public Class dtTransactionRow
        Inherits Global.System.Data.DataRow

        Private tabledtTransaction As dtTransactionDataTable

        Friend Sub New(ByVal rb As Global.System.Data.DataRowBuilder)
            MyBase.New(rb)
            Me.tabledtTransaction = CType(Me.Table,dtTransactionDataTable)
        End Sub

        Public Property acqtstdate() As String
            Get
                Try 
                    Return CType(Me(Me.tabledtTransaction.acqtstdateColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'acqtstdate' in table 'dtTransaction' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tabledtTransaction.acqtstdateColumn) = value
            End Set
        End Property

        Public Property realamount() As String
            Get
                Try 
                    Return CType(Me(Me.tabledtTransaction.realamountColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'realamount' in table 'dtTransaction' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tabledtTransaction.realamountColumn) = value
            End Set
        End Property

        Public Property realbalance() As String
            Get
                Try 
                    Return CType(Me(Me.tabledtTransaction.realbalanceColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'realbalance' in table 'dtTransaction' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tabledtTransaction.realbalanceColumn) = value
            End Set
        End Property

        Public Property tempamount() As String
            Get
                Try 
                    Return CType(Me(Me.tabledtTransaction.tempamountColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'tempamount' in table 'dtTransaction' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tabledtTransaction.tempamountColumn) = value
            End Set
        End Property

        Public Property tempbalance() As String
            Get
                Try 
                    Return CType(Me(Me.tabledtTransaction.tempbalanceColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'tempbalance' in table 'dtTransaction' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tabledtTransaction.tempbalanceColumn) = value
            End Set
        End Property

        Public Property note() As String
            Get
                Try 
                    Return CType(Me(Me.tabledtTransaction.noteColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'note' in table 'dtTransaction' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tabledtTransaction.noteColumn) = value
            End Set
        End Property

        Public Property serverdate() As String
            Get
                Try 
                    Return CType(Me(Me.tabledtTransaction.serverdateColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'serverdate' in table 'dtTransaction' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tabledtTransaction.serverdateColumn) = value
            End Set
        End Property

        Public Property unitname() As String
            Get
                Try 
                    Return CType(Me(Me.tabledtTransaction.unitnameColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'unitname' in table 'dtTransaction' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tabledtTransaction.unitnameColumn) = value
            End Set
        End Property

        Public Property datefrom() As String
            Get
                Try 
                    Return CType(Me(Me.tabledtTransaction.datefromColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'datefrom' in table 'dtTransaction' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tabledtTransaction.datefromColumn) = value
            End Set
        End Property

        Public Property dateto() As String
            Get
                Try 
                    Return CType(Me(Me.tabledtTransaction.datetoColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'dateto' in table 'dtTransaction' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tabledtTransaction.datetoColumn) = value
            End Set
        End Property
    End Class

    Public Class dtTransactionRowChangeEvent
        Inherits Global.System.EventArgs
        
        Private eventRow As dtTransactionRow
        
        Private eventAction As Global.System.Data.DataRowAction
        
        Public Sub New(ByVal row As dtTransactionRow, ByVal action As Global.System.Data.DataRowAction)
            MyBase.New
            Me.eventRow = row
            Me.eventAction = action
        End Sub
        
        Public ReadOnly Property Row() As dtTransactionRow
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
    End Class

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

        Private tabledtUseBudget As dtUseBudgetDataTable

        Friend Sub New(ByVal rb As Global.System.Data.DataRowBuilder)
            MyBase.New(rb)
            Me.tabledtUseBudget = CType(Me.Table,dtUseBudgetDataTable)
        End Sub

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
        
        Public ReadOnly Property Action() As Global.System.Data.DataRowAction
            Get
                Return Me.eventAction
            End Get
        End Property
    End Class

    Partial Public Class dtVendorDataTable
    End Class

    Partial Public Class dtVendorRow
        Inherits Global.System.Data.DataRow

        Private tabledtVendor As dtVendorDataTable

        Friend Sub New(ByVal rb As Global.System.Data.DataRowBuilder)
            MyBase.New(rb)
            Me.tabledtVendor = CType(Me.Table,dtVendorDataTable)
        End Sub

        Public Property vdid() As String
            Get
                Try 
                    Return CType(Me(Me.tabledtVendor.vdidColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'vdid' in table 'dtVendor' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tabledtVendor.vdidColumn) = value
            End Set
        End Property

        Public Property VDNAMETH() As String
            Get
                Try 
                    Return CType(Me(Me.tabledtVendor.VDNAMETHColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'VDNAMETH' in table 'dtVendor' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tabledtVendor.VDNAMETHColumn) = value
            End Set
        End Property

        Public Property VDNAMEENG() As String
            Get
                Try 
                    Return CType(Me(Me.tabledtVendor.VDNAMEENGColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'VDNAMEENG' in table 'dtVendor' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tabledtVendor.VDNAMEENGColumn) = value
            End Set
        End Property

        Public Property docname() As String
            Get
                Try 
                    Return CType(Me(Me.tabledtVendor.docnameColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'docname' in table 'dtVendor' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tabledtVendor.docnameColumn) = value
            End Set
        End Property

        Public Property VDCODE() As String
            Get
                Try 
                    Return CType(Me(Me.tabledtVendor.VDCODEColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'VDCODE' in table 'dtVendor' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tabledtVendor.VDCODEColumn) = value
            End Set
        End Property

        Public Property serverdate() As String
            Get
                Try 
                    Return CType(Me(Me.tabledtVendor.serverdateColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'serverdate' in table 'dtVendor' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tabledtVendor.serverdateColumn) = value
            End Set
        End Property

        Public Property no() As String
            Get
                Try 
                    Return CType(Me(Me.tabledtVendor.noColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'no' in table 'dtVendor' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tabledtVendor.noColumn) = value
            End Set
        End Property
    End Class

    Public Class dtVendorRowChangeEvent
        Inherits Global.System.EventArgs
        
        Private eventRow As dtVendorRow
        
        Private eventAction As Global.System.Data.DataRowAction
        
        Public Sub New(ByVal row As dtVendorRow, ByVal action As Global.System.Data.DataRowAction)
            MyBase.New
            Me.eventRow = row
            Me.eventAction = action
        End Sub
        
        Public ReadOnly Property Row() As dtVendorRow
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
End Class
