' File and folder helpers built on System.IO: existence checks, stripping an extension, listing a
' folder's files by extension, deleting and copying single files, and reading or writing text
' files line by line. sgEzFile_FilesOfDir relies on sgEzFile_CutFileExtName when extensions are to
' be dropped, and the copy and read routines call bgEzFile_FileExist before touching the source.
' The two text readers differ in encoding and return type: one uses the system default encoding
' and returns an array, the other uses Big5 and returns a list. The writers use Big5 and either
' overwrite or append.
Imports System.IO

Module EzFileDir
    Public Function bgEzFile_DirExist(ByVal sDir As String) As Boolean
        bgEzFile_DirExist = False
        Dim dirInf As New System.IO.DirectoryInfo(sDir)
        If dirInf.Exists = True Then
            bgEzFile_DirExist = True
        Else
            bgEzFile_DirExist = False
        End If
        dirInf = Nothing
    End Function
    Public Function bgEzFile_FileExist(ByVal sFile As String) As Boolean
        bgEzFile_FileExist = False
        Dim fileInf As New System.IO.FileInfo(sFile)
        If fileInf.Exists Then
            bgEzFile_FileExist = True
        Else
            bgEzFile_FileExist = False
        End If
        fileInf = Nothing
    End Function
    ''' <summary>
    ''' Scans from the last character leftwards and stops at the first "\" (92), "/" (47) or ".";
    ''' setting i to 1 ends the loop after the current step. "a\b.txt" returns "a\b", while "a.b\c"
    ''' and a name with no dot both come back unchanged.
    ''' </summary>
    Public Function sgEzFile_CutFileExtName(sFname As String) As String
        Dim i As Integer = 1
        Dim il As Integer = Len(sFname)
        Dim ic As Integer
        Dim sN As String = ""
        For i = il To 1 Step -1
            ic = Asc(Mid(sFname, i, 1))
            If ic = 92 Or ic = 47 Then
                sN = sFname
                i = 1
            Else
                If Mid(sFname, i, 1) = "." Then
                    sN = Mid(sFname, 1, i - 1)
                    i = 1
                Else
                    sN = Mid(sFname, i, 1) & sN
                End If
            End If
        Next
        sgEzFile_CutFileExtName = sN
    End Function
  
    Public Function sgEzFile_FilesOfDir(sDir As String, sExt As String, bInCludePath As Boolean, bInCludeExt As Boolean) As String()
        Dim bL As Boolean
        ' "*" or an empty extension accepts every file; anything else gets a leading dot and is
        ' upper-cased, so "dwg" becomes ".DWG" and matches "A.dwg" with case ignored.
        If sExt = "*" Or sExt = "" Then bL = True
        ' The array starts with one slot, so when no file matches the caller receives a
        ' one-element array holding Nothing rather than an empty array.
        Dim astr(0) As String
        Dim sE As String = ""
        If Mid(sExt, 1, 1) <> "." Then
            sE = UCase("." & sExt)
        Else
            sE = UCase(sExt)
        End If
        Dim i As Integer

        Dim folder As System.IO.DirectoryInfo = New System.IO.DirectoryInfo(sDir)
        ' GetFiles lists only the folder's own files, not those in its subfolders.
        Dim files As IO.FileInfo() = folder.GetFiles
        i = 0
        For Each fileInfo As IO.FileInfo In files
            If bL Then
                i = i + 1
                ' The array grows by one slot per accepted file, which keeps the files in the
                ' order GetFiles returned them.
                ReDim Preserve astr(i - 1)
                If bInCludePath Then
                    astr(i - 1) = fileInfo.FullName
                Else
                    astr(i - 1) = fileInfo.Name
                End If
                If Not bInCludeExt Then
                    astr(i - 1) = sgEzFile_CutFileExtName(astr(i - 1))
                End If
            Else
                If UCase(fileInfo.Extension()) = sE Then
                    i = i + 1
                    ReDim Preserve astr(i - 1)
                    If bInCludePath Then
                        astr(i - 1) = fileInfo.FullName
                    Else
                        astr(i - 1) = fileInfo.Name
                    End If
                    If Not bInCludeExt Then
                        astr(i - 1) = sgEzFile_CutFileExtName(astr(i - 1))
                    End If

                End If
            End If

        Next
        sgEzFile_FilesOfDir = astr
    End Function
    Public Function bgEzFile_DelFile(sFile As String) As Boolean
        bgEzFile_DelFile = False

        Dim fileInf As New System.IO.FileInfo(sFile)
        ' A missing file is treated as a no-op.
        If fileInf.Exists Then
            fileInf.Delete()
        End If

    End Function
    ''' <summary>
    ''' Returns Nothing when the file is missing; otherwise an array of its lines decoded with the
    ''' system default encoding. An existing empty file gives a one-element array holding Nothing.
    ''' </summary>
    Function bgEzFile_ReadFile(sName As String)
        Dim str(0) As String
        bgEzFile_ReadFile = Nothing

        If bgEzFile_FileExist(sName) Then


            Dim fs As New FileStream(sName, FileMode.Open, FileAccess.Read)
            If fs.CanRead Then

                ' Disposing the reader also closes the underlying FileStream.
                Using sr As New StreamReader(fs, System.Text.Encoding.Default)

                    Dim i As Integer = 0
                    Do While sr.Peek() <> -1

                        i = i + 1
                        ReDim Preserve str(i - 1)
                        str(i - 1) = (sr.ReadLine)
                    Loop

                    sr.Close()

                    bgEzFile_ReadFile = str
                End Using
            Else
                Exit Function
            End If
        Else

            Exit Function
        End If

    End Function
    Public Function bgEzFile_CopyFile(sFmName As String, sToName As String, bOverRide As Boolean) As Boolean
        '如果複製的目錄存在
        bgEzFile_CopyFile = False
        If bgEzFile_FileExist(sFmName) Then
            Dim sDir As String = Path.GetDirectoryName(sToName)

            ' A bare target name yields an empty directory name, which Directory.Exists rejects,
            ' so nothing is copied.
            If Directory.Exists(sDir) Then


                Dim fileInf As New System.IO.FileInfo(sFmName)
                ' With bOverRide False, CopyTo throws if the target file already exists.
                fileInf.CopyTo(sToName, bOverRide)
                fileInf = Nothing
            Else
                bgEzFile_CopyFile = False
            End If
        Else
            bgEzFile_CopyFile = False
        End If
    End Function
    ''' <summary>
    ''' The list is assigned as the result before it is filled, so a missing file returns an empty
    ''' list rather than Nothing.
    ''' </summary>
    Public Function bgEzFile_ReadTxtFile(sFname As String) As List(Of String)
        Dim listA As List(Of String) = New List(Of String)
        bgEzFile_ReadTxtFile = listA
        Dim fileInf As New System.IO.FileInfo(sFname)
        If fileInf.Exists Then
            Dim objreader As StreamReader
            objreader = New StreamReader(sFname, System.Text.Encoding.GetEncoding("BIG5"))

            Do While objreader.Peek() >= 0
                listA.Add(objreader.ReadLine())
            Loop
            objreader.Close()
        End If
    End Function
    Public Sub bgEzFile_WriteTxtFile(sFname As String, Lst As List(Of String))

        Dim bAppend As Boolean = True
        Dim sader As String
        Dim fileInf As System.IO.FileInfo
        ' Any failure to open or write the file is caught and reported in a message box, so the
        ' caller gets no exception.
        Try
            fileInf = New System.IO.FileInfo(sFname)

            Dim objwriter As StreamWriter
            ' Passing False truncates an existing file, so only the lines in Lst remain.
            objwriter = New StreamWriter(sFname, False, System.Text.Encoding.GetEncoding("Big5"))
            For Each sader In Lst
                objwriter.WriteLine(sader)
            Next
            objwriter.Flush()
            objwriter.Close()
        Catch ex As Exception
            MsgBox(sFname & " 路徑無法製作檔案 !!")
        End Try
        fileInf = Nothing

    End Sub
    Public Sub bgEzFile_AppendTxtFile(sFname As String, Lst As List(Of String))

        Dim bAppend As Boolean = True
        Dim sader As String
        Dim fileInf As System.IO.FileInfo
        Try
            fileInf = New System.IO.FileInfo(sFname)


            Dim objwriter As StreamWriter
            ' Passing True adds the lines after the existing content and creates the file when it
            ' is absent.
            objwriter = New StreamWriter(sFname, True, System.Text.Encoding.GetEncoding("Big5"))
            For Each sader In Lst
                objwriter.WriteLine(sader)
            Next
            objwriter.Flush()
            objwriter.Close()
        Catch ex As Exception
            MsgBox(sFname & " 路徑無法製作檔案 !!")
        End Try
        fileInf = Nothing

    End Sub
End Module
