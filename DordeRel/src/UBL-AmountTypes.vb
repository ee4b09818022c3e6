''' <summary>
''' The cbc amount elements; each adds nothing to AmountType1 but its cbc element and type name,
''' and AmountType1's XmlInclude list names it.
''' </summary>
<Serializable(), XmlType([Namespace]:=Cbc), XmlRoot("AdvertisementAmount", [Namespace]:=Cbc, IsNullable:=False)> _
Public Class AdvertisementAmountType
    Inherits AmountType1
End Class

''' <summary>
''' In a UBL LegalMonetaryTotal this is the sum of document-level allowances, which lowers
''' TaxExclusiveAmount: lines of 100.00, allowances of 5.00 and charges of 2.00 give 97.00.
''' </summary>
<Serializable(), XmlType([Namespace]:=Cbc), XmlRoot("AllowanceTotalAmount", [Namespace]:=Cbc, IsNullable:=False)> _
Public Class AllowanceTotalAmountType
    Inherits AmountType1
End Class

<Serializable(), XmlType([Namespace]:=Cbc), XmlRoot("AnnualAverageAmount", [Namespace]:=Cbc, IsNullable:=False)> _
Public Class AnnualAverageAmountType
    Inherits AmountType1
End Class

<Serializable(), XmlType([Namespace]:=Cbc), XmlRoot("AverageAmount", [Namespace]:=Cbc, IsNullable:=False)> _
Public Class AverageAmountType
    Inherits AmountType1
End Class

<Serializable(), XmlType([Namespace]:=Cbc), XmlRoot("AverageSubsequentContractAmount", [Namespace]:=Cbc, IsNullable:=False)> _
Public Class AverageSubsequentContractAmountType
    Inherits AmountType1
End Class

<Serializable(), XmlType([Namespace]:=Cbc), XmlRoot("BalanceAmount", [Namespace]:=Cbc, IsNullable:=False)> _
Public Class BalanceAmountType
    Inherits AmountType1
End Class

''' <summary>
''' In a UBL AllowanceCharge, BaseAmount is what the multiplier factor applies to: a 5% allowance on
''' a base of 100.00 gives an Amount of 5.00.
''' </summary>
<Serializable(), XmlType([Namespace]:=Cbc), XmlRoot("BaseAmount", [Namespace]:=Cbc, IsNullable:=False)> _
Public Class BaseAmountType
    Inherits AmountType1
End Class

<Serializable(), XmlType([Namespace]:=Cbc), XmlRoot("CallBaseAmount", [Namespace]:=Cbc, IsNullable:=False)> _
Public Class CallBaseAmountType
    Inherits AmountType1
End Class

<Serializable(), XmlType([Namespace]:=Cbc), XmlRoot("CallExtensionAmount", [Namespace]:=Cbc, IsNullable:=False)> _
Public Class CallExtensionAmountType
    Inherits AmountType1
End Class

''' <summary>
''' The counterpart of AllowanceTotalAmount: document-level charges, added when TaxExclusiveAmount
''' is worked out.
''' </summary>
<Serializable(), XmlType([Namespace]:=Cbc), XmlRoot("ChargeTotalAmount", [Namespace]:=Cbc, IsNullable:=False)> _
Public Class ChargeTotalAmountType
    Inherits AmountType1
End Class

<Serializable(), XmlType([Namespace]:=Cbc), XmlRoot("CorporateStockAmount", [Namespace]:=Cbc, IsNullable:=False)> _
Public Class CorporateStockAmountType
    Inherits AmountType1
End Class

<Serializable(), XmlType([Namespace]:=Cbc), XmlRoot("CorrectionAmount", [Namespace]:=Cbc, IsNullable:=False)> _
Public Class CorrectionAmountType
    Inherits AmountType1
End Class

