' Shared constants, global AutoCAD handles and settings, plus small random-number and
' path-cleaning helpers used across the add-in.
Imports System.Windows.Forms
Module Module1
    Public Const Ez_Zero As Double = 0.0000000001
    ''' <summary>
    ''' Tolerance below which the distance functions return 0.
    ''' </summary>
    Public Const dgEz_Zero As Double = 0.0000000001
    Public Const dgEzMtoChai As Double = 10.89 '1Ez_M=相当于A4纸多少个点
    Public AcadApp As Autodesk.AutoCAD.Interop.AcadApplication    'CAD操作接口
    ''' <summary>
    ''' COM document used by the layer, linetype and point-prompt helpers; it must be set before any
    ''' of them is called.
    ''' </summary>
    Public Thisdrawing As Autodesk.AutoCAD.Interop.AcadDocument

    Public sEzApr As String, sEzLocalPath As String, sEzAprU As String, sgEzDataBasePath As String
    Public bgEzAuthIsPass As Boolean
    Public iCarNum As Integer    '车属措施数量
    '车属措施编码
    Public sCarAdd(0 To 10) As String

    '数字格式
    Public iGSumDec As Integer = 2 '总价小数位数
    Public iGDimDec As Integer = 1 '标注小数位数

    Public Function EzSpace_GetRnd() As Single '得到一个0到1的随机数
        ' Reseeds from the system timer on each call before returning a value in [0, 1).
        Randomize()
        EzSpace_GetRnd = Rnd()
    End Function
    Public Function EzUtl_ChkFileBackSlash(ByVal s1 As String) As String '检查并去除文件名带2个以上的反斜杠
        Dim iTmp As Integer
        Dim iPre As Boolean

        EzUtl_ChkFileBackSlash = ""
        iPre = False
        ' Each run of backslashes becomes a single forward slash, so "C:\\a\b" gives "C:/a/b";
        ' empty input returns an empty string.
        For iTmp = 1 To Len(s1)
            If Mid(s1, iTmp, 1) = "\" Then
                If iPre Then Continue For
                EzUtl_ChkFileBackSlash = EzUtl_ChkFileBackSlash & "/"
                iPre = True
            Else
                EzUtl_ChkFileBackSlash = EzUtl_ChkFileBackSlash & Mid(s1, iTmp, 1)
                iPre = False
            End If
        Next
    End Function
End Module
