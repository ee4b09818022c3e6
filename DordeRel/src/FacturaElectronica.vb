Option Strict On
Option Explicit On


'''<remarks/>
<System.CodeDom.Compiler.GeneratedCodeAttribute("xsd", "4.0.30319.1"),  _
 System.SerializableAttribute(),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.ComponentModel.DesignerCategoryAttribute("code"),  _
 System.Xml.Serialization.XmlTypeAttribute(Namespace:="urn:jallanor:names:specification:ubl:schema:xsd:AggregateComponents-2"),  _
 System.Xml.Serialization.XmlRootAttribute("CommitmentReference", Namespace:="urn:jallanor:names:specification:ubl:schema:xsd:AggregateComponents-2", IsNullable:=false)> _
Public Class CommitmentReferenceType

    '''<remarks/>
    <System.Xml.Serialization.XmlElementAttribute(Namespace:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2")> _
    Public ID As IDType

End Class

'''<remarks/>
<System.CodeDom.Compiler.GeneratedCodeAttribute("xsd", "4.0.30319.1"),  _
 System.SerializableAttribute(),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.ComponentModel.DesignerCategoryAttribute("code"),  _
 System.Xml.Serialization.XmlTypeAttribute(Namespace:="urn:jallanor:names:specification:ubl:schema:xsd:AggregateComponents-2"),  _
 System.Xml.Serialization.XmlRootAttribute("CommitmentLineReference", Namespace:="urn:jallanor:names:specification:ubl:schema:xsd:AggregateComponents-2", IsNullable:=false)> _
Public Class CommitmentLineReferenceType

    '''<remarks/>
    Public CommitmentReference As CommitmentReferenceType

    '''<remarks/>
    <System.Xml.Serialization.XmlElementAttribute(Namespace:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2")> _
    Public LineID As LineIDType

End Class

'''<remarks/>
<System.CodeDom.Compiler.GeneratedCodeAttribute("xsd", "4.0.30319.1"),  _
 System.SerializableAttribute(),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.ComponentModel.DesignerCategoryAttribute("code"),  _
 System.Xml.Serialization.XmlTypeAttribute(Namespace:="urn:jallanor:names:specification:ubl:schema:xsd:AggregateComponents-2"),  _
 System.Xml.Serialization.XmlRootAttribute("ConsentDisclaimer", Namespace:="urn:jallanor:names:specification:ubl:schema:xsd:AggregateComponents-2", IsNullable:=false)> _
Public Class ConsentDisclaimerType

    '''<remarks/>
    <System.Xml.Serialization.XmlElementAttribute(Namespace:="urn:jallanor:names:specification:ubl:schema:xsd:BasicComponents-2")> _
    Public ConsentIndicator As ConsentIndicatorType

    '''<remarks/>
    <System.Xml.Serialization.XmlElementAttribute(Namespace:="urn:jallanor:names:specification:ubl:schema:xsd:BasicComponents-2")> _
    Public ConsentDisclaimerText As ConsentDisclaimerTextType

End Class

'''<remarks/>
<System.CodeDom.Compiler.GeneratedCodeAttribute("xsd", "4.0.30319.1"),  _
 System.SerializableAttribute(),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.ComponentModel.DesignerCategoryAttribute("code"),  _
 System.Xml.Serialization.XmlTypeAttribute(Namespace:="urn:jallanor:names:specification:ubl:schema:xsd:AggregateComponents-2"),  _
 System.Xml.Serialization.XmlRootAttribute("FrameworkAgreementReference", Namespace:="urn:jallanor:names:specification:ubl:schema:xsd:AggregateComponents-2", IsNullable:=false)> _
Public Class FrameworkAgreementReferenceType

    '''<remarks/>
    <System.Xml.Serialization.XmlElementAttribute(Namespace:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2")> _
    Public ID As IDType

End Class

'''<remarks/>
<System.CodeDom.Compiler.GeneratedCodeAttribute("xsd", "4.0.30319.1"),  _
 System.SerializableAttribute(),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.ComponentModel.DesignerCategoryAttribute("code"),  _
 System.Xml.Serialization.XmlTypeAttribute(Namespace:="urn:jallanor:names:specification:ubl:schema:xsd:AggregateComponents-2"),  _
 System.Xml.Serialization.XmlRootAttribute("GoodsService", Namespace:="urn:jallanor:names:specification:ubl:schema:xsd:AggregateComponents-2", IsNullable:=false)> _
Public Class GoodsServiceType

    '''<remarks/>
    <System.Xml.Serialization.XmlElementAttribute(Namespace:="urn:jallanor:names:specification:ubl:schema:xsd:BasicComponents-2")> _
    Public GoodsIndicator As GoodsIndicatorType

    '''<remarks/>
    <System.Xml.Serialization.XmlElementAttribute(Namespace:="urn:jallanor:names:specification:ubl:schema:xsd:BasicComponents-2")> _
    Public ServiceConfirmation As ServiceConfirmationType

End Class

'''<remarks/>
<System.CodeDom.Compiler.GeneratedCodeAttribute("xsd", "4.0.30319.1"),  _
 System.SerializableAttribute(),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.ComponentModel.DesignerCategoryAttribute("code"),  _
 System.Xml.Serialization.XmlTypeAttribute(Namespace:="urn:jallanor:names:specification:ubl:schema:xsd:AggregateComponents-2"),  _
 System.Xml.Serialization.XmlRootAttribute("AllowanceChargeSettlingAccounts", Namespace:="urn:jallanor:names:specification:ubl:schema:xsd:AggregateComponents-2", IsNullable:=false)> _
Public Class AllowanceChargeSettlingAccountsType

    '''<remarks/>
    <System.Xml.Serialization.XmlElementAttribute(Namespace:="urn:jallanor:names:specification:ubl:schema:xsd:BasicComponents-2")> _
    Public ActionIndicator As ActionIndicatorType

    '''<remarks/>
    <System.Xml.Serialization.XmlElementAttribute(Namespace:="urn:jallanor:names:specification:ubl:schema:xsd:BasicComponents-2")> _
    Public ActionReason As ActionReasonType

    '''<remarks/>
    <System.Xml.Serialization.XmlElementAttribute(Namespace:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2")> _
    Public MultiplierFactorNumeric As MultiplierFactorNumericType

    '''<remarks/>
    <System.Xml.Serialization.XmlElementAttribute(Namespace:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2")> _
    Public Amount As AmountType2

    '''<remarks/>
    <System.Xml.Serialization.XmlElementAttribute(Namespace:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2")> _
    Public BaseAmount As BaseAmountType

    '''<remarks/>
    Public TaxCategory As TaxCategoryType1

    '''<remarks/>
    <System.Xml.Serialization.XmlElementAttribute(Namespace:="urn:oasis:names:specification:ubl:schema:xsd:CommonAggregateComponents-2")> _
    Public TaxTotal As TaxTotalType

    '''<remarks/>
    <System.Xml.Serialization.XmlElementAttribute("AdditionalProperty")> _
    Public AdditionalProperty() As AdditionalItemPropertyType

End Class

'''<remarks/>
<System.CodeDom.Compiler.GeneratedCodeAttribute("xsd", "4.0.30319.1"),  _
 System.SerializableAttribute(),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.ComponentModel.DesignerCategoryAttribute("code"),  _
 System.Xml.Serialization.XmlTypeAttribute([TypeName]:="TaxSchemeType", Namespace:="urn:jallanor:names:specification:ubl:schema:xsd:AggregateComponents-2"),  _
 System.Xml.Serialization.XmlRootAttribute("TaxScheme", Namespace:="urn:jallanor:names:specification:ubl:schema:xsd:AggregateComponents-2", IsNullable:=false)> _
Public Class TaxSchemeType1

    '''<remarks/>
    <System.Xml.Serialization.XmlElementAttribute(Namespace:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2")> _
    Public ID As IDType

End Class

'''<remarks/>
<System.CodeDom.Compiler.GeneratedCodeAttribute("xsd", "4.0.30319.1"),  _
 System.SerializableAttribute(),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.ComponentModel.DesignerCategoryAttribute("code"),  _
 System.Xml.Serialization.XmlTypeAttribute(Namespace:="urn:jallanor:names:specification:ubl:schema:xsd:AggregateComponents-2"),  _
 System.Xml.Serialization.XmlRootAttribute("AdditionalProperty", Namespace:="urn:jallanor:names:specification:ubl:schema:xsd:AggregateComponents-2", IsNullable:=false)> _
Public Class AdditionalItemPropertyType

    '''<remarks/>
    <System.Xml.Serialization.XmlElementAttribute(Namespace:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2")> _
    Public Name As NameType1

    '''<remarks/>
    <System.Xml.Serialization.XmlElementAttribute(Namespace:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2")> _
    Public Value As ValueType1

End Class

'''<remarks/>
<System.CodeDom.Compiler.GeneratedCodeAttribute("xsd", "4.0.30319.1"),  _
 System.SerializableAttribute(),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.ComponentModel.DesignerCategoryAttribute("code"),  _
 System.Xml.Serialization.XmlTypeAttribute([TypeName]:="ItemType", Namespace:="urn:jallanor:names:specification:ubl:schema:xsd:AggregateComponents-2"),  _
 System.Xml.Serialization.XmlRootAttribute("Item", Namespace:="urn:jallanor:names:specification:ubl:schema:xsd:AggregateComponents-2", IsNullable:=false)> _
Public Class ItemType1

    '''<remarks/>
    Public GoodsService As GoodsServiceType

    '''<remarks/>
    <System.Xml.Serialization.XmlElementAttribute(Namespace:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2")> _
    Public Description As DescriptionType

    '''<remarks/>
    <System.Xml.Serialization.XmlElementAttribute(Namespace:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2")> _
    Public Name As NameType1

    '''<remarks/>
    <System.Xml.Serialization.XmlElementAttribute(Namespace:="urn:oasis:names:specification:ubl:schema:xsd:CommonAggregateComponents-2")> _
    Public BuyersItemIdentification As ItemIdentificationType

    '''<remarks/>
    <System.Xml.Serialization.XmlElementAttribute(Namespace:="urn:oasis:names:specification:ubl:schema:xsd:CommonAggregateComponents-2")> _
    Public SellersItemIdentification As ItemIdentificationType

    '''<remarks/>
    <System.Xml.Serialization.XmlElementAttribute(Namespace:="urn:oasis:names:specification:ubl:schema:xsd:CommonAggregateComponents-2")> _
    Public StandardItemIdentification As ItemIdentificationType

    '''<remarks/>
    <System.Xml.Serialization.XmlElementAttribute(Namespace:="urn:oasis:names:specification:ubl:schema:xsd:CommonAggregateComponents-2")> _
    Public CommodityClassification As CommodityClassificationType

    '''<remarks/>
    Public ClassifiedTaxCategory As TaxCategoryType1

    '''<remarks/>
    <System.Xml.Serialization.XmlElementAttribute("AdditionalItemProperty")> _
    Public AdditionalItemProperty() As ItemPropertyType1

End Class