''' <summary>
''' XmlType gives no TypeName, so the class name itself is the XML type name written in xsi:type;
''' renaming any class here changes both what is written and what an existing document must say to
''' be read back.
''' </summary>
<Serializable(), XmlType([Namespace]:=Cbc), XmlRoot("CorrectionUnitAmount", [Namespace]:=Cbc, IsNullable:=False)> _
Public Class CorrectionUnitAmountType
    Inherits AmountType1
End Class

<Serializable(), XmlType([Namespace]:=Cbc), XmlRoot("CreditLineAmount", [Namespace]:=Cbc, IsNullable:=False)> _
Public Class CreditLineAmountType
    Inherits AmountType1
End Class

<Serializable(), XmlType([Namespace]:=Cbc), XmlRoot("DebitLineAmount", [Namespace]:=Cbc, IsNullable:=False)> _
Public Class DebitLineAmountType
    Inherits AmountType1
End Class

<Serializable(), XmlType([Namespace]:=Cbc), XmlRoot("DeclaredCarriageValueAmount", [Namespace]:=Cbc, IsNullable:=False)> _
Public Class DeclaredCarriageValueAmountType
    Inherits AmountType1
End Class

''' <summary>
''' The XmlRoot element name is used only when an instance is serialized on its own as the document
''' root; as a field of another class, the field's XmlElement name or the field name is written
''' instead.
''' </summary>
<Serializable(), XmlType([Namespace]:=Cbc), XmlRoot("DeclaredCustomsValueAmount", [Namespace]:=Cbc, IsNullable:=False)> _
Public Class DeclaredCustomsValueAmountType
    Inherits AmountType1
End Class

<Serializable(), XmlType([Namespace]:=Cbc), XmlRoot("DeclaredForCarriageValueAmount", [Namespace]:=Cbc, IsNullable:=False)> _
Public Class DeclaredForCarriageValueAmountType
    Inherits AmountType1
End Class

<Serializable(), XmlType([Namespace]:=Cbc), XmlRoot("DeclaredStatisticsValueAmount", [Namespace]:=Cbc, IsNullable:=False)> _
Public Class DeclaredStatisticsValueAmountType
    Inherits AmountType1
End Class

<Serializable(), XmlType([Namespace]:=Cbc), XmlRoot("DocumentationFeeAmount", [Namespace]:=Cbc, IsNullable:=False)> _
Public Class DocumentationFeeAmountType
    Inherits AmountType1
End Class

<Serializable(), XmlType([Namespace]:=Cbc), XmlRoot("EstimatedAmount", [Namespace]:=Cbc, IsNullable:=False)> _
Public Class EstimatedAmountType
    Inherits AmountType1
End Class

<Serializable(), XmlType([Namespace]:=Cbc), XmlRoot("EstimatedOverallContractAmount", [Namespace]:=Cbc, IsNullable:=False)> _
Public Class EstimatedOverallContractAmountType
    Inherits AmountType1
End Class

<Serializable(), XmlType([Namespace]:=Cbc), XmlRoot("FaceValueAmount", [Namespace]:=Cbc, IsNullable:=False)> _
Public Class FaceValueAmountType
    Inherits AmountType1
End Class

<Serializable(), XmlType([Namespace]:=Cbc), XmlRoot("FeeAmount", [Namespace]:=Cbc, IsNullable:=False)> _
Public Class FeeAmountType
    Inherits AmountType1
End Class

''' <summary>
''' Serializable matters only to runtime binary serialization; XmlSerializer ignores it and needs
''' only the public parameterless constructor each of these classes gets implicitly.
''' </summary>
<Serializable(), XmlType([Namespace]:=Cbc), XmlRoot("FreeOnBoardValueAmount", [Namespace]:=Cbc, IsNullable:=False)> _
Public Class FreeOnBoardValueAmountType
    Inherits AmountType1
End Class

<Serializable(), XmlType([Namespace]:=Cbc), XmlRoot("HigherTenderAmount", [Namespace]:=Cbc, IsNullable:=False)> _
Public Class HigherTenderAmountType
    Inherits AmountType1
End Class

