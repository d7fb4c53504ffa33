''' <summary>
''' Property holders that describe an e-invoice request. The root carries client_id, client_hash,
''' ip_addr, environment and gstin, and wraps one document in docs. That document groups
''' transaction, document, seller, buyer, value and shipping details with a list of items. A
''' serializer that uses property names as they stand would emit the snake_case root names and the
''' PascalCase document names unchanged.
''' </summary>
Public Class EinvoiceRootModel
    Public Property client_id As String
    Public Property client_hash As String
    Public Property ip_addr As String
    Public Property environment As String
    Public Property gstin As String

    Public Property docs As EinvoiceRoot1Model

End Class

Public Class EinvoiceRoot1Model

    Public Property Version As String
    Public Property Irn As String
    Public Property TranDtls As TranDtlsModel
    Public Property DocDtls As DocDtlsModel
    Public Property SellerDtls As SellerDtlsModel
    Public Property BuyerDtls As BuyerDtlsModel
    Public Property ValDtls As ValDtlsModel
    Public Property ShipDtls As ShipDtlsModel
    Public Property ItemList As List(Of ItemListModel)

End Class

''' <summary>
''' Amounts are Double, so totals such as TotInvVal carry binary floating-point rounding unless they
''' are rounded before being set.
''' </summary>
Public Class ValDtlsModel
    Public Property AssVal As Double
    Public Property CgstVal As Double
    Public Property SgstVal As Double
    Public Property IgstVal As Double
    Public Property CesVal As Double
    Public Property StCesVal As Double
    Public Property Discount As Double
    Public Property OthChrg As Double
    Public Property RndOffAmt As Double
    Public Property TotInvVal As Double
    Public Property TotInvValFc As Double

End Class

''' <summary>
''' Unlike ValDtlsModel, even the amount fields PaidAmt and PaymtDue are Strings here, so they go
''' out exactly as the code that fills them formats them.
''' </summary>
Public Class PayDtlsModel
    Public Property Nm As String
    Public Property AccDet As String
    Public Property Mode As String
    Public Property FinInsBr As String
    Public Property PayTerm As String
    Public Property PayInstr As String
    Public Property CrTrn As String
    Public Property DirDr As String
    Public Property CrDay As String
    Public Property PaidAmt As String
    Public Property PaymtDue As String

End Class

''' <summary>
''' The start and end values are plain strings, and no date format is enforced in this class.
''' </summary>
Public Class DocPerdDtlsModel
    Public Property InvStDt As String
    Public Property InvEndDt As String

End Class
