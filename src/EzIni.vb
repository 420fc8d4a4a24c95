''' <summary>
''' Finds the first folder on the AutoCAD support path that holds an ez.ini file and loads its
''' key=value settings into shared global variables. EzIni_Start splits the support path at
''' semicolons and hands each folder to EzIni_Start_FindIniFile in turn, stopping at the first
''' folder where the file exists. That function reads the file line by line, splits each line into
''' key and value, and passes them to EzIni_Start_FindIniFile_ChkVal, which stores recognised keys.
''' Line order matters, because the network key must come before networkpath and localpath for the
''' intended path to be applied.
''' </summary>
Module EzIni
    ''' <summary>
    ''' Starts False and changes only through the network key. It is read when networkpath and
    ''' localpath are handled, so a path line placed above the network line is judged by the earlier
    ''' value.
    ''' </summary>
    Private bServerEnv As Boolean
    Public Sub EzIni_Start()
        Dim AcadPref1 As Autodesk.AutoCAD.Interop.AcadPreferences
        AcadPref1 = Autodesk.AutoCAD.ApplicationServices.Application.Preferences
        Dim ic, istA, istO As Integer
        Dim bFind As Boolean
        Dim sSearch, sO As String
        sSearch = AcadPref1.Files.SupportPath
        ic = Len(sSearch)
        bFind = False
        sO = ""
        ' Cleared first so it stays empty when no ez.ini is found or the file sets no path.
        sEzApr = ""
        For istA = 1 To ic
            If bFind = False Then
                If Mid(sSearch, istA, 1) = ";" Then
                    ' Empty segments, such as those from ";;" or a leading semicolon, are skipped.
                    If sO <> "" Then
                        bFind = EzIni_Start_FindIniFile(sO)
                        ' Setting the counter to the last index ends the For loop after this pass;
                        ' bFind also blocks any further work in the loop.
                        If bFind Then istA = ic
                    End If
                    sO = ""
                Else
                    sO = sO & Mid(sSearch, istA, 1)
                End If
            End If
        Next istA
        ' Tests the final folder, which has no semicolon after it.
        If sO <> "" And bFind = False Then bFind = EzIni_Start_FindIniFile(sO)
    End Sub
    ''' <summary>
    ''' Returns True whenever ez.ini exists in the folder, even if it cannot be read, so the caller
    ''' stops searching. It returns False only when the file is absent.
    ''' </summary>
    Private Function EzIni_Start_FindIniFile(ByVal sPath As String) As Boolean
        Dim sIniFile, Sr1 As String
        Dim oRead As Object
        Dim Sra() As String
        Dim iIni, ir, ic, isT As Integer
        Dim S1, S2 As String
        Dim bEqSign As Boolean
        sIniFile = sPath & "\ez.ini"
        If bgEzFile_FileExist(sIniFile) = True Then
            oRead = bgEzFile_ReadFile(sIniFile)
            ' An unreadable file still counts as found, so no other folder is tried and no
            ' settings are applied.
            If TypeName(oRead) = "Nothing" Then Return True
            Sra = oRead
            For iIni = 0 To Sra.Length - 1
                Sr1 = Trim(Sra(iIni))
                ' The line is trimmed before these checks, so indented comment lines are skipped
                ' as well. The key and value keep any spaces next to "=".
                If Len(Sr1) = 0 Or Mid(Sr1, 1, 1) = "#" Then GoTo EzIni_Start_FindIniFile_NextLine1
                ir = Len(Sr1)
                S1 = "" : S2 = ""
                bEqSign = False
                ' Each "=" switches to the value side and is dropped, so "a=b=c" gives key "a" and
                ' value "bc". "network = 1" gives the key "network " with a trailing space, which
                ' matches no case.
                For ic = 1 To ir
                    If Mid(Sr1, ic, 1) = "=" Then
                        bEqSign = True
                    Else
                        If bEqSign = True Then
                            S2 = S2 & Mid(Sr1, ic, 1)
                        Else
                            S1 = S1 & Mid(Sr1, ic, 1)
                        End If
                    End If
                Next ic
                ' A line without "=" is passed as a key with an empty value.
                EzIni_Start_FindIniFile_ChkVal(S1, S2)