<Serializable(), XmlType([Namespace]:=Cbc), XmlRoot("InsurancePremiumAmount", [Namespace]:=Cbc, IsNullable:=False)> _
Public Class InsurancePremiumAmountType
    Inherits AmountType1
End Class

<Serializable(), XmlType([Namespace]:=Cbc), XmlRoot("InventoryValueAmount", [Namespace]:=Cbc, IsNullable:=False)> _
Public Class InventoryValueAmountType
    Inherits AmountType1
End Class

<Serializable(), XmlType([Namespace]:=Cbc), XmlRoot("LiabilityAmount", [Namespace]:=Cbc, IsNullable:=False)> _
Public Class LiabilityAmountType
    Inherits AmountType1
End Class

''' <summary>
''' On an invoice line this is the line's net amount, and in LegalMonetaryTotal it is the sum of
''' those: lines of 60.00 and 40.00 give 100.00.
''' </summary>
<Serializable(), XmlType([Namespace]:=Cbc), XmlRoot("LineExtensionAmount", [Namespace]:=Cbc, IsNullable:=False)> _
Public Class LineExtensionAmountType
    Inherits AmountType1
End Class

<Serializable(), XmlType([Namespace]:=Cbc), XmlRoot("LowerTenderAmount", [Namespace]:=Cbc, IsNullable:=False)> _
Public Class LowerTenderAmountType
    Inherits AmountType1
End Class

<Serializable(), XmlType([Namespace]:=Cbc), XmlRoot("MarketValueAmount", [Namespace]:=Cbc, IsNullable:=False)> _
Public Class MarketValueAmountType
    Inherits AmountType1
End Class

<Serializable(), XmlType([Namespace]:=Cbc), XmlRoot("MaximumAdvertisementAmount", [Namespace]:=Cbc, IsNullable:=False)> _
Public Class MaximumAdvertisementAmountType
    Inherits AmountType1
End Class

<Serializable(), XmlType([Namespace]:=Cbc), XmlRoot("MaximumAmount", [Namespace]:=Cbc, IsNullable:=False)> _
Public Class MaximumAmountType
    Inherits AmountType1
End Class

<Serializable(), XmlType([Namespace]:=Cbc), XmlRoot("MaximumPaidAmount", [Namespace]:=Cbc, IsNullable:=False)> _
Public Class MaximumPaidAmountType
    Inherits AmountType1
End Class

<Serializable(), XmlType([Namespace]:=Cbc), XmlRoot("MinimumAmount", [Namespace]:=Cbc, IsNullable:=False)> _
Public Class MinimumAmountType
    Inherits AmountType1
End Class

<Serializable(), XmlType([Namespace]:=Cbc), XmlRoot("PaidAmount", [Namespace]:=Cbc, IsNullable:=False)> _
Public Class PaidAmountType
    Inherits AmountType1
End Class

<Serializable(), XmlType([Namespace]:=Cbc), XmlRoot("PartyCapacityAmount", [Namespace]:=Cbc, IsNullable:=False)> _
Public Class PartyCapacityAmountType
    Inherits AmountType1
End Class

<Serializable(), XmlType([Namespace]:=Cbc), XmlRoot("PayableAlternativeAmount", [Namespace]:=Cbc, IsNullable:=False)> _
Public Class PayableAlternativeAmountType
    Inherits AmountType1
End Class

''' <summary>
''' The amount due is TaxInclusiveAmount minus PrepaidAmount plus PayableRoundingAmount, so 119.31 -
''' 20.00 - 0.01 gives 99.30.
''' </summary>
<Serializable(), XmlType([Namespace]:=Cbc), XmlRoot("PayableAmount", [Namespace]:=Cbc, IsNullable:=False)> _
Public Class PayableAmountType
    Inherits AmountType1
End Class

