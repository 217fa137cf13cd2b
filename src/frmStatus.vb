''' <summary>
''' A small progress window shown without a modal loop: the caller sets lblMessage and pb and
''' refreshes it while it works.
''' </summary>
Public Class frmStatus
End Class
