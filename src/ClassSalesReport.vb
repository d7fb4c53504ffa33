''' <summary>
''' Serializable class with no members, so instances carry no data.
''' </summary>
<Serializable()> Public Class ClassSalesReport

End Class
