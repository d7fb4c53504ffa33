''' <summary>
''' Marks as serializable a class that declares no members of its own.
''' </summary>
<Serializable()> Public Class ClassProductlist


End Class
