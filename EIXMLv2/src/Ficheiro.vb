' Defines the object shape that XmlSerializer maps an import file onto: a Ficheiro root holding
' header values and an array of Documento, each of which holds an array of Linha. The classes
' carry no logic, and data flows one way, from the XML text through the serializer into these
' properties. The counters TotalDocumentos and TotalLinhas are stored values that nothing here
' compares with the array lengths. Element names follow property names unless an attribute
' overrides them. All three types share one XML namespace, so input elements must be in that
' namespace to bind.
Option Strict Off
Option Explicit On

Imports System.Xml.Serialization

<System.CodeDom.Compiler.GeneratedCodeAttribute("xsd", "2.0.50727.42"), _
 System.SerializableAttribute(), _
 System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=True, Namespace:="http://tempuri.org/XSDSchema1.xsd"), _
 System.ComponentModel.DesignerCategoryAttribute("code"), _
 System.Xml.Serialization.XmlRootAttribute(Namespace:="http://tempuri.org/XSDSchema1.xsd", IsNullable:=False), _
 System.Diagnostics.DebuggerStepThrough()> _
Partial Public Class Ficheiro

    ''' <summary>
    ''' Holds the date-only value exposed by Data; it stays at Date.MinValue when the file has no
    ''' Data element.
    ''' </summary>
    Private dataField As Date

    Private numeroField As Integer

    Private emissorField As String

    Private documentosField() As Documento

    Private totalDocumentosField As Integer

    ''' <summary>
    ''' DataType "date" makes the serializer read and write only the calendar date, so any time of
    ''' day set on this property is lost when the object is written back to XML.
    ''' </summary>
    <System.Xml.Serialization.XmlElementAttribute(DataType:="date")> _
    Public Property Data() As Date
        Get
            Return Me.dataField
        End Get
        Set(ByVal value As Date)
            Me.dataField = value
        End Set
    End Property

    ''' <summary>
    ''' frmImportar compares this with the number it expects and stops before registration when they
    ''' differ.
    ''' </summary>
    Public Property Numero() As Integer
        Get
            Return Me.numeroField
        End Get
        Set(ByVal value As Integer)
            Me.numeroField = value
        End Set
    End Property

    ''' <summary>
    ''' Must equal Producao, ignoring case, for frmImportar to continue; a missing element leaves
    ''' Nothing, which fails that check.
    ''' </summary>
    Public Property Emissor() As String
        Get
            Return Me.emissorField
        End Get
        Set(ByVal value As String)
            Me.emissorField = value
        End Set
    End Property

    ''' <summary>
    ''' Items are written and read as repeated Documentos elements directly inside Ficheiro, with no
    ''' wrapper element. A file with three documents therefore carries three sibling Documentos
    ''' elements, and their order in the file becomes the array order.
    ''' </summary>
    <System.Xml.Serialization.XmlElementAttribute("Documentos")> _
    Public Property Documentos() As Documento()
        Get
            Return Me.documentosField
        End Get
        Set(ByVal value As Documento())
            Me.documentosField = value
        End Set
    End Property

    ''' <summary>
    ''' Stored exactly as read; nothing in these classes checks it against Documentos.Length.
    ''' </summary>
    Public Property TotalDocumentos() As Integer
        Get
            Return Me.totalDocumentosField
        End Get
        Set(ByVal value As Integer)
            Me.totalDocumentosField = value
        End Set
    End Property
End Class

<System.Xml.Serialization.XmlTypeAttribute(Namespace:="http://tempuri.org/XSDSchema1.xsd"), _
 System.ComponentModel.DesignerCategoryAttribute("code"), _
 System.Diagnostics.DebuggerStepThroughAttribute(), _
 System.CodeDom.Compiler.GeneratedCodeAttribute("xsd", "2.0.50727.42"), _
 System.SerializableAttribute()> _
