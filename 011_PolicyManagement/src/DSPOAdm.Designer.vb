Option Strict Off
Option Explicit On

Partial Public Class DSPOAdm
    Inherits Global.System.Data.DataSet
    
    Partial Public Class dtGrpOfficerDataTable
        Inherits Global.System.Data.TypedTableBase(Of dtGrpOfficerRow)
        
        Private columnno As Global.System.Data.DataColumn
        
        Private columnreportheader As Global.System.Data.DataColumn
        
        Private columnoffgrpid As Global.System.Data.DataColumn
        
        Private columnOFFGRPNAME As Global.System.Data.DataColumn
        
        Private columnOFFGRPDESCRIPT As Global.System.Data.DataColumn
        
        Private columnmoduleid As Global.System.Data.DataColumn
        
        Private columnmodulename As Global.System.Data.DataColumn
        
        Private columnrootroleid As Global.System.Data.DataColumn
        
        Private columnrootname As Global.System.Data.DataColumn
        
        Private columnrootpriority As Global.System.Data.DataColumn
        
        Private columnl1roleid As Global.System.Data.DataColumn
        
        Private columnl1parentid As Global.System.Data.DataColumn
        
        Private columnl1name As Global.System.Data.DataColumn
        
        Private columnl1priority As Global.System.Data.DataColumn
        
        Private columnl2roleid As Global.System.Data.DataColumn
        
        Private columnl2parentid As Global.System.Data.DataColumn
        
        Private columnl2name As Global.System.Data.DataColumn
        
        Private columnl2priority As Global.System.Data.DataColumn
        
        Private columnroleaccess As Global.System.Data.DataColumn
        
        Private columnprintdate As Global.System.Data.DataColumn
        
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Event dtGrpOfficerRowChanging As dtGrpOfficerRowChangeEventHandler
        
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Event dtGrpOfficerRowChanged As dtGrpOfficerRowChangeEventHandler
        
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Event dtGrpOfficerRowDeleting As dtGrpOfficerRowChangeEventHandler
        
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Event dtGrpOfficerRowDeleted As dtGrpOfficerRowChangeEventHandler
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Overloads Sub AdddtGrpOfficerRow(ByVal row As dtGrpOfficerRow)
            Me.Rows.Add(row)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Overloads Function AdddtGrpOfficerRow(ByVal no As Integer, ByVal reportheader As String, ByVal offgrpid As String, ByVal OFFGRPNAME As String, ByVal OFFGRPDESCRIPT As String, ByVal moduleid As String, ByVal modulename As String, ByVal rootroleid As String, ByVal rootname As String, ByVal rootpriority As String, ByVal l1roleid As String, ByVal l1parentid As String, ByVal l1name As String, ByVal l1priority As String, ByVal l2roleid As String, ByVal l2parentid As String, ByVal l2name As String, ByVal l2priority As String, ByVal roleaccess As String, ByVal printdate As String) As dtGrpOfficerRow
            Dim rowdtGrpOfficerRow As dtGrpOfficerRow = CType(Me.NewRow,dtGrpOfficerRow)
            Dim columnValuesArray() As Object = New Object() {no, reportheader, offgrpid, OFFGRPNAME, OFFGRPDESCRIPT, moduleid, modulename, rootroleid, rootname, rootpriority, l1roleid, l1parentid, l1name, l1priority, l2roleid, l2parentid, l2name, l2priority, roleaccess, printdate}
            rowdtGrpOfficerRow.ItemArray = columnValuesArray
            Me.Rows.Add(rowdtGrpOfficerRow)
            Return rowdtGrpOfficerRow
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Overrides Function Clone() As Global.System.Data.DataTable
            Dim cln As dtGrpOfficerDataTable = CType(MyBase.Clone,dtGrpOfficerDataTable)
            cln.InitVars
            Return cln
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Protected Overrides Function CreateInstance() As Global.System.Data.DataTable
            Return New dtGrpOfficerDataTable()
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Friend Sub InitVars()
            Me.columnno = MyBase.Columns("no")
            Me.columnreportheader = MyBase.Columns("reportheader")
            Me.columnoffgrpid = MyBase.Columns("offgrpid")
            Me.columnOFFGRPNAME = MyBase.Columns("OFFGRPNAME")
            Me.columnOFFGRPDESCRIPT = MyBase.Columns("OFFGRPDESCRIPT")
            Me.columnmoduleid = MyBase.Columns("moduleid")
            Me.columnmodulename = MyBase.Columns("modulename")
            Me.columnrootroleid = MyBase.Columns("rootroleid")
            Me.columnrootname = MyBase.Columns("rootname")
            Me.columnrootpriority = MyBase.Columns("rootpriority")
            Me.columnl1roleid = MyBase.Columns("l1roleid")
            Me.columnl1parentid = MyBase.Columns("l1parentid")
            Me.columnl1name = MyBase.Columns("l1name")
            Me.columnl1priority = MyBase.Columns("l1priority")
            Me.columnl2roleid = MyBase.Columns("l2roleid")
            Me.columnl2parentid = MyBase.Columns("l2parentid")
            Me.columnl2name = MyBase.Columns("l2name")
            Me.columnl2priority = MyBase.Columns("l2priority")
            Me.columnroleaccess = MyBase.Columns("roleaccess")
            Me.columnprintdate = MyBase.Columns("printdate")
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Private Sub InitClass()
            Me.columnno = New Global.System.Data.DataColumn("no", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnno)
            Me.columnreportheader = New Global.System.Data.DataColumn("reportheader", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnreportheader)
            Me.columnoffgrpid = New Global.System.Data.DataColumn("offgrpid", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnoffgrpid)
            Me.columnOFFGRPNAME = New Global.System.Data.DataColumn("OFFGRPNAME", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnOFFGRPNAME)
            Me.columnOFFGRPDESCRIPT = New Global.System.Data.DataColumn("OFFGRPDESCRIPT", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnOFFGRPDESCRIPT)
            Me.columnmoduleid = New Global.System.Data.DataColumn("moduleid", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnmoduleid)
            Me.columnmodulename = New Global.System.Data.DataColumn("modulename", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnmodulename)
            Me.columnrootroleid = New Global.System.Data.DataColumn("rootroleid", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnrootroleid)
            Me.columnrootname = New Global.System.Data.DataColumn("rootname", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnrootname)
            Me.columnrootpriority = New Global.System.Data.DataColumn("rootpriority", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnrootpriority)
            Me.columnl1roleid = New Global.System.Data.DataColumn("l1roleid", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnl1roleid)
            Me.columnl1parentid = New Global.System.Data.DataColumn("l1parentid", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnl1parentid)
            Me.columnl1name = New Global.System.Data.DataColumn("l1name", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnl1name)
            Me.columnl1priority = New Global.System.Data.DataColumn("l1priority", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnl1priority)
            Me.columnl2roleid = New Global.System.Data.DataColumn("l2roleid", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnl2roleid)
            Me.columnl2parentid = New Global.System.Data.DataColumn("l2parentid", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnl2parentid)
            Me.columnl2name = New Global.System.Data.DataColumn("l2name", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnl2name)
            Me.columnl2priority = New Global.System.Data.DataColumn("l2priority", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnl2priority)
            Me.columnroleaccess = New Global.System.Data.DataColumn("roleaccess", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnroleaccess)
            Me.columnprintdate = New Global.System.Data.DataColumn("printdate", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnprintdate)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Function NewdtGrpOfficerRow() As dtGrpOfficerRow
            Return CType(Me.NewRow,dtGrpOfficerRow)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Protected Overrides Function NewRowFromBuilder(ByVal builder As Global.System.Data.DataRowBuilder) As Global.System.Data.DataRow
            Return New dtGrpOfficerRow(builder)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Protected Overrides Function GetRowType() As Global.System.Type
            Return GetType(dtGrpOfficerRow)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Protected Overrides Sub OnRowChanged(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowChanged(e)
            If (Not (Me.dtGrpOfficerRowChangedEvent) Is Nothing) Then
                RaiseEvent dtGrpOfficerRowChanged(Me, New dtGrpOfficerRowChangeEvent(CType(e.Row,dtGrpOfficerRow), e.Action))
            End If
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Protected Overrides Sub OnRowChanging(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowChanging(e)
            If (Not (Me.dtGrpOfficerRowChangingEvent) Is Nothing) Then
                RaiseEvent dtGrpOfficerRowChanging(Me, New dtGrpOfficerRowChangeEvent(CType(e.Row,dtGrpOfficerRow), e.Action))
            End If
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Protected Overrides Sub OnRowDeleted(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowDeleted(e)
            If (Not (Me.dtGrpOfficerRowDeletedEvent) Is Nothing) Then
                RaiseEvent dtGrpOfficerRowDeleted(Me, New dtGrpOfficerRowChangeEvent(CType(e.Row,dtGrpOfficerRow), e.Action))
            End If
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Protected Overrides Sub OnRowDeleting(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowDeleting(e)
            If (Not (Me.dtGrpOfficerRowDeletingEvent) Is Nothing) Then
                RaiseEvent dtGrpOfficerRowDeleting(Me, New dtGrpOfficerRowChangeEvent(CType(e.Row,dtGrpOfficerRow), e.Action))
            End If
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Sub RemovedtGrpOfficerRow(ByVal row As dtGrpOfficerRow)
            Me.Rows.Remove(row)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Shared Function GetTypedTableSchema(ByVal xs As Global.System.Xml.Schema.XmlSchemaSet) As Global.System.Xml.Schema.XmlSchemaComplexType
            Dim type As Global.System.Xml.Schema.XmlSchemaComplexType = New Global.System.Xml.Schema.XmlSchemaComplexType()
            Dim sequence As Global.System.Xml.Schema.XmlSchemaSequence = New Global.System.Xml.Schema.XmlSchemaSequence()
            Dim ds As DSPOAdm = New DSPOAdm()
            Dim any1 As Global.System.Xml.Schema.XmlSchemaAny = New Global.System.Xml.Schema.XmlSchemaAny()
            any1.Namespace = "http://www.w3.org/2001/XMLSchema"
            any1.MinOccurs = New Decimal(0)
            any1.MaxOccurs = Decimal.MaxValue
            any1.ProcessContents = Global.System.Xml.Schema.XmlSchemaContentProcessing.Lax
            sequence.Items.Add(any1)
            Dim any2 As Global.System.Xml.Schema.XmlSchemaAny = New Global.System.Xml.Schema.XmlSchemaAny()
            any2.Namespace = "urn:schemas-microsoft-com:xml-diffgram-v1"
            any2.MinOccurs = New Decimal(1)
            any2.ProcessContents = Global.System.Xml.Schema.XmlSchemaContentProcessing.Lax
            sequence.Items.Add(any2)
            Dim attribute1 As Global.System.Xml.Schema.XmlSchemaAttribute = New Global.System.Xml.Schema.XmlSchemaAttribute()
            attribute1.Name = "namespace"
            attribute1.FixedValue = ds.Namespace
            type.Attributes.Add(attribute1)
            Dim attribute2 As Global.System.Xml.Schema.XmlSchemaAttribute = New Global.System.Xml.Schema.XmlSchemaAttribute()
            attribute2.Name = "tableTypeName"
            attribute2.FixedValue = "dtGrpOfficerDataTable"
            type.Attributes.Add(attribute2)
            type.Particle = sequence
            Dim dsSchema As Global.System.Xml.Schema.XmlSchema = ds.GetSchemaSerializable
            If xs.Contains(dsSchema.TargetNamespace) Then
                Dim s1 As Global.System.IO.MemoryStream = New Global.System.IO.MemoryStream()
                Dim s2 As Global.System.IO.MemoryStream = New Global.System.IO.MemoryStream()
                Try 
                    Dim schema As Global.System.Xml.Schema.XmlSchema = Nothing
                    dsSchema.Write(s1)
                    Dim schemas As Global.System.Collections.IEnumerator = xs.Schemas(dsSchema.TargetNamespace).GetEnumerator
                    Do While schemas.MoveNext
                        schema = CType(schemas.Current,Global.System.Xml.Schema.XmlSchema)
                        s2.SetLength(0)
                        schema.Write(s2)
                        If (s1.Length = s2.Length) Then
                            s1.Position = 0
                            s2.Position = 0
                            
                            Do While ((s1.Position <> s1.Length)  _
                                        AndAlso (s1.ReadByte = s2.ReadByte))
                                
                                
                            Loop
                            If (s1.Position = s1.Length) Then
                                Return type
                            End If
                        End If
                        
                    Loop
                Finally
                    If (Not (s1) Is Nothing) Then
                        s1.Close
                    End If
                    If (Not (s2) Is Nothing) Then
                        s2.Close
                    End If
                End Try
            End If
            xs.Add(dsSchema)
            Return type
        End Function
    End Class
    
    '''<summary>
    '''Represents the strongly named DataTable class.
    '''</summary>
    <Global.System.Serializable(),  _
     Global.System.Xml.Serialization.XmlSchemaProviderAttribute("GetTypedTableSchema")>  _
    Partial Public Class dtOfficerDataTable
        Inherits Global.System.Data.TypedTableBase(Of dtOfficerRow)
        
        Private columnno As Global.System.Data.DataColumn
        
        Private columnreportheader As Global.System.Data.DataColumn
        
        Private columnoffgrpid As Global.System.Data.DataColumn
        
        Private columnoffgrpname As Global.System.Data.DataColumn
        
        Private columnoffgrpdescript As Global.System.Data.DataColumn
        
        Private columnusername As Global.System.Data.DataColumn
        
        Private columnlockstatus As Global.System.Data.DataColumn
        
        Private columnname As Global.System.Data.DataColumn
        
        Private columnprintdate As Global.System.Data.DataColumn
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Sub New()
            MyBase.New
            Me.TableName = "dtOfficer"
            Me.BeginInit
            Me.InitClass
            Me.EndInit
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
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
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Protected Sub New(ByVal info As Global.System.Runtime.Serialization.SerializationInfo, ByVal context As Global.System.Runtime.Serialization.StreamingContext)
            MyBase.New(info, context)
            Me.InitVars
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property noColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnno
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property reportheaderColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnreportheader
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property offgrpidColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnoffgrpid
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property offgrpnameColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnoffgrpname
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property offgrpdescriptColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnoffgrpdescript
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property usernameColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnusername
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property lockstatusColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnlockstatus
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property nameColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnname
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property printdateColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnprintdate
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0"),  _
         Global.System.ComponentModel.Browsable(false)>  _
        Public ReadOnly Property Count() As Integer
            Get
                Return Me.Rows.Count
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Default ReadOnly Property Item(ByVal index As Integer) As dtOfficerRow
            Get
                Return CType(Me.Rows(index),dtOfficerRow)
            End Get
        End Property
        
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Event dtOfficerRowChanging As dtOfficerRowChangeEventHandler
        
    End Class
    
End Class
