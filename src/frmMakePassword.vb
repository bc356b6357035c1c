Imports System.Security.Cryptography

''' <summary>
''' Makes a random password of letters and digits of the chosen length. Each click makes a new
''' one; the box is read-only so the user can select and copy it.
''' </summary>
Public Class frmMakePassword

    Private Const PasswordChars As String = _
        "abcdefghijklmnopqrstuvwxyzABCDEFGHIJKLMNOPQRSTUVWXYZ0123456789"

    'Expression to make a random password of the given length.
    Private Function MakePassword(ByVal Length As Integer) As String
        Dim sb As New System.Text.StringBuilder(Length)
        Dim oneByte(0) As Byte
        ' 248 is the largest multiple of 62 below 256; bytes from 248 up are drawn again so that
        ' every character is equally likely.
        Dim iLimit As Integer = 256 - (256 Mod PasswordChars.Length)
        Using rng As New RNGCryptoServiceProvider()
            Do While sb.Length < Length
                rng.GetBytes(oneByte)
                If oneByte(0) < iLimit Then
                    sb.Append(PasswordChars.Chars(oneByte(0) Mod PasswordChars.Length))
                End If
            Loop
        End Using
        Return sb.ToString()
    End Function

    Private Sub btnMake_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnMake.Click
        Try
            txtPassword.Text = MakePassword(CInt(nudLength.Value))
            txtPassword.Focus()
            txtPassword.SelectAll()
        Catch ex As Exception
            MessageBox.Show("Exception: btnMake_Click()", "Error!", _
                            MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    Private Sub btnClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClose.Click
        Me.Close()
    End Sub

End Class
