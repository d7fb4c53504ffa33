''' <summary>
''' The parts of an e-invoice document (EinvoiceRoot1Model) as the GST e-invoice JSON names them.
''' Codes and texts are Strings; pins are Integers; quantities, rates and amounts are Doubles.
''' </summary>
Public Class TranDtlsModel
    ''' <summary>
    ''' BtnPrint_Click sets TaxSch, SupTyp, RegRev and IgstOnIntra; EcmGstin is left Nothing and is
    ''' written as null.
    ''' </summary>
    Public Property TaxSch As String
    Public Property SupTyp As String
    Public Property RegRev As String
    Public Property EcmGstin As String
    Public Property IgstOnIntra As String

End Class

Public Class DocDtlsModel
    Public Property Typ As String
    Public Property No As String
    ''' <summary>
    ''' Held as text; BtnPrint_Click writes it day first, as dd/MM/yyyy.
    ''' </summary>
    Public Property Dt As String

End Class

Public Class SellerDtlsModel
    Public Property Gstin As String
    Public Property LglNm As String
    Public Property TrdNm As String
    Public Property Addr1 As String
    Public Property Addr2 As String
    Public Property Loc As String
    ''' <summary>
    ''' An Integer, so it is written as a JSON number.
    ''' </summary>
    Public Property Pin As Integer
    Public Property Stcd As String
    Public Property Ph As String
    Public Property Em As String

End Class

Public Class BuyerDtlsModel
    Public Property Gstin As String
    Public Property LglNm As String
    Public Property TrdNm As String
    ''' <summary>
    ''' Filled from the by_pos column of the invoice header.
    ''' </summary>
    Public Property Pos As String
    Public Property Addr1 As String
    Public Property Addr2 As String
    Public Property Loc As String
    Public Property Pin As Integer
    Public Property Stcd As String
    Public Property Ph As String
    Public Property Em As String

End Class

''' <summary>
''' Holds the same fields as SellerDtlsModel without phone and email.
''' </summary>
Public Class ShipDtlsModel
    Public Property Gstin As String
    Public Property LglNm As String
    Public Property TrdNm As String
    Public Property Addr1 As String
    Public Property Addr2 As String
    Public Property Loc As String
    Public Property Pin As Integer
    Public Property Stcd As String

End Class

''' <summary>
''' Filled by matching property names to the item DataTable's columns, so renaming either side drops
''' that value to 0 or Nothing.
''' </summary>
Public Class ItemListModel
    Public Property SlNo As String
    Public Property PrdDesc As String
    Public Property IsServc As String
    Public Property HsnCd As String
    Public Property Barcde As String
    ''' <summary>
    ''' Quantities, rates and amounts are Doubles, so they are written as JSON numbers.
    ''' </summary>
    Public Property Qty As Double
    Public Property FreeQty As Double
    Public Property Unit As String
    Public Property UnitPrice As Double
    Public Property TotAmt As Double
    Public Property Discount As Double
    Public Property PreTaxVal As Double
    Public Property AssAmt As Double
    Public Property GstRt As Double
    Public Property IgstAmt As Double
    Public Property CgstAmt As Double
    Public Property SgstAmt As Double
    Public Property CesRt As Double
    Public Property CesAmt As Double
    Public Property CesNonAdvlAmt As Double
    Public Property StateCesRt As Double
    Public Property StateCesAmt As Double
    Public Property StateCesNonAdvlAmt As Double
    Public Property OthChrg As Double
    Public Property TotItemVal As Double

End Class
