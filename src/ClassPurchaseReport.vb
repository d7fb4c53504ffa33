' Declares an empty serializable class with no fields or members.
Imports System.Xml.Serialization
<Serializable()> _
Public Class ClassPurchaseReport

End Class
