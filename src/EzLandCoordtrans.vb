Imports System.Windows.Forms
Public Class EzLandCoordtrans

    ''' <summary>
    ''' Text is stored before closing so the caller can read it after an OK result.
    ''' </summary>
    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        sEzLand_TextCont = TextBox1.Text
        Me.DialogResult = DialogResult.OK
        Me.Close()
    End Sub
End Class