''' <summary>
''' This is added to the amount due and may be negative, as the -0.01 above shows.
''' </summary>
<Serializable(), XmlType([Namespace]:=Cbc), XmlRoot("PayableRoundingAmount", [Namespace]:=Cbc, IsNullable:=False)> _
Public Class PayableRoundingAmountType
    Inherits AmountType1
End Class

<Serializable(), XmlType([Namespace]:=Cbc), XmlRoot("PenaltyAmount", [Namespace]:=Cbc, IsNullable:=False)> _
Public Class PenaltyAmountType
    Inherits AmountType1
End Class

<Serializable(), XmlType([Namespace]:=Cbc), XmlRoot("PerUnitAmount", [Namespace]:=Cbc, IsNullable:=False)> _
Public Class PerUnitAmountType
    Inherits AmountType1
End Class

''' <summary>
''' Amounts already paid; they are taken off TaxInclusiveAmount to reach PayableAmount.
''' </summary>
<Serializable(), XmlType([Namespace]:=Cbc), XmlRoot("PrepaidAmount", [Namespace]:=Cbc, IsNullable:=False)> _
Public Class PrepaidAmountType
    Inherits AmountType1
End Class

''' <summary>
''' The net unit price: three units at 20.00 give a line LineExtensionAmount of 60.00 when the
''' price's base quantity is one.
''' </summary>
<Serializable(), XmlType([Namespace]:=Cbc), XmlRoot("PriceAmount", [Namespace]:=Cbc, IsNullable:=False)> _
Public Class PriceAmountType
    Inherits AmountType1
End Class

<Serializable(), XmlType([Namespace]:=Cbc), XmlRoot("RequiredFeeAmount", [Namespace]:=Cbc, IsNullable:=False)> _
Public Class RequiredFeeAmountType
    Inherits AmountType1
End Class

''' <summary>
''' In UBL this belongs to TaxTotal, where it rounds the tax amount, and it is separate from
''' PayableRoundingAmount in LegalMonetaryTotal.
''' </summary>
<Serializable(), XmlType([Namespace]:=Cbc), XmlRoot("RoundingAmount", [Namespace]:=Cbc, IsNullable:=False)> _
Public Class RoundingAmountType
    Inherits AmountType1
End Class

<Serializable(), XmlType([Namespace]:=Cbc), XmlRoot("SettlementDiscountAmount", [Namespace]:=Cbc, IsNullable:=False)> _
Public Class SettlementDiscountAmountType
    Inherits AmountType1
End Class

''' <summary>
''' In UBL, TaxAmount appears both in TaxTotal and in each TaxSubtotal, and the subtotals' amounts
''' add up to the total's.
''' </summary>
<Serializable(), XmlType([Namespace]:=Cbc), XmlRoot("TaxAmount", [Namespace]:=Cbc, IsNullable:=False)> _
Public Class TaxAmountType
    Inherits AmountType1
End Class

<Serializable(), XmlType([Namespace]:=Cbc), XmlRoot("TaxEnergyAmount", [Namespace]:=Cbc, IsNullable:=False)> _
Public Class TaxEnergyAmountType
    Inherits AmountType1
End Class

<Serializable(), XmlType([Namespace]:=Cbc), XmlRoot("TaxEnergyBalanceAmount", [Namespace]:=Cbc, IsNullable:=False)> _
Public Class TaxEnergyBalanceAmountType
    Inherits AmountType1
End Class

<Serializable(), XmlType([Namespace]:=Cbc), XmlRoot("TaxEnergyOnAccountAmount", [Namespace]:=Cbc, IsNullable:=False)> _
Public Class TaxEnergyOnAccountAmountType
    Inherits AmountType1
End Class

''' <summary>
''' LineExtensionAmount minus AllowanceTotalAmount plus ChargeTotalAmount: 100.00 - 5.00 + 2.00
''' gives 97.00.
''' </summary>
<Serializable(), XmlType([Namespace]:=Cbc), XmlRoot("TaxExclusiveAmount", [Namespace]:=Cbc, IsNullable:=False)> _
Public Class TaxExclusiveAmountType
    Inherits AmountType1
End Class

