Partial Public Class DsBudget
    Inherits Global.System.Data.DataSet
    
    Partial Public Class dtTransferDataTable
        Inherits Global.System.Data.TypedTableBase(Of dtTransferRow)
        
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Event dtTransferRowDeleting As dtTransferRowChangeEventHandler
        
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Event dtTransferRowDeleted As dtTransferRowChangeEventHandler
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Overloads Sub AdddtTransferRow(ByVal row As dtTransferRow)
            Me.Rows.Add(row)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Overloads Function AdddtTransferRow(ByVal TNFID As String, ByVal TNFCODE As String, ByVal TRANSFEREE As String, ByVal TRANSFEROR As String, ByVal TNFDATE As String, ByVal TNFTIME As String, ByVal TNFAMOUNT As String, ByVal TNFSTATUS As String, ByVal OFFICERID As String, ByVal DOCNAME As String, ByVal SUBJECT As String, ByVal BODY As String, ByVal FOOTER As String, ByVal PATRON As String, ByVal POSITION As String, ByVal TEL As String, ByVal FAX As String, ByVal SERVERDATE As String, ByVal officername As String, ByVal toname As String, ByVal fromname As String, ByVal fromapprover As String, ByVal toapprover As String) As dtTransferRow
            Dim rowdtTransferRow As dtTransferRow = CType(Me.NewRow,dtTransferRow)
            Dim columnValuesArray() As Object = New Object() {TNFID, TNFCODE, TRANSFEREE, TRANSFEROR, TNFDATE, TNFTIME, TNFAMOUNT, TNFSTATUS, OFFICERID, DOCNAME, SUBJECT, BODY, FOOTER, PATRON, POSITION, TEL, FAX, SERVERDATE, officername, toname, fromname, fromapprover, toapprover}
            rowdtTransferRow.ItemArray = columnValuesArray
            Me.Rows.Add(rowdtTransferRow)
            Return rowdtTransferRow
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Overrides Function Clone() As Global.System.Data.DataTable
            Dim cln As dtTransferDataTable = CType(MyBase.Clone,dtTransferDataTable)
            cln.InitVars
            Return cln
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Protected Overrides Function CreateInstance() As Global.System.Data.DataTable
            Return New dtTransferDataTable()
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Friend Sub InitVars()
            Me.columnTNFID = MyBase.Columns("TNFID")
            Me.columnTNFCODE = MyBase.Columns("TNFCODE")
            Me.columnTRANSFEREE = MyBase.Columns("TRANSFEREE")
            Me.columnTRANSFEROR = MyBase.Columns("TRANSFEROR")
            Me.columnTNFDATE = MyBase.Columns("TNFDATE")
            Me.columnTNFTIME = MyBase.Columns("TNFTIME")
            Me.columnTNFAMOUNT = MyBase.Columns("TNFAMOUNT")
            Me.columnTNFSTATUS = MyBase.Columns("TNFSTATUS")
            Me.columnOFFICERID = MyBase.Columns("OFFICERID")
            Me.columnDOCNAME = MyBase.Columns("DOCNAME")
            Me.columnSUBJECT = MyBase.Columns("SUBJECT")
            Me.columnBODY = MyBase.Columns("BODY")
            Me.columnFOOTER = MyBase.Columns("FOOTER")
            Me.columnPATRON = MyBase.Columns("PATRON")
            Me.columnPOSITION = MyBase.Columns("POSITION")
            Me.columnTEL = MyBase.Columns("TEL")
            Me.columnFAX = MyBase.Columns("FAX")
            Me.columnSERVERDATE = MyBase.Columns("SERVERDATE")
            Me.columnofficername = MyBase.Columns("officername")
            Me.columntoname = MyBase.Columns("toname")
            Me.columnfromname = MyBase.Columns("fromname")
            Me.columnfromapprover = MyBase.Columns("fromapprover")
            Me.columntoapprover = MyBase.Columns("toapprover")
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Private Sub InitClass()
            Me.columnTNFID = New Global.System.Data.DataColumn("TNFID", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnTNFID)
            Me.columnTNFCODE = New Global.System.Data.DataColumn("TNFCODE", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnTNFCODE)
            Me.columnTRANSFEREE = New Global.System.Data.DataColumn("TRANSFEREE", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnTRANSFEREE)
            Me.columnTRANSFEROR = New Global.System.Data.DataColumn("TRANSFEROR", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnTRANSFEROR)
            Me.columnTNFDATE = New Global.System.Data.DataColumn("TNFDATE", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnTNFDATE)
            Me.columnTNFTIME = New Global.System.Data.DataColumn("TNFTIME", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnTNFTIME)
            Me.columnTNFAMOUNT = New Global.System.Data.DataColumn("TNFAMOUNT", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnTNFAMOUNT)
            Me.columnTNFSTATUS = New Global.System.Data.DataColumn("TNFSTATUS", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnTNFSTATUS)
            Me.columnOFFICERID = New Global.System.Data.DataColumn("OFFICERID", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnOFFICERID)
            Me.columnDOCNAME = New Global.System.Data.DataColumn("DOCNAME", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnDOCNAME)
            Me.columnSUBJECT = New Global.System.Data.DataColumn("SUBJECT", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnSUBJECT)
            Me.columnBODY = New Global.System.Data.DataColumn("BODY", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnBODY)
            Me.columnFOOTER = New Global.System.Data.DataColumn("FOOTER", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnFOOTER)
            Me.columnPATRON = New Global.System.Data.DataColumn("PATRON", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnPATRON)
            Me.columnPOSITION = New Global.System.Data.DataColumn("POSITION", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnPOSITION)
            Me.columnTEL = New Global.System.Data.DataColumn("TEL", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnTEL)
            Me.columnFAX = New Global.System.Data.DataColumn("FAX", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnFAX)
            Me.columnSERVERDATE = New Global.System.Data.DataColumn("SERVERDATE", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnSERVERDATE)
            Me.columnofficername = New Global.System.Data.DataColumn("officername", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnofficername)
            Me.columntoname = New Global.System.Data.DataColumn("toname", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columntoname)
            Me.columnfromname = New Global.System.Data.DataColumn("fromname", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnfromname)
            Me.columnfromapprover = New Global.System.Data.DataColumn("fromapprover", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnfromapprover)
            Me.columntoapprover = New Global.System.Data.DataColumn("toapprover", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columntoapprover)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Function NewdtTransferRow() As dtTransferRow
            Return CType(Me.NewRow,dtTransferRow)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Protected Overrides Function NewRowFromBuilder(ByVal builder As Global.System.Data.DataRowBuilder) As Global.System.Data.DataRow
            Return New dtTransferRow(builder)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Protected Overrides Function GetRowType() As Global.System.Type
            Return GetType(dtTransferRow)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Protected Overrides Sub OnRowChanged(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowChanged(e)
            If (Not (Me.dtTransferRowChangedEvent) Is Nothing) Then
                RaiseEvent dtTransferRowChanged(Me, New dtTransferRowChangeEvent(CType(e.Row,dtTransferRow), e.Action))
            End If
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Protected Overrides Sub OnRowChanging(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowChanging(e)
            If (Not (Me.dtTransferRowChangingEvent) Is Nothing) Then
                RaiseEvent dtTransferRowChanging(Me, New dtTransferRowChangeEvent(CType(e.Row,dtTransferRow), e.Action))
            End If
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Protected Overrides Sub OnRowDeleted(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowDeleted(e)
            If (Not (Me.dtTransferRowDeletedEvent) Is Nothing) Then
                RaiseEvent dtTransferRowDeleted(Me, New dtTransferRowChangeEvent(CType(e.Row,dtTransferRow), e.Action))
            End If
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Protected Overrides Sub OnRowDeleting(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowDeleting(e)
            If (Not (Me.dtTransferRowDeletingEvent) Is Nothing) Then
                RaiseEvent dtTransferRowDeleting(Me, New dtTransferRowChangeEvent(CType(e.Row,dtTransferRow), e.Action))
            End If
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Sub RemovedtTransferRow(ByVal row As dtTransferRow)
            Me.Rows.Remove(row)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Shared Function GetTypedTableSchema(ByVal xs As Global.System.Xml.Schema.XmlSchemaSet) As Global.System.Xml.Schema.XmlSchemaComplexType
            Dim type As Global.System.Xml.Schema.XmlSchemaComplexType = New Global.System.Xml.Schema.XmlSchemaComplexType()
            Dim sequence As Global.System.Xml.Schema.XmlSchemaSequence = New Global.System.Xml.Schema.XmlSchemaSequence()
            Dim ds As DsBudget = New DsBudget()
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
            attribute2.FixedValue = "dtTransferDataTable"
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
    '''Represents strongly named DataRow class.
    '''</summary>
    Partial Public Class dtBorrowingRow
        Inherits Global.System.Data.DataRow
        
        Private tabledtBorrowing As dtBorrowingDataTable
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Friend Sub New(ByVal rb As Global.System.Data.DataRowBuilder)
            MyBase.New(rb)
            Me.tabledtBorrowing = CType(Me.Table,dtBorrowingDataTable)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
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
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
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
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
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
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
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
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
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
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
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
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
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
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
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
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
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
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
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
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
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
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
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
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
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
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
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
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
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
        
    End Class
    
End Class
