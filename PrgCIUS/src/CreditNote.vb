''' <summary>
''' Defines XML-serializable classes for an item, an additional property, a tax scheme and
''' allowance-charge settling accounts, each rooted in the jallanor aggregate-components namespace.
''' Children mix three namespaces: OASIS basic components for simple values, OASIS aggregate
''' components for identifications, classifications and tax totals, and jallanor for the fields
''' marked that way or left without a namespace. TypeName maps the class ItemType1 to the schema
''' type ItemType. AllowanceChargeSettlingAccountsType carries its extra properties as
''' AdditionalItemPropertyType values, while ItemType1 uses ItemPropertyType1.
''' </summary>
<System.Xml.Serialization.XmlTypeAttribute(TypeName:="ItemType", Namespace:="urn:jallanor:names:specification:ubl:schema:xsd:AggregateComponents-2"),  _
 System.Xml.Serialization.XmlRootAttribute("Item", Namespace:="urn:jallanor:names:specification:ubl:schema:xsd:AggregateComponents-2", IsNullable:=false),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.CodeDom.Compiler.GeneratedCodeAttribute("xsd", "4.0.30319.1"),  _
 System.ComponentModel.DesignerCategoryAttribute("code"),  _
 System.SerializableAttribute()>  _
Public Class ItemType1

    ''' <summary>
    ''' With no XmlElementAttribute, GoodsService is written in this type's jallanor aggregate
    ''' namespace.
    ''' </summary>
    Public GoodsService As GoodsServiceType

    ''' <summary>
    ''' Description and Name follow GoodsService on write, both in the OASIS basic-components
    ''' namespace.
    ''' </summary>
    <System.Xml.Serialization.XmlElementAttribute(Namespace:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2")>  _
    Public Description As DescriptionType

    <System.Xml.Serialization.XmlElementAttribute(Namespace:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2")>  _
    Public Name As NameType1

    ''' <summary>
    ''' The three identifications share ItemIdentificationType and differ only by element name,
    ''' which is taken from the field name, so renaming a field changes the XML it reads and writes.
    ''' </summary>
    <System.Xml.Serialization.XmlElementAttribute(Namespace:="urn:oasis:names:specification:ubl:schema:xsd:CommonAggregateComponents-2")>  _
    Public BuyersItemIdentification As ItemIdentificationType

    <System.Xml.Serialization.XmlElementAttribute(Namespace:="urn:oasis:names:specification:ubl:schema:xsd:CommonAggregateComponents-2")>  _
    Public SellersItemIdentification As ItemIdentificationType

    <System.Xml.Serialization.XmlElementAttribute(Namespace:="urn:oasis:names:specification:ubl:schema:xsd:CommonAggregateComponents-2")>  _
    Public StandardItemIdentification As ItemIdentificationType

    ''' <summary>
    ''' Being a single field rather than an array, it holds one classification.
    ''' </summary>
    <System.Xml.Serialization.XmlElementAttribute(Namespace:="urn:oasis:names:specification:ubl:schema:xsd:CommonAggregateComponents-2")>  _
    Public CommodityClassification As CommodityClassificationType

    ''' <summary>
    ''' The default namespace is this type's jallanor one, so ClassifiedTaxCategory is matched in the
    ''' extension namespace, not an OASIS one.
    ''' </summary>
    Public ClassifiedTaxCategory As TaxCategoryType1

    ''' <summary>
    ''' With no Namespace argument, the entries take the jallanor aggregate namespace. The array is
    ''' written unwrapped, one AdditionalItemProperty element per entry, and an absent list reads
    ''' back as Nothing, not an empty array.
    ''' </summary>
    <System.Xml.Serialization.XmlElementAttribute("AdditionalItemProperty")>  _
    Public AdditionalItemProperty() As ItemPropertyType1
End Class

''' <summary>
''' The element type of AllowanceChargeSettlingAccountsType.AdditionalProperty.
''' </summary>
<System.Xml.Serialization.XmlTypeAttribute(Namespace:="urn:jallanor:names:specification:ubl:schema:xsd:AggregateComponents-2"),  _
 System.Xml.Serialization.XmlRootAttribute("AdditionalProperty", Namespace:="urn:jallanor:names:specification:ubl:schema:xsd:AggregateComponents-2", IsNullable:=false),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.CodeDom.Compiler.GeneratedCodeAttribute("xsd", "4.0.30319.1"),  _
 System.ComponentModel.DesignerCategoryAttribute("code"),  _
 System.SerializableAttribute()>  _
