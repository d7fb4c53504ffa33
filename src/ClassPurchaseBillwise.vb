' Declares an empty class marked Serializable, with no members at all.
Imports System.Xml.Serialization
<Serializable()> _
Public Class ClassPurchaseBillwise

End Class