Partial Public Class Documento

    Private documentoIDField As Integer

    Private tipoField As String

    Private dataRegistoField As Date

    Private refExternaField As String

    Private linhasField() As Linha

    Private totalLinhasField As Integer

    Public Property DocumentoID() As Integer
        Get
            Return Me.documentoIDField
        End Get
        Set(ByVal value As Integer)
            Me.documentoIDField = value
        End Set
    End Property

    ''' <summary>
    ''' Every Documento must have Tipo equal to producao, ignoring case, or frmImportar reports an
    ''' error and registers nothing.
    ''' </summary>
    Public Property Tipo() As String
        Get
            Return Me.tipoField
        End Get
        Set(ByVal value As String)
            Me.tipoField = value
        End Set
    End Property

    ''' <summary>
    ''' Uses the same date-only mapping as Ficheiro.Data.
    ''' </summary>
    <System.Xml.Serialization.XmlElementAttribute(DataType:="date")> _
    Public Property DataRegisto() As Date
        Get
            Return Me.dataRegistoField
        End Get
        Set(ByVal value As Date)
            Me.dataRegistoField = value
        End Set
    End Property

    Public Property RefExterna() As String
        Get
            Return Me.refExternaField
        End Get
        Set(ByVal value As String)
            Me.refExternaField = value
        End Set
    End Property

    ''' <summary>
    ''' As with Documentos on Ficheiro, each Linha appears as a repeated Linhas element directly
    ''' inside its Documento, with no enclosing list element.
    ''' </summary>
    <System.Xml.Serialization.XmlElementAttribute("Linhas")> _
    Public Property Linhas() As Linha()
        Get
            Return Me.linhasField
        End Get
        Set(ByVal value As Linha())
            Me.linhasField = value
        End Set
    End Property

    ''' <summary>
    ''' Kept independent of Linhas.Length, in the same way as TotalDocumentos.
    ''' </summary>
    Public Property TotalLinhas() As Integer
        Get
            Return Me.totalLinhasField
        End Get
        Set(ByVal value As Integer)
            Me.totalLinhasField = value
        End Set
    End Property
End Class

<System.Xml.Serialization.XmlTypeAttribute(Namespace:="http://tempuri.org/XSDSchema1.xsd"), _
 System.ComponentModel.DesignerCategoryAttribute("code"), _
 System.Diagnostics.DebuggerStepThroughAttribute(), _
 System.CodeDom.Compiler.GeneratedCodeAttribute("xsd", "2.0.50727.42"), _
 System.SerializableAttribute()> _
Partial Public Class Linha

    Private linhaIDField As Integer

    Private linhaProcIDField As Integer

    Private statusLinProcField As Integer

    Private produtoREFField As String

    ''' <summary>
    ''' Qt, CustoU, CustoPUC and QtE are Double. The serializer parses them with culture-independent
    ''' XML number rules, so decimals must use a period whatever the machine's regional settings.
    ''' </summary>
    Private qtField As Double

    Private custoUField As Double

    Private custoPUCField As Double

    Private unidadeField As String

    ''' <summary>
    ''' Backing value for DataEntrega; it remains Date.MinValue when the element is absent.
    ''' </summary>
    Private dataEntregaField As Date

    Private qteField As Double

    Public Property LinhaID() As Integer
        Get
            Return Me.linhaIDField
        End Get
        Set(ByVal value As Integer)
            Me.linhaIDField = value
        End Set
    End Property

    Public Property LinhaProcID() As Integer
        Get
            Return Me.linhaProcIDField
        End Get
        Set(ByVal value As Integer)
            Me.linhaProcIDField = value
        End Set
    End Property

    Public Property StatusLinProc() As Integer
        Get
            Return Me.statusLinProcField
        End Get
        Set(ByVal value As Integer)
            Me.statusLinProcField = value
        End Set
    End Property

    Public Property ProdutoREF() As String
        Get
            Return Me.produtoREFField
        End Get
        Set(ByVal value As String)
            Me.produtoREFField = value
        End Set
    End Property

    Public Property Qt() As Double
        Get
            Return Me.qtField
        End Get
        Set(ByVal value As Double)
            Me.qtField = value
        End Set
    End Property

    Public Property CustoU() As Double
        Get
            Return Me.custoUField
        End Get
        Set(ByVal value As Double)
            Me.custoUField = value
        End Set
    End Property

    Public Property CustoPUC() As Double
        Get
            Return Me.custoPUCField
        End Get
        Set(ByVal value As Double)
            Me.custoPUCField = value
        End Set
    End Property

    Public Property Unidade() As String
        Get
            Return Me.unidadeField
        End Get
        Set(ByVal value As String)
            Me.unidadeField = value
        End Set
    End Property

    ''' <summary>
    ''' Maps like Ficheiro.Data and keeps only the calendar date.
    ''' </summary>
    <System.Xml.Serialization.XmlElementAttribute(DataType:="date")> _
    Public Property DataEntrega() As Date
        Get
            Return Me.dataEntregaField
        End Get
        Set(ByVal value As Date)
            Me.dataEntregaField = value
        End Set
    End Property

    Public Property QtE() As Double
        Get
            Return Me.qteField
        End Get
        Set(ByVal value As Double)
            Me.qteField = value
        End Set
    End Property

    ''' <summary>
    ''' XmlSerializer needs a public parameterless constructor to create each Linha while reading.
    ''' The other two classes rely on the implicit default constructor Visual Basic supplies.
    ''' </summary>
    Public Sub New()
        MyBase.New()
    End Sub

End Class
