''' <summary>
''' Chooses the sections that Export to Text writes; OK and Cancel end the dialog through
''' DialogResult.
''' </summary>
Public Class frmExportOptions
End Class
