Partial Public Class DsDocument
    Inherits Global.System.Data.DataSet
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
    Protected Overrides Sub ReadXmlSerializable(ByVal reader As Global.System.Xml.XmlReader)
        If (Me.DetermineSchemaSerializationMode(reader) = Global.System.Data.SchemaSerializationMode.IncludeSchema) Then
            Me.Reset
            Dim ds As Global.System.Data.DataSet = New Global.System.Data.DataSet()
            ds.ReadXml(reader)
            If (Not (ds.Tables("dtApprove")) Is Nothing) Then
                MyBase.Tables.Add(New dtApproveDataTable(ds.Tables("dtApprove")))
            End If
            If (Not (ds.Tables("dtBorrowing")) Is Nothing) Then
                MyBase.Tables.Add(New dtBorrowingDataTable(ds.Tables("dtBorrowing")))
            End If
            If (Not (ds.Tables("dtBRC")) Is Nothing) Then
                MyBase.Tables.Add(New dtBRCDataTable(ds.Tables("dtBRC")))
            End If
            If (Not (ds.Tables("dtBudget")) Is Nothing) Then
                MyBase.Tables.Add(New dtBudgetDataTable(ds.Tables("dtBudget")))
            End If
            If (Not (ds.Tables("dtBudgetReport")) Is Nothing) Then
                MyBase.Tables.Add(New dtBudgetReportDataTable(ds.Tables("dtBudgetReport")))
            End If
            If (Not (ds.Tables("dtCancel")) Is Nothing) Then
                MyBase.Tables.Add(New dtCancelDataTable(ds.Tables("dtCancel")))
            End If
            If (Not (ds.Tables("dtClaim")) Is Nothing) Then
                MyBase.Tables.Add(New dtClaimDataTable(ds.Tables("dtClaim")))
            End If
            If (Not (ds.Tables("dtClearBRC")) Is Nothing) Then
                MyBase.Tables.Add(New dtClearBRCDataTable(ds.Tables("dtClearBRC")))
            End If
            If (Not (ds.Tables("dtCMP")) Is Nothing) Then
                MyBase.Tables.Add(New dtCMPDataTable(ds.Tables("dtCMP")))
            End If
            If (Not (ds.Tables("dtCRT")) Is Nothing) Then
                MyBase.Tables.Add(New dtCRTDataTable(ds.Tables("dtCRT")))
            End If
            If (Not (ds.Tables("dtEnvelope")) Is Nothing) Then
                MyBase.Tables.Add(New dtEnvelopeDataTable(ds.Tables("dtEnvelope")))
            End If
            If (Not (ds.Tables("dtExaim")) Is Nothing) Then
                MyBase.Tables.Add(New dtExaimDataTable(ds.Tables("dtExaim")))
            End If
            If (Not (ds.Tables("dtExamineStat")) Is Nothing) Then
                MyBase.Tables.Add(New dtExamineStatDataTable(ds.Tables("dtExamineStat")))
            End If
            If (Not (ds.Tables("dtExamineTeam")) Is Nothing) Then
                MyBase.Tables.Add(New dtExamineTeamDataTable(ds.Tables("dtExamineTeam")))
            End If
            If (Not (ds.Tables("dtForUser")) Is Nothing) Then
                MyBase.Tables.Add(New dtForUserDataTable(ds.Tables("dtForUser")))
            End If
            If (Not (ds.Tables("dtForUserBib")) Is Nothing) Then
                MyBase.Tables.Add(New dtForUserBibDataTable(ds.Tables("dtForUserBib")))
            End If
            If (Not (ds.Tables("dtHeader")) Is Nothing) Then
                MyBase.Tables.Add(New dtHeaderDataTable(ds.Tables("dtHeader")))
            End If
            If (Not (ds.Tables("dtHeaderDORLAVEX")) Is Nothing) Then
                MyBase.Tables.Add(New dtHeaderDORLAVEXDataTable(ds.Tables("dtHeaderDORLAVEX")))
            End If
            If (Not (ds.Tables("dtJRegister")) Is Nothing) Then
                MyBase.Tables.Add(New dtJRegisterDataTable(ds.Tables("dtJRegister")))
            End If
            If (Not (ds.Tables("dtLocation")) Is Nothing) Then
                MyBase.Tables.Add(New dtLocationDataTable(ds.Tables("dtLocation")))
            End If
            If (Not (ds.Tables("dtOrder")) Is Nothing) Then
                MyBase.Tables.Add(New dtOrderDataTable(ds.Tables("dtOrder")))
            End If
            If (Not (ds.Tables("dtQuo")) Is Nothing) Then
                MyBase.Tables.Add(New dtQuoDataTable(ds.Tables("dtQuo")))
            End If
            If (Not (ds.Tables("dtQuoCompare")) Is Nothing) Then
                MyBase.Tables.Add(New dtQuoCompareDataTable(ds.Tables("dtQuoCompare")))
            End If
            If (Not (ds.Tables("dtStatistic")) Is Nothing) Then
                MyBase.Tables.Add(New dtStatisticDataTable(ds.Tables("dtStatistic")))
            End If
            If (Not (ds.Tables("dtSummaryBorrowing")) Is Nothing) Then
                MyBase.Tables.Add(New dtSummaryBorrowingDataTable(ds.Tables("dtSummaryBorrowing")))
            End If
            If (Not (ds.Tables("dtSummarytransfer")) Is Nothing) Then
                MyBase.Tables.Add(New dtSummarytransferDataTable(ds.Tables("dtSummarytransfer")))
            End If
            If (Not (ds.Tables("dtTHK")) Is Nothing) Then
                MyBase.Tables.Add(New dtTHKDataTable(ds.Tables("dtTHK")))
            End If
            If (Not (ds.Tables("dtTransfer")) Is Nothing) Then
                MyBase.Tables.Add(New dtTransferDataTable(ds.Tables("dtTransfer")))
            End If
            If (Not (ds.Tables("dtUseBudget")) Is Nothing) Then
                MyBase.Tables.Add(New dtUseBudgetDataTable(ds.Tables("dtUseBudget")))
            End If
            If (Not (ds.Tables("dtEDBTrialDoc")) Is Nothing) Then
                MyBase.Tables.Add(New dtEDBTrialDocDataTable(ds.Tables("dtEDBTrialDoc")))
            End If
            If (Not (ds.Tables("dtEDBEstimate")) Is Nothing) Then
                MyBase.Tables.Add(New dtEDBEstimateDataTable(ds.Tables("dtEDBEstimate")))
            End If
            If (Not (ds.Tables("dtEDBPickChoose")) Is Nothing) Then
                MyBase.Tables.Add(New dtEDBPickChooseDataTable(ds.Tables("dtEDBPickChoose")))
            End If
            If (Not (ds.Tables("dtTransaction")) Is Nothing) Then
                MyBase.Tables.Add(New dtTransactionDataTable(ds.Tables("dtTransaction")))
            End If
            If (Not (ds.Tables("dtVendor")) Is Nothing) Then
                MyBase.Tables.Add(New dtVendorDataTable(ds.Tables("dtVendor")))
            End If
            Me.DataSetName = ds.DataSetName
            Me.Prefix = ds.Prefix
            Me.Namespace = ds.Namespace
            Me.Locale = ds.Locale
            Me.CaseSensitive = ds.CaseSensitive
            Me.EnforceConstraints = ds.EnforceConstraints
            Me.Merge(ds, false, Global.System.Data.MissingSchemaAction.Add)
            Me.InitVars
        Else
            Me.ReadXml(reader)
            Me.InitVars
        End If
    End Sub
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
    Protected Overrides Function GetSchemaSerializable() As Global.System.Xml.Schema.XmlSchema
        Dim stream As Global.System.IO.MemoryStream = New Global.System.IO.MemoryStream()
        Me.WriteXmlSchema(New Global.System.Xml.XmlTextWriter(stream, Nothing))
        stream.Position = 0
        Return Global.System.Xml.Schema.XmlSchema.Read(New Global.System.Xml.XmlTextReader(stream), Nothing)
    End Function
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
    Friend Overloads Sub InitVars()
        Me.InitVars(true)
    End Sub
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
    Friend Overloads Sub InitVars(ByVal initTable As Boolean)
        Me.tabledtApprove = CType(MyBase.Tables("dtApprove"),dtApproveDataTable)
        If (initTable = true) Then
            If (Not (Me.tabledtApprove) Is Nothing) Then
                Me.tabledtApprove.InitVars
            End If
        End If
        Me.tabledtBorrowing = CType(MyBase.Tables("dtBorrowing"),dtBorrowingDataTable)
        If (initTable = true) Then
            If (Not (Me.tabledtBorrowing) Is Nothing) Then
                Me.tabledtBorrowing.InitVars
            End If
        End If
        Me.tabledtBRC = CType(MyBase.Tables("dtBRC"),dtBRCDataTable)
        If (initTable = true) Then
            If (Not (Me.tabledtBRC) Is Nothing) Then
                Me.tabledtBRC.InitVars
            End If
        End If
        Me.tabledtBudget = CType(MyBase.Tables("dtBudget"),dtBudgetDataTable)
        If (initTable = true) Then
            If (Not (Me.tabledtBudget) Is Nothing) Then
                Me.tabledtBudget.InitVars
            End If
        End If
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
        Me.tabledtClaim = CType(MyBase.Tables("dtClaim"),dtClaimDataTable)
        If (initTable = true) Then
            If (Not (Me.tabledtClaim) Is Nothing) Then
                Me.tabledtClaim.InitVars
            End If
        End If
        Me.tabledtClearBRC = CType(MyBase.Tables("dtClearBRC"),dtClearBRCDataTable)
        If (initTable = true) Then
            If (Not (Me.tabledtClearBRC) Is Nothing) Then
                Me.tabledtClearBRC.InitVars
            End If
        End If
        Me.tabledtCMP = CType(MyBase.Tables("dtCMP"),dtCMPDataTable)
        If (initTable = true) Then
            If (Not (Me.tabledtCMP) Is Nothing) Then
                Me.tabledtCMP.InitVars
            End If
        End If
        Me.tabledtCRT = CType(MyBase.Tables("dtCRT"),dtCRTDataTable)
        If (initTable = true) Then
            If (Not (Me.tabledtCRT) Is Nothing) Then
                Me.tabledtCRT.InitVars
            End If
        End If
        Me.tabledtEnvelope = CType(MyBase.Tables("dtEnvelope"),dtEnvelopeDataTable)
        If (initTable = true) Then
            If (Not (Me.tabledtEnvelope) Is Nothing) Then
                Me.tabledtEnvelope.InitVars
            End If
        End If
        Me.tabledtExaim = CType(MyBase.Tables("dtExaim"),dtExaimDataTable)
        If (initTable = true) Then
            If (Not (Me.tabledtExaim) Is Nothing) Then
                Me.tabledtExaim.InitVars
            End If
        End If
        Me.tabledtExamineStat = CType(MyBase.Tables("dtExamineStat"),dtExamineStatDataTable)
        If (initTable = true) Then
            If (Not (Me.tabledtExamineStat) Is Nothing) Then
                Me.tabledtExamineStat.InitVars
            End If
        End If
        Me.tabledtExamineTeam = CType(MyBase.Tables("dtExamineTeam"),dtExamineTeamDataTable)
        If (initTable = true) Then
            If (Not (Me.tabledtExamineTeam) Is Nothing) Then
                Me.tabledtExamineTeam.InitVars
            End If
        End If
        Me.tabledtForUser = CType(MyBase.Tables("dtForUser"),dtForUserDataTable)
        If (initTable = true) Then
            If (Not (Me.tabledtForUser) Is Nothing) Then
                Me.tabledtForUser.InitVars
            End If
        End If
        Me.tabledtForUserBib = CType(MyBase.Tables("dtForUserBib"),dtForUserBibDataTable)
        If (initTable = true) Then
            If (Not (Me.tabledtForUserBib) Is Nothing) Then
                Me.tabledtForUserBib.InitVars
            End If
        End If
        Me.tabledtHeader = CType(MyBase.Tables("dtHeader"),dtHeaderDataTable)
        If (initTable = true) Then
            If (Not (Me.tabledtHeader) Is Nothing) Then
                Me.tabledtHeader.InitVars
            End If
        End If
        Me.tabledtHeaderDORLAVEX = CType(MyBase.Tables("dtHeaderDORLAVEX"),dtHeaderDORLAVEXDataTable)
        If (initTable = true) Then
            If (Not (Me.tabledtHeaderDORLAVEX) Is Nothing) Then
                Me.tabledtHeaderDORLAVEX.InitVars
            End If
        End If
        Me.tabledtJRegister = CType(MyBase.Tables("dtJRegister"),dtJRegisterDataTable)
        If (initTable = true) Then
            If (Not (Me.tabledtJRegister) Is Nothing) Then
                Me.tabledtJRegister.InitVars
            End If
        End If
        Me.tabledtLocation = CType(MyBase.Tables("dtLocation"),dtLocationDataTable)
        If (initTable = true) Then
            If (Not (Me.tabledtLocation) Is Nothing) Then
                Me.tabledtLocation.InitVars
            End If
        End If
        Me.tabledtOrder = CType(MyBase.Tables("dtOrder"),dtOrderDataTable)
        If (initTable = true) Then
            If (Not (Me.tabledtOrder) Is Nothing) Then
                Me.tabledtOrder.InitVars
            End If
        End If
        Me.tabledtQuo = CType(MyBase.Tables("dtQuo"),dtQuoDataTable)
        If (initTable = true) Then
            If (Not (Me.tabledtQuo) Is Nothing) Then
                Me.tabledtQuo.InitVars
            End If
        End If
        Me.tabledtQuoCompare = CType(MyBase.Tables("dtQuoCompare"),dtQuoCompareDataTable)
        If (initTable = true) Then
            If (Not (Me.tabledtQuoCompare) Is Nothing) Then
                Me.tabledtQuoCompare.InitVars
            End If
        End If
        Me.tabledtStatistic = CType(MyBase.Tables("dtStatistic"),dtStatisticDataTable)
        If (initTable = true) Then
            If (Not (Me.tabledtStatistic) Is Nothing) Then
                Me.tabledtStatistic.InitVars
            End If
        End If
        Me.tabledtSummaryBorrowing = CType(MyBase.Tables("dtSummaryBorrowing"),dtSummaryBorrowingDataTable)
        If (initTable = true) Then
            If (Not (Me.tabledtSummaryBorrowing) Is Nothing) Then
                Me.tabledtSummaryBorrowing.InitVars
            End If
        End If
        Me.tabledtSummarytransfer = CType(MyBase.Tables("dtSummarytransfer"),dtSummarytransferDataTable)
        If (initTable = true) Then
            If (Not (Me.tabledtSummarytransfer) Is Nothing) Then
                Me.tabledtSummarytransfer.InitVars
            End If
        End If
        Me.tabledtTHK = CType(MyBase.Tables("dtTHK"),dtTHKDataTable)
        If (initTable = true) Then
            If (Not (Me.tabledtTHK) Is Nothing) Then
                Me.tabledtTHK.InitVars
            End If
        End If
        Me.tabledtTransfer = CType(MyBase.Tables("dtTransfer"),dtTransferDataTable)
        If (initTable = true) Then
            If (Not (Me.tabledtTransfer) Is Nothing) Then
                Me.tabledtTransfer.InitVars
            End If
        End If
        Me.tabledtUseBudget = CType(MyBase.Tables("dtUseBudget"),dtUseBudgetDataTable)
        If (initTable = true) Then
            If (Not (Me.tabledtUseBudget) Is Nothing) Then
                Me.tabledtUseBudget.InitVars
            End If
        End If
        Me.tabledtEDBTrialDoc = CType(MyBase.Tables("dtEDBTrialDoc"),dtEDBTrialDocDataTable)
        If (initTable = true) Then
            If (Not (Me.tabledtEDBTrialDoc) Is Nothing) Then
                Me.tabledtEDBTrialDoc.InitVars
            End If
        End If
        Me.tabledtEDBEstimate = CType(MyBase.Tables("dtEDBEstimate"),dtEDBEstimateDataTable)
        If (initTable = true) Then
            If (Not (Me.tabledtEDBEstimate) Is Nothing) Then
                Me.tabledtEDBEstimate.InitVars
            End If
        End If
        Me.tabledtEDBPickChoose = CType(MyBase.Tables("dtEDBPickChoose"),dtEDBPickChooseDataTable)
        If (initTable = true) Then
            If (Not (Me.tabledtEDBPickChoose) Is Nothing) Then
                Me.tabledtEDBPickChoose.InitVars
            End If
        End If
        Me.tabledtTransaction = CType(MyBase.Tables("dtTransaction"),dtTransactionDataTable)
        If (initTable = true) Then
            If (Not (Me.tabledtTransaction) Is Nothing) Then
                Me.tabledtTransaction.InitVars
            End If
        End If
        Me.tabledtVendor = CType(MyBase.Tables("dtVendor"),dtVendorDataTable)
        If (initTable = true) Then
            If (Not (Me.tabledtVendor) Is Nothing) Then
                Me.tabledtVendor.InitVars
            End If
        End If
    End Sub
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
    Private Sub InitClass()
        Me.DataSetName = "DsDocument"
        Me.Prefix = ""
        Me.Namespace = "http://tempuri.org/DsDocument.xsd"
        Me.EnforceConstraints = true
        Me.SchemaSerializationMode = Global.System.Data.SchemaSerializationMode.IncludeSchema
        Me.tabledtApprove = New dtApproveDataTable()
        MyBase.Tables.Add(Me.tabledtApprove)
        Me.tabledtBorrowing = New dtBorrowingDataTable()
        MyBase.Tables.Add(Me.tabledtBorrowing)
        Me.tabledtBRC = New dtBRCDataTable()
        MyBase.Tables.Add(Me.tabledtBRC)
        Me.tabledtBudget = New dtBudgetDataTable()
        MyBase.Tables.Add(Me.tabledtBudget)
        Me.tabledtBudgetReport = New dtBudgetReportDataTable()
        MyBase.Tables.Add(Me.tabledtBudgetReport)
        Me.tabledtCancel = New dtCancelDataTable()
        MyBase.Tables.Add(Me.tabledtCancel)
        Me.tabledtClaim = New dtClaimDataTable()
        MyBase.Tables.Add(Me.tabledtClaim)
        Me.tabledtClearBRC = New dtClearBRCDataTable()
        MyBase.Tables.Add(Me.tabledtClearBRC)
        Me.tabledtCMP = New dtCMPDataTable()
        MyBase.Tables.Add(Me.tabledtCMP)
        Me.tabledtCRT = New dtCRTDataTable()
        MyBase.Tables.Add(Me.tabledtCRT)
        Me.tabledtEnvelope = New dtEnvelopeDataTable()
        MyBase.Tables.Add(Me.tabledtEnvelope)
        Me.tabledtExaim = New dtExaimDataTable()
        MyBase.Tables.Add(Me.tabledtExaim)
        Me.tabledtExamineStat = New dtExamineStatDataTable()
        MyBase.Tables.Add(Me.tabledtExamineStat)
        Me.tabledtExamineTeam = New dtExamineTeamDataTable()
        MyBase.Tables.Add(Me.tabledtExamineTeam)
        Me.tabledtForUser = New dtForUserDataTable()
        MyBase.Tables.Add(Me.tabledtForUser)
        Me.tabledtForUserBib = New dtForUserBibDataTable()
        MyBase.Tables.Add(Me.tabledtForUserBib)
        Me.tabledtHeader = New dtHeaderDataTable()
        MyBase.Tables.Add(Me.tabledtHeader)
        Me.tabledtHeaderDORLAVEX = New dtHeaderDORLAVEXDataTable()
        MyBase.Tables.Add(Me.tabledtHeaderDORLAVEX)
        Me.tabledtJRegister = New dtJRegisterDataTable()
        MyBase.Tables.Add(Me.tabledtJRegister)
        Me.tabledtLocation = New dtLocationDataTable()
        MyBase.Tables.Add(Me.tabledtLocation)
        Me.tabledtOrder = New dtOrderDataTable()
        MyBase.Tables.Add(Me.tabledtOrder)
        Me.tabledtQuo = New dtQuoDataTable()
        MyBase.Tables.Add(Me.tabledtQuo)
        Me.tabledtQuoCompare = New dtQuoCompareDataTable()
        MyBase.Tables.Add(Me.tabledtQuoCompare)
        Me.tabledtStatistic = New dtStatisticDataTable()
        MyBase.Tables.Add(Me.tabledtStatistic)
        Me.tabledtSummaryBorrowing = New dtSummaryBorrowingDataTable()
        MyBase.Tables.Add(Me.tabledtSummaryBorrowing)
        Me.tabledtSummarytransfer = New dtSummarytransferDataTable()
        MyBase.Tables.Add(Me.tabledtSummarytransfer)
        Me.tabledtTHK = New dtTHKDataTable()
        MyBase.Tables.Add(Me.tabledtTHK)
        Me.tabledtTransfer = New dtTransferDataTable()
        MyBase.Tables.Add(Me.tabledtTransfer)
        Me.tabledtUseBudget = New dtUseBudgetDataTable()
        MyBase.Tables.Add(Me.tabledtUseBudget)
        Me.tabledtEDBTrialDoc = New dtEDBTrialDocDataTable()
        MyBase.Tables.Add(Me.tabledtEDBTrialDoc)
        Me.tabledtEDBEstimate = New dtEDBEstimateDataTable()
        MyBase.Tables.Add(Me.tabledtEDBEstimate)
        Me.tabledtEDBPickChoose = New dtEDBPickChooseDataTable()
        MyBase.Tables.Add(Me.tabledtEDBPickChoose)
        Me.tabledtTransaction = New dtTransactionDataTable()
        MyBase.Tables.Add(Me.tabledtTransaction)
        Me.tabledtVendor = New dtVendorDataTable()
        MyBase.Tables.Add(Me.tabledtVendor)
    End Sub
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
    Private Function ShouldSerializedtApprove() As Boolean
        Return false
    End Function
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
    Private Function ShouldSerializedtBorrowing() As Boolean
        Return false
    End Function
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
    Private Function ShouldSerializedtBRC() As Boolean
        Return false
    End Function
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
    Private Function ShouldSerializedtBudget() As Boolean
        Return false
    End Function
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
    Private Function ShouldSerializedtBudgetReport() As Boolean
        Return false
    End Function
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
    Private Function ShouldSerializedtCancel() As Boolean
        Return false
    End Function
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
    Private Function ShouldSerializedtClaim() As Boolean
        Return false
    End Function
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
    Private Function ShouldSerializedtClearBRC() As Boolean
        Return false
    End Function
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
    Private Function ShouldSerializedtCMP() As Boolean
        Return false
    End Function
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
    Private Function ShouldSerializedtCRT() As Boolean
        Return false
    End Function
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
    Private Function ShouldSerializedtEnvelope() As Boolean
        Return false
    End Function
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
    Private Function ShouldSerializedtExaim() As Boolean
        Return false
    End Function
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
    Private Function ShouldSerializedtExamineStat() As Boolean
        Return false
    End Function
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
    Private Function ShouldSerializedtExamineTeam() As Boolean
        Return false
    End Function
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
    Private Function ShouldSerializedtForUser() As Boolean
        Return false
    End Function
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
    Private Function ShouldSerializedtForUserBib() As Boolean
        Return false
    End Function
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
    Private Function ShouldSerializedtHeader() As Boolean
        Return false
    End Function
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
    Private Function ShouldSerializedtHeaderDORLAVEX() As Boolean
        Return false
    End Function
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
    Private Function ShouldSerializedtJRegister() As Boolean
        Return false
    End Function
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
    Private Function ShouldSerializedtLocation() As Boolean
        Return false
    End Function
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
    Private Function ShouldSerializedtOrder() As Boolean
        Return false
    End Function
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
    Private Function ShouldSerializedtQuo() As Boolean
        Return false
    End Function
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
    Private Function ShouldSerializedtQuoCompare() As Boolean
        Return false
    End Function
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
    Private Function ShouldSerializedtStatistic() As Boolean
        Return false
    End Function
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
    Private Function ShouldSerializedtSummaryBorrowing() As Boolean
        Return false
    End Function
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
    Private Function ShouldSerializedtSummarytransfer() As Boolean
        Return false
    End Function
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
    Private Function ShouldSerializedtTHK() As Boolean
        Return false
    End Function
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
    Private Function ShouldSerializedtTransfer() As Boolean
        Return false
    End Function
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
    Private Function ShouldSerializedtUseBudget() As Boolean
        Return false
    End Function
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
    Private Function ShouldSerializedtEDBTrialDoc() As Boolean
        Return false
    End Function
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
    Private Function ShouldSerializedtEDBEstimate() As Boolean
        Return false
    End Function
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
    Private Function ShouldSerializedtEDBPickChoose() As Boolean
        Return false
    End Function
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
    Private Function ShouldSerializedtTransaction() As Boolean
        Return false
    End Function
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
    Private Function ShouldSerializedtVendor() As Boolean
        Return false
    End Function
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
    Private Sub SchemaChanged(ByVal sender As Object, ByVal e As Global.System.ComponentModel.CollectionChangeEventArgs)
        If (e.Action = Global.System.ComponentModel.CollectionChangeAction.Remove) Then
            Me.InitVars
        End If
    End Sub
    
End Class
