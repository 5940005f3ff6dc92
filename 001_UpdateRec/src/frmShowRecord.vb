''' <summary>
''' Declares the frmShowRecord class, which adds no members in this code.
''' </summary>
Public Class frmShowRecord

End Class