Public Class AdditionalItemPropertyType

    ''' <summary>
    ''' Name comes before Value, both in the OASIS basic-components namespace, so a property is two
    ''' sibling elements under AdditionalProperty.
    ''' </summary>
    <System.Xml.Serialization.XmlElementAttribute(Namespace:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2")>  _
    Public Name As NameType1

    <System.Xml.Serialization.XmlElementAttribute(Namespace:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2")>  _
    Public Value As ValueType
End Class

''' <summary>
''' TypeName maps the class TaxSchemeType1 to the schema type TaxSchemeType in the jallanor namespace.
''' </summary>
<System.Xml.Serialization.XmlTypeAttribute(Namespace:="urn:jallanor:names:specification:ubl:schema:xsd:AggregateComponents-2", TypeName:="TaxSchemeType"),  _
 System.Xml.Serialization.XmlRootAttribute("TaxScheme", Namespace:="urn:jallanor:names:specification:ubl:schema:xsd:AggregateComponents-2", IsNullable:=false),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.CodeDom.Compiler.GeneratedCodeAttribute("xsd", "4.0.30319.1"),  _
 System.ComponentModel.DesignerCategoryAttribute("code"),  _
 System.SerializableAttribute()>  _
Public Class TaxSchemeType1

    ''' <summary>
    ''' Its only content is an ID. With no ID element, the object is still created and ID is
    ''' Nothing.
    ''' </summary>
    <System.Xml.Serialization.XmlElementAttribute(Namespace:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2")>  _
    Public ID As IDType
End Class

''' <summary>
''' Groups an action flag and reason with amounts, tax data and extra properties. ActionIndicator
''' and ActionReason are jallanor basic-component elements, while the numeric fields are OASIS ones.
''' </summary>
<System.Xml.Serialization.XmlTypeAttribute(Namespace:="urn:jallanor:names:specification:ubl:schema:xsd:AggregateComponents-2"),  _
 System.Xml.Serialization.XmlRootAttribute("AllowanceChargeSettlingAccounts", Namespace:="urn:jallanor:names:specification:ubl:schema:xsd:AggregateComponents-2", IsNullable:=False),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.CodeDom.Compiler.GeneratedCodeAttribute("xsd", "4.0.30319.1"),  _
 System.ComponentModel.DesignerCategoryAttribute("code"),  _
 System.SerializableAttribute()>  _
Public Class AllowanceChargeSettlingAccountsType

    <System.Xml.Serialization.XmlElementAttribute(Namespace:="urn:jallanor:names:specification:ubl:schema:xsd:BasicComponents-2")>  _
    Public ActionIndicator As ActionIndicatorType

    <System.Xml.Serialization.XmlElementAttribute(Namespace:="urn:jallanor:names:specification:ubl:schema:xsd:BasicComponents-2")>  _
    Public ActionReason As ActionReasonType

    ''' <summary>
    ''' MultiplierFactorNumeric, Amount and BaseAmount are written in that order and held
    ''' independently; nothing here computes one from the others.
    ''' </summary>
    <System.Xml.Serialization.XmlElementAttribute(Namespace:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2")>  _
    Public MultiplierFactorNumeric As MultiplierFactorNumericType

    <System.Xml.Serialization.XmlElementAttribute(Namespace:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2")>  _
    Public Amount As AmountType2

    <System.Xml.Serialization.XmlElementAttribute(Namespace:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2")>  _
    Public BaseAmount As BaseAmountType

    ''' <summary>
    ''' With no XmlElementAttribute, TaxCategory is matched in the jallanor aggregate namespace, unlike
    ''' TaxTotal below.
    ''' </summary>
    Public TaxCategory As TaxCategoryType1

    <System.Xml.Serialization.XmlElementAttribute(Namespace:="urn:oasis:names:specification:ubl:schema:xsd:CommonAggregateComponents-2")>  _
    Public TaxTotal As TaxTotalType

    ''' <summary>
    ''' Repeated AdditionalProperty elements in the jallanor aggregate namespace, each read into an
    ''' AdditionalItemPropertyType. They follow TaxTotal on write, and an empty or Nothing array
    ''' writes none.
    ''' </summary>
    <System.Xml.Serialization.XmlElementAttribute("AdditionalProperty")>  _
    Public AdditionalProperty() As AdditionalItemPropertyType
End Class
