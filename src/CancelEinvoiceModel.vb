''' <summary>
''' Data-only shapes for a cancellation request: the outer object's docs property nests a
''' CancelRoot1Model carrying Reason_Code and Irn.
''' </summary>
Public Class CancelEinvoiceModel
    Public Property client_id As String
    Public Property client_hash As String
    Public Property ip_addr As String
    Public Property environment As String
    Public Property gstin As String
    Public Property docs As CancelRoot1Model
    Public Property sup_gstin As String
End Class

Public Class CancelRoot1Model
    Public Property Reason_Code As String
    Public Property Irn As String

End Class
