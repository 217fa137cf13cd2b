''' <summary>
''' Asks for the registration details sent with a request for another activation; OK and Cancel
''' end the dialog through DialogResult.
''' </summary>
Public Class frmActivationRequest
End Class
