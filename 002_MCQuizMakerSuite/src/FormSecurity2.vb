''' <summary>
''' The security form; the registration enables Picture1 once an order number is accepted.
''' </summary>
Public Class FormSecurity2
End Class