EzIni_Start_FindIniFile_NextLine1:
            Next iIni
            Return True
        Else
            Return False
        End If
    End Function
    ''' <summary>
    ''' Keys are matched without regard to case, and unknown keys are ignored. Values are stored
    ''' unchanged.
    ''' </summary>
    Private Sub EzIni_Start_FindIniFile_ChkVal(ByVal S1 As String, ByVal S2 As String)
        Select Case LCase(S1)
            Case "network"
                ' Val reads only a leading number, so "", "no" and "0" all give False, and any
                ' nonzero number such as "2" gives True.
                If Val(S2) = 0 Then
                    bServerEnv = False
                Else
                    bServerEnv = True
                End If
                Exit Sub
            Case "networkpath"
                ' In a single-line If, both assignments after Then depend on the condition.
                If bServerEnv = True Then sEzApr = S2 : sgEzCadAuth_AppPath = S2
                Exit Sub
            Case "localpath"
                If bServerEnv = False Then sEzApr = S2 : sgEzCadAuth_AppPath = S2
                ' Stored whatever the network setting is, unlike the two assignments above it.
                sEzAprU = S2
                Exit Sub
            Case "userlibpath"
                sgEzUserLibPath = S2
                Exit Sub
            Case "userlibtotcatnum"
                ' Clamps the value to the range 0 to igEzUserLibMaxCatNum. Non-numeric or negative
                ' text gives 0, and "7.6" becomes 8 through CInt rounding.
                If Val(S2) > 0 Then
                    If Val(S2) > igEzUserLibMaxCatNum Then
                        igEzUserLibTotCatNum = igEzUserLibMaxCatNum
                    Else
                        igEzUserLibTotCatNum = CInt(Val(S2))
                    End If
                Else
                    igEzUserLibTotCatNum = 0
                End If
                Exit Sub
            Case "ezdatabase_path"
                sgEzDataBasePath = S2
                Exit Sub
            Case "ezuserlib_layctr"
                ' Only a value of exactly 1 counts as True, so "2" gives False, unlike the nonzero
                ' rule used for network.
                If Val(S2) = 1 Then
                    bgEzUserLibInsLayCtr = True
                Else
                    bgEzUserLibInsLayCtr = False
                End If
                Exit Sub
            Case "ezuserlib_laymod"
                If Val(S2) = 1 Then
                    bgEzUserLibInsLayMod = True
                Else
                    bgEzUserLibInsLayMod = False
                End If
                Exit Sub
            Case "ezuserlib_inssca"
                ' Non-numeric text gives 0. A number outside the Integer range makes CInt throw an
                ' OverflowException.
                igEzUserLibInsSca = CInt(Val(S2))
                Exit Sub
            ' The two-digit suffixes 01 to 40 map to array slots 1 to 40, and the leading zero is
            ' required, so "ezuserlib_1lay" is ignored. Slot 0 is never written here.
            Case "ezuserlib_01lay"
                sgEzUserLibInsLayer_Default(1) = S2
                Exit Sub
            Case "ezuserlib_02lay"
                sgEzUserLibInsLayer_Default(2) = S2
                Exit Sub
            Case "ezuserlib_03lay"
                sgEzUserLibInsLayer_Default(3) = S2
                Exit Sub
            Case "ezuserlib_04lay"
                sgEzUserLibInsLayer_Default(4) = S2
                Exit Sub
            Case "ezuserlib_05lay"
                sgEzUserLibInsLayer_Default(5) = S2
                Exit Sub
            Case "ezuserlib_06lay"
                sgEzUserLibInsLayer_Default(6) = S2
                Exit Sub
            Case "ezuserlib_07lay"
                sgEzUserLibInsLayer_Default(7) = S2
                Exit Sub
            Case "ezuserlib_08lay"
                sgEzUserLibInsLayer_Default(8) = S2
                Exit Sub
            Case "ezuserlib_09lay"
                sgEzUserLibInsLayer_Default(9) = S2
                Exit Sub
            Case "ezuserlib_10lay"
                sgEzUserLibInsLayer_Default(10) = S2
                Exit Sub
            Case "ezuserlib_11lay"
                sgEzUserLibInsLayer_Default(11) = S2
                Exit Sub
            Case "ezuserlib_12lay"
                sgEzUserLibInsLayer_Default(12) = S2
                Exit Sub
            Case "ezuserlib_13lay"
                sgEzUserLibInsLayer_Default(13) = S2
                Exit Sub
            Case "ezuserlib_14lay"
                sgEzUserLibInsLayer_Default(14) = S2
                Exit Sub
            Case "ezuserlib_15lay"
                sgEzUserLibInsLayer_Default(15) = S2
                Exit Sub
            Case "ezuserlib_16lay"
                sgEzUserLibInsLayer_Default(16) = S2
                Exit Sub
            Case "ezuserlib_17lay"
                sgEzUserLibInsLayer_Default(17) = S2
                Exit Sub
            Case "ezuserlib_18lay"
                sgEzUserLibInsLayer_Default(18) = S2
                Exit Sub
            Case "ezuserlib_19lay"
                sgEzUserLibInsLayer_Default(19) = S2
                Exit Sub
            Case "ezuserlib_20lay"
                sgEzUserLibInsLayer_Default(20) = S2
                Exit Sub
            Case "ezuserlib_21lay"
                sgEzUserLibInsLayer_Default(21) = S2
                Exit Sub
            Case "ezuserlib_22lay"
                sgEzUserLibInsLayer_Default(22) = S2
                Exit Sub
            Case "ezuserlib_23lay"
                sgEzUserLibInsLayer_Default(23) = S2
                Exit Sub
            Case "ezuserlib_24lay"
                sgEzUserLibInsLayer_Default(24) = S2
                Exit Sub
            Case "ezuserlib_25lay"
                sgEzUserLibInsLayer_Default(25) = S2
                Exit Sub
            Case "ezuserlib_26lay"
                sgEzUserLibInsLayer_Default(26) = S2
                Exit Sub
            Case "ezuserlib_27lay"
                sgEzUserLibInsLayer_Default(27) = S2
                Exit Sub
            Case "ezuserlib_28lay"
                sgEzUserLibInsLayer_Default(28) = S2
                Exit Sub
            Case "ezuserlib_29lay"
                sgEzUserLibInsLayer_Default(29) = S2
                Exit Sub
            Case "ezuserlib_30lay"
                sgEzUserLibInsLayer_Default(30) = S2
                Exit Sub
            Case "ezuserlib_31lay"
                sgEzUserLibInsLayer_Default(31) = S2
                Exit Sub
            Case "ezuserlib_32lay"
                sgEzUserLibInsLayer_Default(32) = S2
                Exit Sub
            Case "ezuserlib_33lay"
                sgEzUserLibInsLayer_Default(33) = S2
                Exit Sub
            Case "ezuserlib_34lay"
                sgEzUserLibInsLayer_Default(34) = S2
                Exit Sub
            Case "ezuserlib_35lay"
                sgEzUserLibInsLayer_Default(35) = S2
                Exit Sub
            Case "ezuserlib_36lay"
                sgEzUserLibInsLayer_Default(36) = S2
                Exit Sub
            Case "ezuserlib_37lay"
                sgEzUserLibInsLayer_Default(37) = S2
                Exit Sub
            Case "ezuserlib_38lay"
                sgEzUserLibInsLayer_Default(38) = S2
                Exit Sub
            Case "ezuserlib_39lay"
                sgEzUserLibInsLayer_Default(39) = S2
                Exit Sub
            Case "ezuserlib_40lay"
                sgEzUserLibInsLayer_Default(40) = S2
                Exit Sub
        End Select
    End Sub
End Module