''' <summary>
''' TaxExclusiveAmount plus the tax total: 97.00 at 23% gives 22.31 of VAT, the same figure
''' ModBase.CalculoIva(False, 97.00, 0.23, 2) returns, and 119.31 in all.
''' </summary>
<Serializable(), XmlType([Namespace]:=Cbc), XmlRoot("TaxInclusiveAmount", [Namespace]:=Cbc, IsNullable:=False)> _
Public Class TaxInclusiveAmountType
    Inherits AmountType1
End Class

''' <summary>
''' The base of one TaxSubtotal, one per tax category and rate; with a single 23% rate it equals
''' TaxExclusiveAmount, 97.00.
''' </summary>
<Serializable(), XmlType([Namespace]:=Cbc), XmlRoot("TaxableAmount", [Namespace]:=Cbc, IsNullable:=False)> _
Public Class TaxableAmountType
    Inherits AmountType1
End Class

<Serializable(), XmlType([Namespace]:=Cbc), XmlRoot("ThresholdAmount", [Namespace]:=Cbc, IsNullable:=False)> _
Public Class ThresholdAmountType
    Inherits AmountType1
End Class

<Serializable(), XmlType([Namespace]:=Cbc), XmlRoot("TotalAmount", [Namespace]:=Cbc, IsNullable:=False)> _
Public Class TotalAmountType
    Inherits AmountType1
End Class

<Serializable(), XmlType([Namespace]:=Cbc), XmlRoot("TotalBalanceAmount", [Namespace]:=Cbc, IsNullable:=False)> _
Public Class TotalBalanceAmountType
    Inherits AmountType1
End Class

<Serializable(), XmlType([Namespace]:=Cbc), XmlRoot("TotalCreditAmount", [Namespace]:=Cbc, IsNullable:=False)> _
Public Class TotalCreditAmountType
    Inherits AmountType1
End Class

<Serializable(), XmlType([Namespace]:=Cbc), XmlRoot("TotalDebitAmount", [Namespace]:=Cbc, IsNullable:=False)> _
Public Class TotalDebitAmountType
    Inherits AmountType1
End Class

<Serializable(), XmlType([Namespace]:=Cbc), XmlRoot("TotalInvoiceAmount", [Namespace]:=Cbc, IsNullable:=False)> _
Public Class TotalInvoiceAmountType
    Inherits AmountType1
End Class

<Serializable(), XmlType([Namespace]:=Cbc), XmlRoot("TotalPaymentAmount", [Namespace]:=Cbc, IsNullable:=False)> _
Public Class TotalPaymentAmountType
    Inherits AmountType1
End Class

''' <summary>
''' XmlSerializer rejects two classes with the same type name in the same namespace when it builds
''' its mappings, so a new amount class here needs a name not already used in Cbc.
''' </summary>
<Serializable(), XmlType([Namespace]:=Cbc), XmlRoot("TotalTaskAmount", [Namespace]:=Cbc, IsNullable:=False)> _
Public Class TotalTaskAmountType
    Inherits AmountType1
End Class

<Serializable(), XmlType([Namespace]:=Cbc), XmlRoot("TotalTaxAmount", [Namespace]:=Cbc, IsNullable:=False)> _
Public Class TotalTaxAmountType
    Inherits AmountType1
End Class

<Serializable(), XmlType([Namespace]:=Cbc), XmlRoot("TransactionCurrencyTaxAmount", [Namespace]:=Cbc, IsNullable:=False)> _
Public Class TransactionCurrencyTaxAmountType
    Inherits AmountType1
End Class

''' <summary>
''' Adding an amount element takes a class like these plus an entry in AmountType1's XmlInclude
''' list; without that entry, XmlSerializer cannot write or read it through a field declared as
''' AmountType1.
''' </summary>
<Serializable(), XmlType([Namespace]:=Cbc), XmlRoot("ValueAmount", [Namespace]:=Cbc, IsNullable:=False)> _
Public Class ValueAmountType
    Inherits AmountType1
End Class
