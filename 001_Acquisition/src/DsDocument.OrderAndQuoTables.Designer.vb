Option Strict Off
Option Explicit On

Partial Public Class DsDocument
    Inherits Global.System.Data.DataSet
    
    Partial Public Class dtOrderDataTable
        Inherits Global.System.Data.TypedTableBase(Of dtOrderRow)
        
        Private columnordernumber As Global.System.Data.DataColumn
        
        Private columnSUBJECT As Global.System.Data.DataColumn
        
        Private columnDOCNAME As Global.System.Data.DataColumn
        
        Private columnBODY As Global.System.Data.DataColumn
        
        Private columnFOOTER As Global.System.Data.DataColumn
        
        Private columnPATRON As Global.System.Data.DataColumn
        
        Private columnPOSITION As Global.System.Data.DataColumn
        
        Private columnitemTitle As Global.System.Data.DataColumn
        
        Private columnqty As Global.System.Data.DataColumn
        
        Private columnprice As Global.System.Data.DataColumn
        
        Private columntotalmoney As Global.System.Data.DataColumn
        
        Private columnno As Global.System.Data.DataColumn
        
        Private columnserverdate As Global.System.Data.DataColumn
        
        Private columnorderid As Global.System.Data.DataColumn
        
        Private columnVDPROVINCE As Global.System.Data.DataColumn
        
        Private columnvdaddrth As Global.System.Data.DataColumn
        
        Private columnVDPOSTCODE As Global.System.Data.DataColumn
        
        Private columnVDFAX As Global.System.Data.DataColumn
        
        Private columnvdtel As Global.System.Data.DataColumn
        
        Private columnVDNAME As Global.System.Data.DataColumn
        
        Private columnVDCONTECTPERSON As Global.System.Data.DataColumn
        
        Private columnisbn As Global.System.Data.DataColumn
        
        Private columnsumqty As Global.System.Data.DataColumn
        
        Private columnvdmail As Global.System.Data.DataColumn
        
        Private columnnetprice As Global.System.Data.DataColumn
        
        Private columntotal As Global.System.Data.DataColumn
        
        Private columndiscount As Global.System.Data.DataColumn
        
        Private columnvdid As Global.System.Data.DataColumn
        
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Event dtOrderRowDeleted As dtOrderRowChangeEventHandler
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Overloads Sub AdddtOrderRow(ByVal row As dtOrderRow)
            Me.Rows.Add(row)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Overloads Function AdddtOrderRow( _
                    ByVal ordernumber As String,  _
                    ByVal SUBJECT As String,  _
                    ByVal DOCNAME As String,  _
                    ByVal BODY As String,  _
                    ByVal FOOTER As String,  _
                    ByVal PATRON As String,  _
                    ByVal POSITION As String,  _
                    ByVal itemTitle As String,  _
                    ByVal qty As String,  _
                    ByVal price As String,  _
                    ByVal totalmoney As String,  _
                    ByVal no As String,  _
                    ByVal serverdate As String,  _
                    ByVal orderid As String,  _
                    ByVal VDPROVINCE As String,  _
                    ByVal vdaddrth As String,  _
                    ByVal VDPOSTCODE As String,  _
                    ByVal VDFAX As String,  _
                    ByVal vdtel As String,  _
                    ByVal VDNAME As String,  _
                    ByVal VDCONTECTPERSON As String,  _
                    ByVal isbn As String,  _
                    ByVal sumqty As String,  _
                    ByVal vdmail As String,  _
                    ByVal netprice As String,  _
                    ByVal total As String,  _
                    ByVal discount As String,  _
                    ByVal vdid As String) As dtOrderRow
            Dim rowdtOrderRow As dtOrderRow = CType(Me.NewRow,dtOrderRow)
            Dim columnValuesArray() As Object = New Object() {ordernumber, SUBJECT, DOCNAME, BODY, FOOTER, PATRON, POSITION, itemTitle, qty, price, totalmoney, no, serverdate, orderid, VDPROVINCE, vdaddrth, VDPOSTCODE, VDFAX, vdtel, VDNAME, VDCONTECTPERSON, isbn, sumqty, vdmail, netprice, total, discount, vdid}
            rowdtOrderRow.ItemArray = columnValuesArray
            Me.Rows.Add(rowdtOrderRow)
            Return rowdtOrderRow
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Overrides Function Clone() As Global.System.Data.DataTable
            Dim cln As dtOrderDataTable = CType(MyBase.Clone,dtOrderDataTable)
            cln.InitVars
            Return cln
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Protected Overrides Function CreateInstance() As Global.System.Data.DataTable
            Return New dtOrderDataTable()
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Friend Sub InitVars()
            Me.columnordernumber = Me.Columns("ordernumber")
            Me.columnSUBJECT = Me.Columns("SUBJECT")
            Me.columnDOCNAME = Me.Columns("DOCNAME")
            Me.columnBODY = Me.Columns("BODY")
            Me.columnFOOTER = Me.Columns("FOOTER")
            Me.columnPATRON = Me.Columns("PATRON")
            Me.columnPOSITION = Me.Columns("POSITION")
            Me.columnitemTitle = Me.Columns("itemTitle")
            Me.columnqty = Me.Columns("qty")
            Me.columnprice = Me.Columns("price")
            Me.columntotalmoney = Me.Columns("totalmoney")
            Me.columnno = Me.Columns("no")
            Me.columnserverdate = Me.Columns("serverdate")
            Me.columnorderid = Me.Columns("orderid")
            Me.columnVDPROVINCE = Me.Columns("VDPROVINCE")
            Me.columnvdaddrth = Me.Columns("vdaddrth")
            Me.columnVDPOSTCODE = Me.Columns("VDPOSTCODE")
            Me.columnVDFAX = Me.Columns("VDFAX")
            Me.columnvdtel = Me.Columns("vdtel")
            Me.columnVDNAME = Me.Columns("VDNAME")
            Me.columnVDCONTECTPERSON = Me.Columns("VDCONTECTPERSON")
            Me.columnisbn = Me.Columns("isbn")
            Me.columnsumqty = Me.Columns("sumqty")
            Me.columnvdmail = Me.Columns("vdmail")
            Me.columnnetprice = Me.Columns("netprice")
            Me.columntotal = Me.Columns("total")
            Me.columndiscount = Me.Columns("discount")
            Me.columnvdid = Me.Columns("vdid")
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Private Sub InitClass()
            Me.columnordernumber = New Global.System.Data.DataColumn("ordernumber", GetType(Global.System.String), Nothing, Global.System.Data.MappingType.Element)
            Me.Columns.Add(Me.columnordernumber)
            Me.columnSUBJECT = New Global.System.Data.DataColumn("SUBJECT", GetType(Global.System.String), Nothing, Global.System.Data.MappingType.Element)
            Me.Columns.Add(Me.columnSUBJECT)
            Me.columnDOCNAME = New Global.System.Data.DataColumn("DOCNAME", GetType(Global.System.String), Nothing, Global.System.Data.MappingType.Element)
            Me.Columns.Add(Me.columnDOCNAME)
            Me.columnBODY = New Global.System.Data.DataColumn("BODY", GetType(Global.System.String), Nothing, Global.System.Data.MappingType.Element)
            Me.Columns.Add(Me.columnBODY)
            Me.columnFOOTER = New Global.System.Data.DataColumn("FOOTER", GetType(Global.System.String), Nothing, Global.System.Data.MappingType.Element)
            Me.Columns.Add(Me.columnFOOTER)
            Me.columnPATRON = New Global.System.Data.DataColumn("PATRON", GetType(Global.System.String), Nothing, Global.System.Data.MappingType.Element)
            Me.Columns.Add(Me.columnPATRON)
            Me.columnPOSITION = New Global.System.Data.DataColumn("POSITION", GetType(Global.System.String), Nothing, Global.System.Data.MappingType.Element)
            Me.Columns.Add(Me.columnPOSITION)
            Me.columnitemTitle = New Global.System.Data.DataColumn("itemTitle", GetType(Global.System.String), Nothing, Global.System.Data.MappingType.Element)
            Me.Columns.Add(Me.columnitemTitle)
            Me.columnqty = New Global.System.Data.DataColumn("qty", GetType(Global.System.String), Nothing, Global.System.Data.MappingType.Element)
            Me.Columns.Add(Me.columnqty)
            Me.columnprice = New Global.System.Data.DataColumn("price", GetType(Global.System.String), Nothing, Global.System.Data.MappingType.Element)
            Me.Columns.Add(Me.columnprice)
            Me.columntotalmoney = New Global.System.Data.DataColumn("totalmoney", GetType(Global.System.String), Nothing, Global.System.Data.MappingType.Element)
            Me.Columns.Add(Me.columntotalmoney)
            Me.columnno = New Global.System.Data.DataColumn("no", GetType(Global.System.String), Nothing, Global.System.Data.MappingType.Element)
            Me.Columns.Add(Me.columnno)
            Me.columnserverdate = New Global.System.Data.DataColumn("serverdate", GetType(Global.System.String), Nothing, Global.System.Data.MappingType.Element)
            Me.Columns.Add(Me.columnserverdate)
            Me.columnorderid = New Global.System.Data.DataColumn("orderid", GetType(Global.System.String), Nothing, Global.System.Data.MappingType.Element)
            Me.Columns.Add(Me.columnorderid)
            Me.columnVDPROVINCE = New Global.System.Data.DataColumn("VDPROVINCE", GetType(Global.System.String), Nothing, Global.System.Data.MappingType.Element)
            Me.Columns.Add(Me.columnVDPROVINCE)
            Me.columnvdaddrth = New Global.System.Data.DataColumn("vdaddrth", GetType(Global.System.String), Nothing, Global.System.Data.MappingType.Element)
            Me.Columns.Add(Me.columnvdaddrth)
            Me.columnVDPOSTCODE = New Global.System.Data.DataColumn("VDPOSTCODE", GetType(Global.System.String), Nothing, Global.System.Data.MappingType.Element)
            Me.Columns.Add(Me.columnVDPOSTCODE)
            Me.columnVDFAX = New Global.System.Data.DataColumn("VDFAX", GetType(Global.System.String), Nothing, Global.System.Data.MappingType.Element)
            Me.Columns.Add(Me.columnVDFAX)
            Me.columnvdtel = New Global.System.Data.DataColumn("vdtel", GetType(Global.System.String), Nothing, Global.System.Data.MappingType.Element)
            Me.Columns.Add(Me.columnvdtel)
            Me.columnVDNAME = New Global.System.Data.DataColumn("VDNAME", GetType(Global.System.String), Nothing, Global.System.Data.MappingType.Element)
            Me.Columns.Add(Me.columnVDNAME)
            Me.columnVDCONTECTPERSON = New Global.System.Data.DataColumn("VDCONTECTPERSON", GetType(Global.System.String), Nothing, Global.System.Data.MappingType.Element)
            Me.Columns.Add(Me.columnVDCONTECTPERSON)
            Me.columnisbn = New Global.System.Data.DataColumn("isbn", GetType(Global.System.String), Nothing, Global.System.Data.MappingType.Element)
            Me.Columns.Add(Me.columnisbn)
            Me.columnsumqty = New Global.System.Data.DataColumn("sumqty", GetType(Global.System.String), Nothing, Global.System.Data.MappingType.Element)
            Me.Columns.Add(Me.columnsumqty)
            Me.columnvdmail = New Global.System.Data.DataColumn("vdmail", GetType(Global.System.String), Nothing, Global.System.Data.MappingType.Element)
            Me.Columns.Add(Me.columnvdmail)
            Me.columnnetprice = New Global.System.Data.DataColumn("netprice", GetType(Global.System.String), Nothing, Global.System.Data.MappingType.Element)
            Me.Columns.Add(Me.columnnetprice)
            Me.columntotal = New Global.System.Data.DataColumn("total", GetType(Global.System.String), Nothing, Global.System.Data.MappingType.Element)
            Me.Columns.Add(Me.columntotal)
            Me.columndiscount = New Global.System.Data.DataColumn("discount", GetType(Global.System.String), Nothing, Global.System.Data.MappingType.Element)
            Me.Columns.Add(Me.columndiscount)
            Me.columnvdid = New Global.System.Data.DataColumn("vdid", GetType(Global.System.String), Nothing, Global.System.Data.MappingType.Element)
            Me.Columns.Add(Me.columnvdid)
            Me.columnordernumber.Caption = "apporno"
            Me.columntotalmoney.Caption = "money"
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Function NewdtOrderRow() As dtOrderRow
            Return CType(Me.NewRow,dtOrderRow)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Protected Overrides Function NewRowFromBuilder(ByVal builder As Global.System.Data.DataRowBuilder) As Global.System.Data.DataRow
            Return New dtOrderRow(builder)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Protected Overrides Function GetRowType() As Global.System.Type
            Return GetType(dtOrderRow)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Protected Overrides Sub OnRowChanged(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowChanged(e)
            If (Not (Me.dtOrderRowChangedEvent) Is Nothing) Then
                RaiseEvent dtOrderRowChanged(Me, New dtOrderRowChangeEvent(CType(e.Row,dtOrderRow), e.Action))
            End If
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Protected Overrides Sub OnRowChanging(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowChanging(e)
            If (Not (Me.dtOrderRowChangingEvent) Is Nothing) Then
                RaiseEvent dtOrderRowChanging(Me, New dtOrderRowChangeEvent(CType(e.Row,dtOrderRow), e.Action))
            End If
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Protected Overrides Sub OnRowDeleted(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowDeleted(e)
            If (Not (Me.dtOrderRowDeletedEvent) Is Nothing) Then
                RaiseEvent dtOrderRowDeleted(Me, New dtOrderRowChangeEvent(CType(e.Row,dtOrderRow), e.Action))
            End If
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Protected Overrides Sub OnRowDeleting(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowDeleting(e)
            If (Not (Me.dtOrderRowDeletingEvent) Is Nothing) Then
                RaiseEvent dtOrderRowDeleting(Me, New dtOrderRowChangeEvent(CType(e.Row,dtOrderRow), e.Action))
            End If
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Sub RemovedtOrderRow(ByVal row As dtOrderRow)
            Me.Rows.Remove(row)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Shared Function GetTypedTableSchema(ByVal xs As Global.System.Xml.Schema.XmlSchemaSet) As Global.System.Xml.Schema.XmlSchemaComplexType
            Dim type As Global.System.Xml.Schema.XmlSchemaComplexType = New Global.System.Xml.Schema.XmlSchemaComplexType()
            Dim sequence As Global.System.Xml.Schema.XmlSchemaSequence = New Global.System.Xml.Schema.XmlSchemaSequence()
            Dim ds As DsDocument = New DsDocument()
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
            attribute2.FixedValue = "dtOrderDataTable"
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
    Partial Public Class dtQuoDataTable
        Inherits Global.System.Data.TypedTableBase(Of dtQuoRow)
        
        Private columnqtid As Global.System.Data.DataColumn
        
        Private columnqunumber As Global.System.Data.DataColumn
        
        Private columnVDNAME As Global.System.Data.DataColumn
        
        Private columnQTENDDATE As Global.System.Data.DataColumn
        
        Private columnQTSUBJECT As Global.System.Data.DataColumn
        
        Private columnQTBODY As Global.System.Data.DataColumn
        
        Private columnQTFOOTER As Global.System.Data.DataColumn
        
        Private columnQTPATRON As Global.System.Data.DataColumn
        
        Private columnQTPOSITION As Global.System.Data.DataColumn
        
        Private columnQTTEL As Global.System.Data.DataColumn
        
        Private columnQTFAX As Global.System.Data.DataColumn
        
        Private columnVDPROVINCE As Global.System.Data.DataColumn
        
        Private columnvdaddrth As Global.System.Data.DataColumn
        
        Private columnVDPOSTCODE As Global.System.Data.DataColumn
        
        Private columnVDFAX As Global.System.Data.DataColumn
        
        Private columnvdtel As Global.System.Data.DataColumn
        
        Private columnVDCONTECTPERSON As Global.System.Data.DataColumn
        
        Private columnitemTitle As Global.System.Data.DataColumn
        
        Private columnisbn As Global.System.Data.DataColumn
        
        Private columnserverdate As Global.System.Data.DataColumn
        
        Private columnno As Global.System.Data.DataColumn
        
        Private columndocname As Global.System.Data.DataColumn
        
        Private columnqty As Global.System.Data.DataColumn
        
        Private columnvdmail As Global.System.Data.DataColumn
        
        Private columnvdid As Global.System.Data.DataColumn
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Sub New()
            MyBase.New
            Me.TableName = "dtQuo"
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
        Public ReadOnly Property qtidColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnqtid
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property qunumberColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnqunumber
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property VDNAMEColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnVDNAME
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property QTENDDATEColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnQTENDDATE
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property QTSUBJECTColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnQTSUBJECT
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property QTBODYColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnQTBODY
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property QTFOOTERColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnQTFOOTER
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property QTPATRONColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnQTPATRON
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property QTPOSITIONColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnQTPOSITION
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property QTTELColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnQTTEL
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property QTFAXColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnQTFAX
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property VDPROVINCEColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnVDPROVINCE
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property vdaddrthColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnvdaddrth
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property VDPOSTCODEColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnVDPOSTCODE
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property VDFAXColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnVDFAX
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property vdtelColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnvdtel
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property VDCONTECTPERSONColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnVDCONTECTPERSON
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property itemTitleColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnitemTitle
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property isbnColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnisbn
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property serverdateColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnserverdate
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property noColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnno
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property docnameColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columndocname
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property qtyColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnqty
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property vdmailColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnvdmail
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property vdidColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnvdid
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
        Public Default ReadOnly Property Item(ByVal index As Integer) As dtQuoRow
            Get
                Return CType(Me.Rows(index),dtQuoRow)
            End Get
        End Property
        
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Event dtQuoRowChanging As dtQuoRowChangeEventHandler
        
    End Class
    
End Class
