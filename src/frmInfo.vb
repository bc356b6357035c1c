''' <summary>
''' Holds the licensee's institution. The form is never shown; the main menu and both printed
''' reports read txtInstitution.Text through the default instance.
''' </summary>
Public Class frmInfo

End Class
