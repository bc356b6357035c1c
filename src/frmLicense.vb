''' <summary>
''' Help > License Agreement. The agreement text is set in the designer; the box is read-only.
''' </summary>
Public Class frmLicense

    Private Sub frmLicense_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Nothing is selected when the form opens, so the text does not show highlighted.
        txtLicense.SelectionStart = 0
        txtLicense.SelectionLength = 0
    End Sub

    Private Sub btnClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClose.Click
        Me.Close()
    End Sub

End Class
