''' <summary>
''' Property holders for e-invoice replies. EinvoiceResultModel carries a Status and Data string,
''' the error model lists code and message pairs, and the info model holds entries whose Desc groups
''' acknowledgement, Irn, signed QR code and signed invoice, and EWB fields. None of these classes
''' has any behaviour.
''' </summary>
Public Class EinvoiceResultModel
    Public Property Status As String
    Public Property Data As String

End Class

Public Class EInvoiceResultDataModel
    Public Property Data As String
End Class

Public Class EInvoiceErrorResultModel
    Public Property ErrorDetails As List(Of EInvoiceErrorList)
End Class

Public Class EInvoiceErrorList
    Public Property ErrorCode As String
    Public Property ErrorMessage As String
End Class

Public Class EInvoiceInfoResultModel
    Public Property InfoDtls As List(Of InfoListData)
End Class

Public Class InfoListData
    Public Property InfCd As String
    Public Property Desc As EinvoiceResultData
End Class

''' <summary>
''' Every field is a String, including AckDt, EwbDt and EwbValidTill, so dates keep the text they
''' arrived with and need parsing before any date arithmetic.
''' </summary>
Public Class EinvoiceResultData
    Public Property AckNo As String
    Public Property SignedQRCode As String
    Public Property SignedInvoice As String
    Public Property Irn As String
    Public Property AckDt As String

    Public Property Status As String
    Public Property ACT As String
    'EWB Info
    Public Property EwbNo As String
    Public Property EwbDt As String
    Public Property EwbValidTill As String
    Public Property Remarks As String

End Class
