Option Strict Off
Option Explicit On

Partial Public Class Root
    Inherits Global.System.Data.DataSet
    
    Partial Public Class DokumentsDataTable
        Inherits Global.System.Data.TypedTableBase(Of DokumentsRow)
        
        Private columnDokuments_Id As Global.System.Data.DataColumn
        
        Private columnHronoID As Global.System.Data.DataColumn
        
        Private columnHronoKontets As Global.System.Data.DataColumn
        
        Private columnHronoTips As Global.System.Data.DataColumn
        
        Private columnHronoDatums As Global.System.Data.DataColumn
        
        Private columnHronoDocName As Global.System.Data.DataColumn
        
        Private columnHronoDocnr As Global.System.Data.DataColumn
        
        Private columnValutaskods As Global.System.Data.DataColumn
        
        Private columnPamatojums As Global.System.Data.DataColumn
        
        Private columnDateTerm As Global.System.Data.DataColumn
        
        Private columnGadaID As Global.System.Data.DataColumn
        
        Private columnRezerve1 As Global.System.Data.DataColumn
        
        Private columnRezerve2 As Global.System.Data.DataColumn
        
        Private columnRezerve3 As Global.System.Data.DataColumn
        
        Private columnSagDatums As Global.System.Data.DataColumn
        
        Private columnProjektsID As Global.System.Data.DataColumn
        
        Private columnPersonalName As Global.System.Data.DataColumn
        
        Private columnPersonalVards As Global.System.Data.DataColumn
        
        Private columnPersonalNmrNr As Global.System.Data.DataColumn
        
        Private columnPersonalPvnNr As Global.System.Data.DataColumn
        
        Private columnPersonalAdresscity As Global.System.Data.DataColumn
        
        Private columnPersonalAdressstreet As Global.System.Data.DataColumn
        
        Private columnPersonalPastaindekss As Global.System.Data.DataColumn
        
        Private columnPersonalValstsID As Global.System.Data.DataColumn
        
        Private columnPersonalTips As Global.System.Data.DataColumn
        
        Private columnPersonalKonts1 As Global.System.Data.DataColumn
        
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public Event DokumentsRowDeleted As DokumentsRowChangeEventHandler
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public Overloads Sub AddDokumentsRow(ByVal row As DokumentsRow)
            Me.Rows.Add(row)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public Overloads Function AddDokumentsRow( _
                    ByVal HronoID As String,  _
                    ByVal HronoKontets As String,  _
                    ByVal HronoTips As String,  _
                    ByVal HronoDatums As Date,  _
                    ByVal HronoDocName As String,  _
                    ByVal HronoDocnr As String,  _
                    ByVal Valutaskods As String,  _
                    ByVal Pamatojums As String,  _
                    ByVal DateTerm As String,  _
                    ByVal GadaID As String,  _
                    ByVal Rezerve1 As String,  _
                    ByVal Rezerve2 As String,  _
                    ByVal Rezerve3 As String,  _
                    ByVal SagDatums As Date,  _
                    ByVal ProjektsID As String,  _
                    ByVal PersonalName As String,  _
                    ByVal PersonalVards As String,  _
                    ByVal PersonalNmrNr As String,  _
                    ByVal PersonalPvnNr As String,  _
                    ByVal PersonalAdresscity As String,  _
                    ByVal PersonalAdressstreet As String,  _
                    ByVal PersonalPastaindekss As String,  _
                    ByVal PersonalValstsID As String,  _
                    ByVal PersonalTips As String,  _
                    ByVal PersonalKonts1 As String) As DokumentsRow
            Dim rowDokumentsRow As DokumentsRow = CType(Me.NewRow,DokumentsRow)
            Dim columnValuesArray() As Object = New Object() {Nothing, HronoID, HronoKontets, HronoTips, HronoDatums, HronoDocName, HronoDocnr, Valutaskods, Pamatojums, DateTerm, GadaID, Rezerve1, Rezerve2, Rezerve3, SagDatums, ProjektsID, PersonalName, PersonalVards, PersonalNmrNr, PersonalPvnNr, PersonalAdresscity, PersonalAdressstreet, PersonalPastaindekss, PersonalValstsID, PersonalTips, PersonalKonts1}
            rowDokumentsRow.ItemArray = columnValuesArray
            Me.Rows.Add(rowDokumentsRow)
            Return rowDokumentsRow
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public Overrides Function Clone() As Global.System.Data.DataTable
            Dim cln As DokumentsDataTable = CType(MyBase.Clone,DokumentsDataTable)
            cln.InitVars
            Return cln
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Protected Overrides Function CreateInstance() As Global.System.Data.DataTable
            Return New DokumentsDataTable()
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Friend Sub InitVars()
            Me.columnDokuments_Id = MyBase.Columns("Dokuments_Id")
            Me.columnHronoID = MyBase.Columns("HronoID")
            Me.columnHronoKontets = MyBase.Columns("HronoKontets")
            Me.columnHronoTips = MyBase.Columns("HronoTips")
            Me.columnHronoDatums = MyBase.Columns("HronoDatums")
            Me.columnHronoDocName = MyBase.Columns("HronoDocName")
            Me.columnHronoDocnr = MyBase.Columns("HronoDocnr")
            Me.columnValutaskods = MyBase.Columns("Valutaskods")
            Me.columnPamatojums = MyBase.Columns("Pamatojums")
            Me.columnDateTerm = MyBase.Columns("DateTerm")
            Me.columnGadaID = MyBase.Columns("GadaID")
            Me.columnRezerve1 = MyBase.Columns("Rezerve1")
            Me.columnRezerve2 = MyBase.Columns("Rezerve2")
            Me.columnRezerve3 = MyBase.Columns("Rezerve3")
            Me.columnSagDatums = MyBase.Columns("SagDatums")
            Me.columnProjektsID = MyBase.Columns("ProjektsID")
            Me.columnPersonalName = MyBase.Columns("PersonalName")
            Me.columnPersonalVards = MyBase.Columns("PersonalVards")
            Me.columnPersonalNmrNr = MyBase.Columns("PersonalNmrNr")
            Me.columnPersonalPvnNr = MyBase.Columns("PersonalPvnNr")
            Me.columnPersonalAdresscity = MyBase.Columns("PersonalAdresscity")
            Me.columnPersonalAdressstreet = MyBase.Columns("PersonalAdressstreet")
            Me.columnPersonalPastaindekss = MyBase.Columns("PersonalPastaindekss")
            Me.columnPersonalValstsID = MyBase.Columns("PersonalValstsID")
            Me.columnPersonalTips = MyBase.Columns("PersonalTips")
            Me.columnPersonalKonts1 = MyBase.Columns("PersonalKonts1")
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Private Sub InitClass()
            Me.columnDokuments_Id = New Global.System.Data.DataColumn("Dokuments_Id", GetType(Integer), Nothing, Global.System.Data.MappingType.Hidden)
            MyBase.Columns.Add(Me.columnDokuments_Id)
            Me.columnHronoID = New Global.System.Data.DataColumn("HronoID", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnHronoID)
            Me.columnHronoKontets = New Global.System.Data.DataColumn("HronoKontets", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnHronoKontets)
            Me.columnHronoTips = New Global.System.Data.DataColumn("HronoTips", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnHronoTips)
            Me.columnHronoDatums = New Global.System.Data.DataColumn("HronoDatums", GetType(Date), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnHronoDatums)
            Me.columnHronoDocName = New Global.System.Data.DataColumn("HronoDocName", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnHronoDocName)
            Me.columnHronoDocnr = New Global.System.Data.DataColumn("HronoDocnr", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnHronoDocnr)
            Me.columnValutaskods = New Global.System.Data.DataColumn("Valutaskods", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnValutaskods)
            Me.columnPamatojums = New Global.System.Data.DataColumn("Pamatojums", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnPamatojums)
            Me.columnDateTerm = New Global.System.Data.DataColumn("DateTerm", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnDateTerm)
            Me.columnGadaID = New Global.System.Data.DataColumn("GadaID", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnGadaID)
            Me.columnRezerve1 = New Global.System.Data.DataColumn("Rezerve1", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnRezerve1)
            Me.columnRezerve2 = New Global.System.Data.DataColumn("Rezerve2", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnRezerve2)
            Me.columnRezerve3 = New Global.System.Data.DataColumn("Rezerve3", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnRezerve3)
            Me.columnSagDatums = New Global.System.Data.DataColumn("SagDatums", GetType(Date), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnSagDatums)
            Me.columnProjektsID = New Global.System.Data.DataColumn("ProjektsID", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnProjektsID)
            Me.columnPersonalName = New Global.System.Data.DataColumn("PersonalName", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnPersonalName)
            Me.columnPersonalVards = New Global.System.Data.DataColumn("PersonalVards", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnPersonalVards)
            Me.columnPersonalNmrNr = New Global.System.Data.DataColumn("PersonalNmrNr", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnPersonalNmrNr)
            Me.columnPersonalPvnNr = New Global.System.Data.DataColumn("PersonalPvnNr", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnPersonalPvnNr)
            Me.columnPersonalAdresscity = New Global.System.Data.DataColumn("PersonalAdresscity", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnPersonalAdresscity)
            Me.columnPersonalAdressstreet = New Global.System.Data.DataColumn("PersonalAdressstreet", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnPersonalAdressstreet)
            Me.columnPersonalPastaindekss = New Global.System.Data.DataColumn("PersonalPastaindekss", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnPersonalPastaindekss)
            Me.columnPersonalValstsID = New Global.System.Data.DataColumn("PersonalValstsID", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnPersonalValstsID)
            Me.columnPersonalTips = New Global.System.Data.DataColumn("PersonalTips", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnPersonalTips)
            Me.columnPersonalKonts1 = New Global.System.Data.DataColumn("PersonalKonts1", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnPersonalKonts1)
            Me.Constraints.Add(New Global.System.Data.UniqueConstraint("Constraint1", New Global.System.Data.DataColumn() {Me.columnDokuments_Id}, true))
            Me.columnDokuments_Id.AutoIncrement = true
            Me.columnDokuments_Id.AllowDBNull = false
            Me.columnDokuments_Id.Unique = true
            Me.columnDokuments_Id.Namespace = ""
            Me.columnHronoID.DefaultValue = CType("-1",String)
            Me.columnHronoKontets.DefaultValue = CType("1",String)
            Me.columnHronoTips.DefaultValue = CType("0",String)
            Me.columnHronoDocName.DefaultValue = CType("dokuments",String)
            Me.columnHronoDocnr.DefaultValue = CType("DokNr.?",String)
            Me.columnGadaID.DefaultValue = CType("-1",String)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public Function NewDokumentsRow() As DokumentsRow
            Return CType(Me.NewRow,DokumentsRow)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Protected Overrides Function NewRowFromBuilder(ByVal builder As Global.System.Data.DataRowBuilder) As Global.System.Data.DataRow
            Return New DokumentsRow(builder)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Protected Overrides Function GetRowType() As Global.System.Type
            Return GetType(DokumentsRow)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Protected Overrides Sub OnRowChanged(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowChanged(e)
            RaiseEvent DokumentsRowChanged(Me, New DokumentsRowChangeEvent(CType(e.Row,DokumentsRow), e.Action))
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Protected Overrides Sub OnRowChanging(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowChanging(e)
            RaiseEvent DokumentsRowChanging(Me, New DokumentsRowChangeEvent(CType(e.Row,DokumentsRow), e.Action))
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Protected Overrides Sub OnRowDeleted(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowDeleted(e)
            RaiseEvent DokumentsRowDeleted(Me, New DokumentsRowChangeEvent(CType(e.Row,DokumentsRow), e.Action))
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Protected Overrides Sub OnRowDeleting(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowDeleting(e)
            RaiseEvent DokumentsRowDeleting(Me, New DokumentsRowChangeEvent(CType(e.Row,DokumentsRow), e.Action))
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public Sub RemoveDokumentsRow(ByVal row As DokumentsRow)
            Me.Rows.Remove(row)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public Shared Function GetTypedTableSchema(ByVal xs As Global.System.Xml.Schema.XmlSchemaSet) As Global.System.Xml.Schema.XmlSchemaComplexType
            Dim type As Global.System.Xml.Schema.XmlSchemaComplexType = New Global.System.Xml.Schema.XmlSchemaComplexType()
            Dim sequence As Global.System.Xml.Schema.XmlSchemaSequence = New Global.System.Xml.Schema.XmlSchemaSequence()
            Dim ds As Root = New Root()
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
            attribute2.FixedValue = "DokumentsDataTable"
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
    Partial Public Class FadrDataTable
        Inherits Global.System.Data.TypedTableBase(Of FadrRow)
        
        Private columnDokuments_Id As Global.System.Data.DataColumn
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public Sub New()
            MyBase.New
            Me.TableName = "Fadr"
            Me.BeginInit
            Me.InitClass
            Me.EndInit
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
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
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Protected Sub New(ByVal info As Global.System.Runtime.Serialization.SerializationInfo, ByVal context As Global.System.Runtime.Serialization.StreamingContext)
            MyBase.New(info, context)
            Me.InitVars
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public ReadOnly Property Dokuments_IdColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnDokuments_Id
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0"),  _
         Global.System.ComponentModel.Browsable(false)>  _
        Public ReadOnly Property Count() As Integer
            Get
                Return Me.Rows.Count
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public Default ReadOnly Property Item(ByVal index As Integer) As FadrRow
            Get
                Return CType(Me.Rows(index),FadrRow)
            End Get
        End Property
        
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public Event FadrRowChanging As FadrRowChangeEventHandler
        
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public Event FadrRowChanged As FadrRowChangeEventHandler
        
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public Event FadrRowDeleting As FadrRowChangeEventHandler
        
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public Event FadrRowDeleted As FadrRowChangeEventHandler
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public Overloads Sub AddFadrRow(ByVal row As FadrRow)
            Me.Rows.Add(row)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public Overloads Function AddFadrRow(ByVal parentDokumentsRowByDokuments_Fadr As DokumentsRow) As FadrRow
            Dim rowFadrRow As FadrRow = CType(Me.NewRow,FadrRow)
            Dim columnValuesArray() As Object = New Object(0) {}
            If (Not (parentDokumentsRowByDokuments_Fadr) Is Nothing) Then
                columnValuesArray(0) = parentDokumentsRowByDokuments_Fadr(0)
            End If
            rowFadrRow.ItemArray = columnValuesArray
            Me.Rows.Add(rowFadrRow)
            Return rowFadrRow
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public Overrides Function Clone() As Global.System.Data.DataTable
            Dim cln As FadrDataTable = CType(MyBase.Clone,FadrDataTable)
            cln.InitVars
            Return cln
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Protected Overrides Function CreateInstance() As Global.System.Data.DataTable
            Return New FadrDataTable()
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Friend Sub InitVars()
            Me.columnDokuments_Id = MyBase.Columns("Dokuments_Id")
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Private Sub InitClass()
            Me.columnDokuments_Id = New Global.System.Data.DataColumn("Dokuments_Id", GetType(Integer), Nothing, Global.System.Data.MappingType.Hidden)
            MyBase.Columns.Add(Me.columnDokuments_Id)
            Me.columnDokuments_Id.Namespace = ""
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public Function NewFadrRow() As FadrRow
            Return CType(Me.NewRow,FadrRow)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Protected Overrides Function NewRowFromBuilder(ByVal builder As Global.System.Data.DataRowBuilder) As Global.System.Data.DataRow
            Return New FadrRow(builder)
        End Function
        
    End Class
    
End Class
