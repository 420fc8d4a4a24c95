Imports System.Windows.Forms
Public Class EzLandCoordtrans

    ''' <summary>
    ''' Text is stored before closing so the caller can read it after an OK result, its rows ending
    ''' in CR LF as the parser expects (a typed Enter gives LF alone under Mono).
    ''' </summary>
    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        sEzLand_TextCont = Join(TextBox1.Lines, vbCrLf)
        Me.DialogResult = DialogResult.OK
        Me.Close()
    End Sub
End Class
