''' <summary>
''' Black form with no control box or taskbar entry, positioned manually.
''' </summary>
Public Class frmHideDesktop
End Class
