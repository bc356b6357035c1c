''' <summary>
''' Shows help/p000.html. Callers navigate wbrHelp to the page and then show the form.
''' </summary>
Public Class frmHelp

End Class
