''' <summary>
''' Shows one enlarged preview of the clicked entry. On load it builds the same usrlibNN\ezuNN-K.wmf
''' path as the main dialog, with K = (page - 1) * 50 + clicked box, and loads it into PictureBox1
''' only if the file exists.
''' </summary>
Public Class EzUserLibIncPic

    Private Sub EzUserLibIncPic_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load
        DispImage()

    End Sub

    Private Sub DispImage()
        Dim sPath As String
        Dim sPicFile As String
        If igEzUserLibCurCatNum < 10 Then
            sPath = sgEzUserLibPath & "\usrlib0" & igEzUserLibCurCatNum & "\ezu0" & igEzUserLibCurCatNum & "-"
        Else
            sPath = sgEzUserLibPath & "\usrlib" & igEzUserLibCurCatNum & "\ezu" & igEzUserLibCurCatNum & "-"
        End If
        sPicFile = sPath & (igEzUserLibCurPage - 1) * 50 + igEzUserLibImage_Click_Now & ".wmf"

        If bgEzFile_FileExist(sPicFile) Then
            PictureBox1.Image = EzUserLib_LoadImage(sPicFile)
        End If
    End Sub
End Class
