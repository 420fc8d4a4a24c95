''' <summary>
''' Decides whether the program may run on this machine by matching local network adapter addresses
''' against records in the support folder's ezauth.txt, then recomputing codes from each record and
''' comparing them. Ez_AuthMain calls EzAuth_GetMacAdd to fill three address slots, then
''' EzAuth_ChkMacAdd tries the slots in order until one passes. For each slot it reads the record,
''' strips it to a 13-character code and hands that to Ez_GetAuthCode_ChkAuth. ChkAuth decodes the
''' code with Ez_GetAuthCode_ChkAuth_FindVerDateRanden, rebuilds the expected 8-character code with
''' Ez_GetAuthCode, and checks a year-month window. The module-level sgEzAuth_ strings carry decoded
''' fields from ChkAuth back to ChkMacAdd for the extra Ez_GetAuthCode_DvbExpdate check,
''' sChkAuthErrCode grows one character per stage, and bgEzAuthIsPass caches a success.
''' sgEzCadAuth_AppPath must be set before any check runs.
''' </summary>
Module EzAuth

    ''' <summary>
    ''' Rows 1 to 10 hold the eight bit columns Ez_GetAuthCode writes for each character of the
    ''' pair-swapped address; row 0 and column 0 are never touched.
    ''' </summary>
    Private iMaTricA(10, 8) As Integer
    ''' <summary>
    ''' Rows 1 to 10 hold the bit columns for the first ten characters of the check code chosen by
    ''' the random part.
    ''' </summary>
    Private iMaTricB(10, 8) As Integer
    ''' <summary>
    ''' Row 1 holds the version minus 2000, row 2 the first two digits of the date field, row 3 the
    ''' last two; each is written from column 1 with no rotation.
    ''' </summary>
    Private iMaTricC(3, 8) As Integer

    ''' <summary>
    ''' Rows 1 to 5 take the first five characters of lookup entry 1300 plus the date's first two
    ''' digits; iMaTricE takes two characters of entry 1350 plus its last two digits; iMaTricF takes
    ''' three characters of entry 1400 plus the version offset.
    ''' </summary>
    Private iMaTricD(5, 8) As Integer
    Private iMaTricE(2, 8) As Integer
    Private iMaTricF(3, 8) As Integer

    Private bMaTricA(11, 8) As Boolean
    Private bMaTricB(20, 8) As Boolean


    ''' <summary>
    ''' Slots filled by EzAuth_GetMacAdd in "00-MA-xx-xx-xx-xx" form; when fewer than three adapters
    ''' qualify, the later slots repeat the last address found, so once slot 1 is set all three are
    ''' non-empty.
    ''' </summary>
    Public sgEzAuth_MacAdd1 As String
    Public sgEzAuth_MacAdd2 As String
    Public sgEzAuth_MacAdd3 As String

    ''' <summary>
    ''' Year floor: "20" plus the record's two-digit expiry must be at least this value numerically;
    ''' FindVerDateRanden also returns it as the version when the version character is "X".
    ''' </summary>
    Private Const sgEzAuth_DrvVerDate As String = "2008"

    ''' <summary>
    ''' Base folder; its support subfolder holds ezauth.txt, which EzAuth_ChkMacAdd reads.
    ''' </summary>
    Public sgEzCadAuth_AppPath As String
    Public sgEzCadAuth_AppPath_Temp As String

    Public sgEzCadAuth_AppPath_Local As String
    Public sgEzCadAuth_AppPath_NetWork As String

    Public sCadIntVer_ForAuth As String
    ''' <summary>
    ''' Starts as "1" in Ez_AuthMain, and every stage appends "0" on success or "1", "E" or "F" on
    ''' failure; the message box shows it, so the first non-zero character after the lead marks the
    ''' failing stage.
    ''' </summary>
    Public sChkAuthErrCode As String

    ''' <summary>
    ''' Highest index of the lookup lists, so each list has 2001 entries (0 to 2000);
    ''' FindVerDateRanden also uses it as the 2000 base for version numbers.
    ''' </summary>
    Private Const iGAuthChkCodeMax As Integer = 2000
    Public dtID_CreateTime As Date
    Private sChkCode As String
    Private sChkCode_2 As String

    ''' <summary>
    ''' Two-digit expiry taken from characters 14 and 15 of the matched record.
    ''' </summary>
    Public sgEzAuth_DvbExpDate As String

    ''' <summary>
    ''' Eight-character code from characters 16 to 23 of the record, compared with the output of
    ''' Ez_GetAuthCode_DvbExpdate.
    ''' </summary>
    Public sgEzAuth_ForDvbChk_Code As String

    ''' <summary>
    ''' ChkAuth fills the random, version and date fields from the decoded code, and ChkMacAdd sets
    ''' sgEzAuth_sMacAdd to the 10-character address; all four feed the DvbExpdate call, so ChkAuth
    ''' must run first.
    ''' </summary>
    Public sgEzAuth_sRandan As String
    Public sgEzAuth_sCadVer As String
    Public sgEzAuth_sMacAdd As String
    Public sgEzAuth_sAvDate As String

    ''' <summary>
    ''' Shows the host and domain name, then for each IPv4-capable adapter its description and
    ''' physical address in message boxes, plus its IPv4 index and MTU on the console; no module
    ''' state changes.
    ''' </summary>
    Public Sub DisplayIPv6NetworkInterfaces()
        Dim nics As NetworkInformation.NetworkInterface() = NetworkInformation.NetworkInterface.GetAllNetworkInterfaces()
        Dim properties As NetworkInformation.IPGlobalProperties = NetworkInformation.IPGlobalProperties.GetIPGlobalProperties()

        Console.WriteLine("IPv4 interface information for {0}.{1}", properties.HostName, properties.DomainName)
        MsgBox("IPv4 interface information for Host Name : " & properties.HostName.ToString & " domain Name : " & properties.DomainName.ToString)

        For Each adapter As NetworkInformation.NetworkInterface In nics
            ' The empty Then branch means only adapters that support IPv4 reach the Else part.
            If Not adapter.Supports(NetworkInformation.NetworkInterfaceComponent.IPv4) Then
            Else
                Console.WriteLine()
                Console.WriteLine(adapter.Description)
                MsgBox(adapter.Description)
                Console.WriteLine(String.Empty.PadLeft(adapter.Description.Length, "="c))
                MsgBox(adapter.GetPhysicalAddress.ToString)
                Dim interfaceProperties As NetworkInformation.IPInterfaceProperties = adapter.GetIPProperties()
                Dim adapterProperties As NetworkInformation.IPv4InterfaceProperties = interfaceProperties.GetIPv4Properties()

                ' When no IPv4 properties object comes back, the index and MTU lines are skipped
                ' for that adapter.
                If adapterProperties Is Nothing Then
                    Console.WriteLine("No IPv4 information is available for this interface.")
                    Continue For
                End If
                Console.WriteLine("  Index ............................. : {0}", adapterProperties.Index)
                Console.WriteLine("  MTU ............................... : {0}", adapterProperties.Mtu)

            End If
        Next

    End Sub

    ''' <summary>
    ''' Returns True at once if an earlier call in this process passed; otherwise it reads the
    ''' adapter addresses, runs EzAuth_ChkMacAdd, and shows the error code when the check fails.
    ''' </summary>
    Public Function Ez_AuthMain() As Boolean

        Dim bChk As Boolean

        bChk = False
        If bgEzAuthIsPass Then
            bChk = True
            Return bChk
        End If

        bChk = False
        ' Resets the code so every run starts with the same lead digit; ChkMacAdd cuts it back to
        ' two characters before each retry.
        sChkAuthErrCode = "1"
        EzAuth_GetMacAdd()

        ' An empty first slot means no adapter gave a 12-character address; Exit Function then
        ' returns the function's default result, False.
        If sgEzAuth_MacAdd1 = "" Then
            MsgBox("Ezcad 尚未註冊,聯絡範例資訊公司 error code : " & sChkAuthErrCode & "0000")
            Exit Function
        End If

        bChk = EzAuth_ChkMacAdd()
        If Not bChk Then MsgBox("Ezcad 尚未註冊,聯絡範例資訊公司 error code : " & sChkAuthErrCode)

        Return bChk

    End Function

    ''' <summary>
    ''' Tries the three address slots in order and stops at the first that passes; a pass sets both
    ''' this result and bgEzAuthIsPass.
    ''' </summary>
    Private Function EzAuth_ChkMacAdd() As Boolean

        ' 檢查MAC的驗證密碼,Dvb要展期.
        EzAuth_ChkMacAdd = False

        Dim sMacAdd As String
        Dim sMacAdd_2 As String
        Dim sMacAdd_3 As String
        Dim sMacAdd_4 As String

        ' The full dashed addresses are the keys for the file lookup; the short 10-character forms
        ' built below are what the code checks use.
        sMacAdd = sgEzAuth_MacAdd1
        sMacAdd_2 = sgEzAuth_MacAdd2
        sMacAdd_3 = sgEzAuth_MacAdd3
        sMacAdd_4 = sMacAdd_3

        Dim sMac As String
        Dim sMac_2 As String
        Dim sMac_3 As String
        Dim sMac_4 As String

        sMac = ""
        sMac_2 = ""
        sMac_3 = ""
        sMac_4 = ""

        Dim i As Integer

        ' Walks right to left, skipping spaces and dashes and prepending until ten characters are
        ' kept, so the last ten survive: "00-MA-1A-2B-3C-4D" becomes "MA1A2B3C4D".
        For i = Len(sMacAdd) To 1 Step -1
            If Mid(sMacAdd, i, 1) <> " " And Mid(sMacAdd, i, 1) <> "-" Then
                If Len(sMac) < 10 Then
                    sMac = Mid(sMacAdd, i, 1) & sMac
                End If
            End If
        Next i

        For i = Len(sMacAdd_2) To 1 Step -1
            If Mid(sMacAdd_2, i, 1) <> " " And Mid(sMacAdd_2, i, 1) <> "-" Then
                If Len(sMac_2) < 10 Then
                    sMac_2 = Mid(sMacAdd_2, i, 1) & sMac_2
                End If
            End If
        Next i

        For i = Len(sMacAdd_3) To 1 Step -1
            If Mid(sMacAdd_3, i, 1) <> " " And Mid(sMacAdd_3, i, 1) <> "-" Then
                If Len(sMac_3) < 10 Then
                    sMac_3 = Mid(sMacAdd_3, i, 1) & sMac_3
                End If
            End If
        Next i

        For i = Len(sMacAdd_4) To 1 Step -1
            If Mid(sMacAdd_4, i, 1) <> " " And Mid(sMacAdd_4, i, 1) <> "-" Then
                If Len(sMac_4) < 10 Then
                    sMac_4 = Mid(sMacAdd_4, i, 1) & sMac_4
                End If
            End If
        Next i

        Dim sMdbPath As String
        Dim sStr As String
        Dim bChk_Auth As Boolean
        Dim sVerDate As String

        ' The record file is looked up in the support folder under the application path.
        sMdbPath = sgEzCadAuth_AppPath & "\support"


        sStr = ""

        ' MacAdd + CadVer + AvDate + daym . daym + RAND CheckCode
        sStr = Ez_GetAuthCode_ReadAuthCode_FromTxtFile(sMdbPath, sMacAdd)

        ' An empty record falls through: the Mid calls below give empty strings, and the length
        ' test then appends "100000".
        If sStr = "" Then
        End If

        ' Record layout: characters 1 to 13 are the code, 14 to 15 the expiry, 16 to 23 the check
        ' code; both fields must be taken before sStr is cut to 13 characters.
        sgEzAuth_DvbExpDate = Mid(sStr, 14, 2)
        sgEzAuth_ForDvbChk_Code = Mid(sStr, 16, 8)
        sStr = Mid(sStr, 1, 13)

        ' DvbExpdate reads characters 3 to 10 of this value, so "MA1A2B3C4D" contributes
        ' "1A2B3C4D".
        sgEzAuth_sMacAdd = sMac

        Dim sTempStr As String

        sTempStr = ""
        ' Removes spaces from the first 13 characters; any space inside leaves fewer than 13, and
        ' the length test below then rejects the record.
        For i = 1 To Len(sStr)
            If Mid(sStr, i, 1) <> " " Then
                sTempStr = sTempStr & Mid(sStr, i, 1)
            End If
        Next i

        sStr = Mid(sTempStr, 1, 13)

        If sStr <> "" And Len(sStr) = 13 Then
            sChkAuthErrCode = sChkAuthErrCode & "0"
            ' Besides its result, ChkAuth sets sgEzAuth_sRandan, sgEzAuth_sCadVer and
            ' sgEzAuth_sAvDate, which the next lines read, so this call must come first.
            bChk_Auth = Ez_GetAuthCode_ChkAuth(sMac, sStr)
            If bChk_Auth Then
                ' Only when the date field is 5012 does an extra test run: the rebuilt DvbExpdate
                ' code must equal the record's check code, and the year "20" plus the expiry must
                ' reach 2008, so "09" gives 2009 and passes while "07" fails with "F".
                If sgEzAuth_sAvDate = "5012" Then
                    sStr = Ez_GetAuthCode_DvbExpdate(sgEzAuth_sMacAdd, sgEzAuth_sCadVer, sgEzAuth_sAvDate, sgEzAuth_sRandan, sgEzAuth_DvbExpDate)
                    If sStr = sgEzAuth_ForDvbChk_Code Then
                        sVerDate = "20" & sgEzAuth_DvbExpDate
                        If Val(sVerDate) >= Val(sgEzAuth_DrvVerDate) Then
                            EzAuth_ChkMacAdd = True
                            bgEzAuthIsPass = True
                        Else
                            sChkAuthErrCode = sChkAuthErrCode & "F"
                        End If

                    Else
                        sChkAuthErrCode = sChkAuthErrCode & "E"
                    End If
                Else
                    ' For any other date field, the ChkAuth result alone decides.
                    EzAuth_ChkMacAdd = True
                    bgEzAuthIsPass = True
                End If
            End If

        Else
            ' Marks a missing or malformed record for this slot.
            sChkAuthErrCode = sChkAuthErrCode & "100000"
        End If

        ' Second attempt with slot 2; cutting the code to its first two characters keeps only the
        ' lead and first-stage digit, so the final code reflects the last attempt.
        If EzAuth_ChkMacAdd = False Then
            sChkAuthErrCode = Mid(sChkAuthErrCode, 1, 2)
            sStr = ""
            sStr = Ez_GetAuthCode_ReadAuthCode_FromTxtFile(sMdbPath, sMacAdd_2)

            If sStr = "" Then
            End If

            sgEzAuth_DvbExpDate = Mid(sStr, 14, 2)
            sgEzAuth_ForDvbChk_Code = Mid(sStr, 16, 8)
            sStr = Mid(sStr, 1, 13)

            sgEzAuth_sMacAdd = sMac_2

            sTempStr = ""
            For i = 1 To Len(sStr)
                If Mid(sStr, i, 1) <> " " Then
                    sTempStr = sTempStr & Mid(sStr, i, 1)
                End If
            Next i

            sStr = Mid(sTempStr, 1, 13)

            If sStr <> "" And Len(sStr) = 13 Then
                sChkAuthErrCode = sChkAuthErrCode & "0"
                bChk_Auth = Ez_GetAuthCode_ChkAuth(sMac_2, sStr)
                If bChk_Auth Then
                    If sgEzAuth_sAvDate = "5012" Then
                        sStr = Ez_GetAuthCode_DvbExpdate(sgEzAuth_sMacAdd, sgEzAuth_sCadVer, sgEzAuth_sAvDate, sgEzAuth_sRandan, sgEzAuth_DvbExpDate)
                        If sStr = sgEzAuth_ForDvbChk_Code Then
                            sVerDate = "20" & sgEzAuth_DvbExpDate
                            If Val(sVerDate) >= Val(sgEzAuth_DrvVerDate) Then
                                EzAuth_ChkMacAdd = True
                                bgEzAuthIsPass = True
                            Else
                                sChkAuthErrCode = sChkAuthErrCode & "F"
                            End If

                        Else
                            sChkAuthErrCode = sChkAuthErrCode & "E"
                        End If
                    Else
                        EzAuth_ChkMacAdd = True
                        bgEzAuthIsPass = True
                    End If
                End If

            Else
                sChkAuthErrCode = sChkAuthErrCode & "100000"
            End If
        End If


        ' Third attempt with slot 3, same steps; with a single adapter all three attempts use the
        ' same address.
        If EzAuth_ChkMacAdd = False Then
            sChkAuthErrCode = Mid(sChkAuthErrCode, 1, 2)
            sStr = ""
            sStr = Ez_GetAuthCode_ReadAuthCode_FromTxtFile(sMdbPath, sMacAdd_3)

            If sStr = "" Then
            End If

            sgEzAuth_DvbExpDate = Mid(sStr, 14, 2)
            sgEzAuth_ForDvbChk_Code = Mid(sStr, 16, 8)
            sStr = Mid(sStr, 1, 13)

            sgEzAuth_sMacAdd = sMac_3

            sTempStr = ""
            For i = 1 To Len(sStr)
                If Mid(sStr, i, 1) <> " " Then
                    sTempStr = sTempStr & Mid(sStr, i, 1)
                End If
            Next i

            sStr = Mid(sTempStr, 1, 13)

            If sStr <> "" And Len(sStr) = 13 Then
                sChkAuthErrCode = sChkAuthErrCode & "0"
                bChk_Auth = Ez_GetAuthCode_ChkAuth(sMac_3, sStr)
                If bChk_Auth Then
                    If sgEzAuth_sAvDate = "5012" Then
                        sStr = Ez_GetAuthCode_DvbExpdate(sgEzAuth_sMacAdd, sgEzAuth_sCadVer, sgEzAuth_sAvDate, sgEzAuth_sRandan, sgEzAuth_DvbExpDate)
                        If sStr = sgEzAuth_ForDvbChk_Code Then
                            sVerDate = "20" & sgEzAuth_DvbExpDate
                            If Val(sVerDate) >= Val(sgEzAuth_DrvVerDate) Then
                                EzAuth_ChkMacAdd = True
                                bgEzAuthIsPass = True
                            Else
                                sChkAuthErrCode = sChkAuthErrCode & "F"
                            End If

                        Else
                            sChkAuthErrCode = sChkAuthErrCode & "E"
                        End If
                    Else
                        EzAuth_ChkMacAdd = True
                        bgEzAuthIsPass = True
                    End If
                End If

            Else
                sChkAuthErrCode = sChkAuthErrCode & "100000"
            End If
        End If
    End Function

    ''' <summary>
    ''' Builds an 8-character code by counting, for each of the eight bit positions, how many
    ''' characters have that bit set across a subsequence of the check code, the address tail,
    ''' version, date, random part and expiry.
    ''' </summary>
    Private Function Ez_GetAuthCode_DvbExpdate(sMacAdd As String, sCadVer As String, sAvDate As String, sRanden As String, sExpDate As String) As String

        Dim i, ii, iVal As Integer
        Dim s1, s2 As String
        Dim bChk As Boolean
        Dim iMaTric(8) As Integer
        Dim sMaTric(8) As String
        Dim sChkCode As String
        Dim sMacAdd_1 As String

        Dim iMaTric_2(8) As Integer
        Dim sMaTric_2(8) As String

        ' The check code is the lookup entry selected by the random part; sRanden needs at least
        ' two characters, because Asc of an empty string throws.
        sChkCode = Ez_GetAuthCode_FindChkCode(sRanden)
        sMacAdd_1 = ""
        ' The parity of the two character codes picks the subsequence: an even sum takes positions
        ' 2, 4, 6 and so on, an odd sum takes 1, 3, 5 up to Len-1; for "2B", 50+66=116 is even.
        i = Asc(Mid(sRanden, 1, 1)) + Asc(Mid(sRanden, 2, 1))
        If i = (2 * Int(i / 2)) Then
            bChk = False

            For iVal = 1 To Len(sChkCode)
                If bChk Then
                    sMacAdd_1 = sMacAdd_1 & Mid(sChkCode, iVal, 1)
                End If
                bChk = Not bChk
            Next iVal

        Else
            bChk = True
            For iVal = 1 To Len(sChkCode) - 1
                If bChk Then
                    sMacAdd_1 = sMacAdd_1 & Mid(sChkCode, iVal, 1)
                End If
                bChk = Not bChk
            Next iVal
        End If

        Dim ss As String
        Dim sPreChkCode As String
        ' The last eight characters of the 10-character address.
        ss = Mid(sMacAdd, 3, 8)
        sPreChkCode = sMacAdd_1

        For i = 1 To 8
            iMaTric_2(i) = 0
        Next i

        ' ChrBit gives eight binary digits with the most significant first, and digit i adds to
        ' counter i; "A" gives "01000001" and adds one to counters 2 and 8.
        For iVal = 1 To Len(sPreChkCode)
            s2 = Ez_GetAuthCode_DvbExpDate_ChrBit(Mid(sPreChkCode, iVal, 1))
            For i = 1 To 8
                iMaTric_2(i) = iMaTric_2(i) + Val(Mid(s2, i, 1))
            Next i
        Next iVal


        For iVal = 1 To Len(ss)
            s2 = Ez_GetAuthCode_DvbExpDate_ChrBit(Mid(ss, iVal, 1))
            For i = 1 To 8
                iMaTric_2(i) = iMaTric_2(i) + Val(Mid(s2, i, 1))
            Next i
        Next iVal

        For iVal = 1 To Len(sCadVer)
            s2 = Ez_GetAuthCode_DvbExpDate_ChrBit(Mid(sCadVer, iVal, 1))
            For i = 1 To 8
                iMaTric_2(i) = iMaTric_2(i) + Val(Mid(s2, i, 1))
            Next i
        Next iVal

        For iVal = 1 To Len(sAvDate)
            s2 = Ez_GetAuthCode_DvbExpDate_ChrBit(Mid(sAvDate, iVal, 1))
            For i = 1 To 8
                iMaTric_2(i) = iMaTric_2(i) + Val(Mid(s2, i, 1))
            Next i
        Next iVal

        For iVal = 1 To Len(sRanden)
            s2 = Ez_GetAuthCode_DvbExpDate_ChrBit(Mid(sRanden, iVal, 1))
            For i = 1 To 8
                iMaTric_2(i) = iMaTric_2(i) + Val(Mid(s2, i, 1))
            Next i
        Next iVal

        For iVal = 1 To Len(sExpDate)
            s2 = Ez_GetAuthCode_DvbExpDate_ChrBit(Mid(sExpDate, iVal, 1))
            For i = 1 To 8
                iMaTric_2(i) = iMaTric_2(i) + Val(Mid(s2, i, 1))
            Next i
        Next iVal

        ' Counts below 10 become a digit, and 10 and above become Chr(n+55), so 10 gives "A" and
        ' 15 gives "F"; a count of 36 or more gives characters past "Z", such as "[" for 36.
        For i = 1 To 8
            sMaTric_2(i) = ""
            If iMaTric_2(i) < 10 Then
                sMaTric_2(i) = iMaTric_2(i)
            Else
                sMaTric_2(i) = Chr(iMaTric_2(i) + 55)
            End If
        Next i

        Ez_GetAuthCode_DvbExpdate = ""

        ' Prepending reverses the order, so counter 8 comes first in the result and counter 1
        ' last.
        For i = 1 To 8
            Ez_GetAuthCode_DvbExpdate = sMaTric_2(i) & Ez_GetAuthCode_DvbExpdate

        Next i


    End Function

    ''' <summary>
    ''' Converts the first character's code to binary by repeated division by two, building the
    ''' digits with the most significant first and padding on the left to eight: "5" (53) becomes
    ''' "110101", then "00110101".
    ''' </summary>
    Private Function Ez_GetAuthCode_DvbExpDate_ChrBit(sS1 As String) As String

        Dim ii, i, iVal As Integer
        Dim bChk As Boolean

        Dim s2, s3, s4 As String
        Dim iVal2, iVal3 As Integer


        iVal = Asc(sS1)
        ' Code 0 returns at once, because the loop would produce only "0" before padding.
        If iVal = 0 Then
            Ez_GetAuthCode_DvbExpDate_ChrBit = "00000000"
            Exit Function
        End If

        s3 = ""
        bChk = True

        Do While bChk
            iVal2 = (iVal - (Int(iVal / 2) * 2))
            s3 = CStr(iVal2) & s3
            iVal = Int(iVal / 2)
            If iVal = 0 Then bChk = False

        Loop

        If Len(s3) < 8 Then
            iVal2 = 8 - Len(s3)
            For i = 1 To iVal2
                s3 = "0" & s3
            Next i
        End If

        Ez_GetAuthCode_DvbExpDate_ChrBit = s3

    End Function

    ''' <summary>
    ''' Decodes the 13-character code, rejects a date field below 1 or an address that is not 10
    ''' characters, compares the rebuilt Ez_GetAuthCode result with the code's embedded 8
    ''' characters, then checks the date window; each stage appends "0" or "1" to sChkAuthErrCode.
    ''' </summary>
    Private Function Ez_GetAuthCode_ChkAuth(sMac As String, sACode As String) As Boolean

        ' 檢查MAC的驗證密碼
        Ez_GetAuthCode_ChkAuth = True

        Dim sVer As String
        Dim sAdd As String
        Dim sMac_1 As String
        Dim sAvDate As String

        Dim sRandan As String

        sVer = ""
        sAdd = ""
        sMac_1 = ""
        sAvDate = ""

        ' VB.NET passes the four extra arguments ByVal by default, so the callee's assignments
        ' never come back; every field is sliced from the returned 18-character string below.
        sRandan = Ez_GetAuthCode_ChkAuth_FindVerDateRanden(sACode, sVer, sAdd, sMac_1, sAvDate)

        ' Returned layout: 1 to 2 are the random part, 3 to 6 the version, 7 to 10 the date, 11 to
        ' 18 the expected code; here sVer takes the random part, sAdd the version and sMac_1 the
        ' date.
        sVer = Mid(sRandan, 1, 2)
        sAdd = Mid(sRandan, 3, 4)
        sMac_1 = Mid(sRandan, 7, 4)
        '----------------------

        sgEzAuth_sRandan = Mid(sRandan, 1, 2)
        sgEzAuth_sCadVer = Mid(sRandan, 3, 4)
        sgEzAuth_sAvDate = Mid(sRandan, 7, 4)
        ' From here, sAvDate holds the 8-character expected code, not a date.
        sAvDate = Mid(sRandan, 11, 8)
        '------------------


        '檢測
        If Val(sMac_1) < 1 Then
            ' A date field whose value is below 1, such as "0000" or text Val reads as 0, fails at
            ' the first stage.
            sChkAuthErrCode = sChkAuthErrCode & "1"
            Ez_GetAuthCode_ChkAuth = False
            Exit Function
        End If
        sChkAuthErrCode = sChkAuthErrCode & "0"

        '密碼
        If Len(sMac) <> 10 Then
            ' The address must be exactly ten characters, because Ez_GetAuthCode swaps its
            ' characters in pairs through position 10.
            Ez_GetAuthCode_ChkAuth = False
            sChkAuthErrCode = sChkAuthErrCode & "1"
            Exit Function
        End If
        sChkAuthErrCode = sChkAuthErrCode & "0"

        ' Arguments go in the order address, version, date, random part; the 8-character result
        ' must equal the code's embedded characters.
        sRandan = Ez_GetAuthCode(sMac, sAdd, sMac_1, sVer)
        If sRandan <> sAvDate Then
            Ez_GetAuthCode_ChkAuth = False
            sChkAuthErrCode = sChkAuthErrCode & "1"
            Exit Function
        End If
        sChkAuthErrCode = sChkAuthErrCode & "0"

        sChkAuthErrCode = sChkAuthErrCode & "0"
        ' A date field of exactly 2612 ends the check here as a pass, with no calendar test.
        If sMac_1 = "2612" Then
            sChkAuthErrCode = sChkAuthErrCode & "0"
            Exit Function
        End If

        Dim s1 As String
        Dim iDate_1, iDate_2, iDate_3 As Integer
        Dim yymm As String
        Dim dtNow As Date

        ' Builds today's year and month as a number: March 2024 gives "24" & "0" & "3", which is
        ' 2403, and November gives 2411.
        dtNow = Now()

        yymm = dtNow.Month.ToString()
        s1 = dtNow.Year.ToString()
        sRandan = dtNow.Day.ToString()
        If Len(yymm) = 1 Then
            iDate_1 = Val(Right(s1, 2) & "0" & yymm)
        Else
            iDate_1 = Val(Right(s1, 2) & yymm)
        End If

        ' The record's date field is the upper bound, read as a year-month number.
        iDate_3 = Val(sMac_1)
        If Len(yymm) = 1 Then
            ' FindStartDate returns 1 for any input, so the lower bound is always 1.
            iDate_2 = Ez_GetAuthCode_ChkAuth_FindStartDate(Mid(s1, 3, 2) & "0" & yymm)
        Else
            iDate_2 = Ez_GetAuthCode_ChkAuth_FindStartDate(Mid(s1, 3, 2) & yymm)
        End If

        ' Passes when today's year-month is between 1 and the date field inclusive; "2412" passes
        ' through December 2024 (2412) and fails from January 2025 (2501).
        If iDate_1 >= iDate_2 And iDate_1 <= iDate_3 Then
            sChkAuthErrCode = sChkAuthErrCode & "0"
        Else
            Ez_GetAuthCode_ChkAuth = False
            sChkAuthErrCode = sChkAuthErrCode & "1"
        End If

    End Function

    ''' <summary>
    ''' Returns 1 whatever the input.
    ''' </summary>
    Private Function Ez_GetAuthCode_ChkAuth_FindStartDate(sToDay As String) As Integer

        Ez_GetAuthCode_ChkAuth_FindStartDate = 1

    End Function

    ''' <summary>
    ''' Reads ezcp.txt from the support folder, keeps its first line and treats the second as a
    ''' stored year-month; returns Val(sToDay) when none is stored or today is not earlier,
    ''' otherwise 9999.
    ''' </summary>
    Private Function Ez_GetAuthCode_ChkAuth_FindStartDate_Old(sToDay As String) As Integer

        Ez_GetAuthCode_ChkAuth_FindStartDate_Old = 9999
        Dim sFilePath As String
        Dim sFileName As String
        Dim sTemp As String
        Dim myRecord As Object
        Dim myStrings() As String

        Dim ii As Integer

        sFilePath = sgEzCadAuth_AppPath & "/support"

        sFileName = sFilePath & "/ezcp.txt"
        sTemp = ""

        If bgEzFile_FileExist(sFileName) Then
            myRecord = bgEzFile_ReadFile(sFileName)

            ' Only a non-Nothing read result is used as the line array.
            If TypeName(myRecord) <> "Nothing" Then

                myStrings = myRecord
                sFileName = ""
                sTemp = ""
                For ii = 0 To myStrings.Length - 1
                    If ii = 0 Then sFileName = myStrings(ii)
                    If ii = 1 Then sTemp = myStrings(ii)
                Next

                ' The stored value moves forward only: it takes today's value when empty or when
                ' today is greater or equal, and stays otherwise.
                If sTemp = "" Then
                    sTemp = sToDay
                    Ez_GetAuthCode_ChkAuth_FindStartDate_Old = Val(sToDay)
                Else
                    If Val(sToDay) >= Val(sTemp) Then
                        sTemp = sToDay
                        Ez_GetAuthCode_ChkAuth_FindStartDate_Old = Val(sToDay)
                    End If
                End If
            End If
        End If

        ' Rewrites the file every time; if it was missing or unreadable, sFileName still holds the
        ' file's own path, and that path becomes the first line.
        Using sw As IO.StreamWriter = IO.File.CreateText(sFilePath & "/ezcp.txt")
            sw.WriteLine(sFileName)
            sw.WriteLine(sTemp)
            sw.Flush()

        End Using


    End Function

    ''' <summary>
    ''' Maps a four-digit version code to a version string, returning "15" for any code not listed.
    ''' </summary>
    Private Function Ez_GetAuthCode_ChkAuth_TransCadVer(sCadVer As String) As String

        Ez_GetAuthCode_ChkAuth_TransCadVer = "15"
        Select Case sCadVer

            Case "2000"
                Ez_GetAuthCode_ChkAuth_TransCadVer = "15"
            Case "2002"
                Ez_GetAuthCode_ChkAuth_TransCadVer = "15.06"
            Case "2004"
                Ez_GetAuthCode_ChkAuth_TransCadVer = "16"
            Case "2005"
                Ez_GetAuthCode_ChkAuth_TransCadVer = "16.1"
            Case "2006"
                Ez_GetAuthCode_ChkAuth_TransCadVer = "16.2"
            Case "2007"
                Ez_GetAuthCode_ChkAuth_TransCadVer = "17"

        End Select

    End Function

    ''' <summary>
    ''' Rebuilds the 8-character code: 33 rows of eight bit columns come from the address, the check
    ''' code, the version and date digits, and three lookup entries; each column total then maps to
    ''' one character.
    ''' </summary>
    Public Function Ez_GetAuthCode(sMacAdd As String, sCadVer As String, sAvDate As String, sRanden As String) As String

        Dim sLine As String
        Dim sAryStr As String
        Dim iSum(8) As Integer
        Dim strArr2(8) As String

        Dim aryList As New ArrayList

        '利用迴圈將 aryList 值以0、1 等數字, 將值塞到 ArrayList 裡
        Dim i As Integer
        Dim ii As Integer
        ' Fills indices 0 to 2000 with "1" before AuthChkCode_Ini, so the lookups at 1300 and
        ' above stay in range; any entry it leaves alone remains "1".
        For i = 0 To iGAuthChkCodeMax
            aryList.Add("1")
        Next i

        Dim iAvDate As Integer

        Call AuthChkCode_Ini(aryList)

        Dim sChkCode As String
        ' Row set B reads ten characters of this entry, so it must be at least ten characters
        ' long, because Asc of an empty Mid result throws.
        sChkCode = Ez_GetAuthCode_FindChkCode(sRanden)

        ' Placeholder; the final 8-character code replaces it at the end.
        Ez_GetAuthCode = "NULL"

        '檢測MacAdd,只能有字母
        If Len(sMacAdd) <> 10 Then
            Ez_GetAuthCode = False
        End If

        Dim iVal As Integer
        Dim iVal2 As Integer

        For i = 1 To Len(sMacAdd)
            iVal = Asc(Mid(sMacAdd, i, 1))
            Select Case iVal
                Case iVal > 47 And iVal < 58
                Case iVal > 64 And iVal < 91
                Case iVal > 96 And iVal < 123
                Case Else
                    Ez_GetAuthCode = False

            End Select
        Next i

        Dim sMac As String
        ' Swaps characters in pairs: "MA1A2B3C4D" becomes "AMA1B2C3D4".
        sMac = Mid(sMacAdd, 2, 1) & Mid(sMacAdd, 1, 1) & Mid(sMacAdd, 4, 1) & Mid(sMacAdd, 3, 1) & Mid(sMacAdd, 6, 1) & Mid(sMacAdd, 5, 1) & Mid(sMacAdd, 8, 1) & Mid(sMacAdd, 7, 1) & Mid(sMacAdd, 10, 1) & Mid(sMacAdd, 9, 1)
        '第2.4.6.8.10 & 第1.3.5.7.9

        Dim RS As String

        ' Each row is cleared before writing, because these arrays belong to the module and keep
        ' values from the previous call.
        For i = 1 To 10
            RS = Mid(sMac, i, 1)
            iVal = Asc(RS)

            For ii = 1 To 8
                iMaTricA(i, ii) = 0
            Next ii

            ' The start column is the row number mod 8, with 8 for multiples of 8, so rows 9 and
            ' 10 start at columns 1 and 2; this rotates each character's bits by its position.
            iVal2 = (i Mod 8)
            If iVal2 = 0 Then iVal2 = 8
            If i = 9 Then iVal2 = 1

            RS = " "
            ' Writes bits least significant first into consecutive columns, wrapping from 8 to 1;
            ' "A" (65) starting at column 1 gives 1,0,0,0,0,0,1,0.
            Do While RS <> "X"
                ' A character code of 0 leaves the row all zero.
                If iVal = 0 Then
                    RS = "X"
                Else
                    ii = iVal Mod 2
                    If ii = 0 Then
                        iMaTricA(i, iVal2) = 0
                    Else
                        iMaTricA(i, iVal2) = 1
                    End If

                    iVal = Int(iVal / 2)
                    ' A quotient of 2 means the remaining bits are "10", so 0 and then 1 go into
                    ' the next two columns and the loop stops.
                    If iVal = 2 Then
                        iVal2 = iVal2 + 1
                        If iVal2 = 9 Then iVal2 = 1
                        iMaTricA(i, iVal2) = 0
                        iVal2 = iVal2 + 1
                        If iVal2 = 9 Then iVal2 = 1
                        iMaTricA(i, iVal2) = 1
                        RS = "X"
                    End If

                    ' A quotient of 1 is the final set bit, written in the next column before
                    ' stopping.
                    If iVal = 1 Then
                        iVal2 = iVal2 + 1
                        If iVal2 = 9 Then iVal2 = 1
                        iMaTricA(i, iVal2) = 1
                        RS = "X"
                    End If

                End If
                ' The column advances after every pass and wraps from 8 to 1.
                iVal2 = iVal2 + 1
                If iVal2 = 9 Then iVal2 = 1
            Loop
            sLine = iMaTricA(i, 1) & iMaTricA(i, 2) & iMaTricA(i, 3) & iMaTricA(i, 4) & iMaTricA(i, 5) & iMaTricA(i, 6) & iMaTricA(i, 7) & iMaTricA(i, 8)

        Next i

        '2.型態二    ===============================================================================================

        For i = 1 To 10
            ' Same bit layout, applied to the check code's first ten characters.
            RS = Mid(sChkCode, i, 1)
            iVal = Asc(RS)

            For ii = 1 To 8
                iMaTricB(i, ii) = 0
            Next ii

            iVal2 = (i Mod 8)
            If iVal2 = 0 Then iVal2 = 8
            If i = 9 Then iVal2 = 1

            RS = " "
            Do While RS <> "X"
                If iVal = 0 Then
                    RS = "X"
                Else
                    ii = iVal Mod 2
                    If ii = 0 Then
                        iMaTricB(i, iVal2) = 0
                    Else
                        iMaTricB(i, iVal2) = 1
                    End If

                    iVal = Int(iVal / 2)

                    If iVal = 2 Then
                        iVal2 = iVal2 + 1
                        If iVal2 = 9 Then iVal2 = 1
                        iMaTricB(i, iVal2) = 0
                        iVal2 = iVal2 + 1
                        If iVal2 = 9 Then iVal2 = 1
                        iMaTricB(i, iVal2) = 1
                        RS = "X"
                    End If

                    If iVal = 1 Then
                        iVal2 = iVal2 + 1
                        If iVal2 = 9 Then iVal2 = 1
                        iMaTricB(i, iVal2) = 1
                        RS = "X"
                    End If

                End If
                iVal2 = iVal2 + 1
                If iVal2 = 9 Then iVal2 = 1
            Loop

            sLine = iMaTricB(i, 1) & iMaTricB(i, 2) & iMaTricB(i, 3) & iMaTricB(i, 4) & iMaTricB(i, 5) & iMaTricB(i, 6) & iMaTricB(i, 7) & iMaTricB(i, 8)
        Next i
        '3.型態三    ===============================================================================================
        '10進制化2
        iVal = Val(sCadVer) - 2000

        ' The version minus 2000 is written from column 1; "2008" gives 8, which sets only column
        ' 4.
        For ii = 1 To 8
            iMaTricC(1, ii) = 0
        Next ii

        iVal2 = 1

        RS = " "
        Do While RS <> "X"
            If iVal = 0 Then
                RS = "X"
            Else
                ii = iVal Mod 2
                If ii = 0 Then
                    iMaTricC(1, iVal2) = 0
                Else
                    iMaTricC(1, iVal2) = 1
                End If

                iVal = Int(iVal / 2)
                If iVal = 2 Then
                    iVal2 = iVal2 + 1
                    If iVal2 = 9 Then iVal2 = 1
                    iMaTricC(1, iVal2) = 0
                    iVal2 = iVal2 + 1
                    If iVal2 = 9 Then iVal2 = 1
                    iMaTricC(1, iVal2) = 1
                    RS = "X"
                End If

                If iVal = 1 Then
                    iVal2 = iVal2 + 1
                    If iVal2 = 9 Then iVal2 = 1
                    iMaTricC(1, iVal2) = 1
                    RS = "X"
                End If

            End If
            iVal2 = iVal2 + 1
            If iVal2 = 9 Then iVal2 = 1

        Loop
        sLine = iMaTricC(1, 1) & iMaTricC(1, 2) & iMaTricC(1, 3) & iMaTricC(1, 4) & iMaTricC(1, 5) & iMaTricC(1, 6) & iMaTricC(1, 7) & iMaTricC(1, 8)

        ' The first two date digits: "2412" gives 24, which sets columns 4 and 5.
        iVal = Val(Mid(sAvDate, 1, 2))
        '10進制化2
        '------------------------------------------------------------------------------------

        For ii = 1 To 8
            iMaTricC(2, ii) = 0
        Next ii

        iVal2 = 1
        RS = " "
        Do While RS <> "X"
            If iVal = 0 Then
                RS = "X"
            Else
                ii = iVal Mod 2
                If ii = 0 Then
                    iMaTricC(2, iVal2) = 0
                Else
                    iMaTricC(2, iVal2) = 1
                End If

                iVal = Int(iVal / 2)
                If iVal = 2 Then
                    iVal2 = iVal2 + 1
                    If iVal2 = 9 Then iVal2 = 1
                    iMaTricC(2, iVal2) = 0
                    iVal2 = iVal2 + 1
                    If iVal2 = 9 Then iVal2 = 1
                    iMaTricC(2, iVal2) = 1
                    RS = "X"
                End If

                If iVal = 1 Then
                    iVal2 = iVal2 + 1
                    If iVal2 = 9 Then iVal2 = 1
                    iMaTricC(2, iVal2) = 1
                    RS = "X"
                End If

            End If
            iVal2 = iVal2 + 1
            If iVal2 = 9 Then iVal2 = 1
        Loop

        sLine = iMaTricC(2, 1) & iMaTricC(2, 2) & iMaTricC(2, 3) & iMaTricC(2, 4) & iMaTricC(2, 5) & iMaTricC(2, 6) & iMaTricC(2, 7) & iMaTricC(2, 8)

        ' The last two date digits: "2412" gives 12, which sets columns 3 and 4.
        iVal = Val(Mid(sAvDate, 3, 2))
        '10進制化2
        '------------------------------------------------------------------------------------

        For ii = 1 To 8
            iMaTricC(3, ii) = 0
        Next ii

        iVal2 = 1
        RS = " "
        Do While RS <> "X"
            If iVal = 0 Then
                RS = "X"
            Else
                ii = iVal Mod 2
                If ii = 0 Then
                    iMaTricC(3, iVal2) = 0
                Else
                    iMaTricC(3, iVal2) = 1
                End If

                iVal = Int(iVal / 2)
                If iVal = 2 Then
                    iVal2 = iVal2 + 1
                    If iVal2 = 9 Then iVal2 = 1
                    iMaTricC(3, iVal2) = 0
                    iVal2 = iVal2 + 1
                    If iVal2 = 9 Then iVal2 = 1
                    iMaTricC(3, iVal2) = 1
                    RS = "X"
                End If

                If iVal = 1 Then
                    iVal2 = iVal2 + 1
                    If iVal2 = 9 Then iVal2 = 1
                    iMaTricC(3, iVal2) = 1
                    RS = "X"
                End If

            End If
            iVal2 = iVal2 + 1
            If iVal2 = 9 Then iVal2 = 1

        Loop

        sLine = iMaTricC(3, 1) & iMaTricC(3, 2) & iMaTricC(3, 3) & iMaTricC(3, 4) & iMaTricC(3, 5) & iMaTricC(3, 6) & iMaTricC(3, 7) & iMaTricC(3, 8)


        '  4.型態四====================================================================================
        '1300-1350 For AvDate

        iAvDate = Val(Mid(sAvDate, 1, 2))
        ' Entry 1300 plus the first two date digits, so "2412" reads index 1324; the entry needs
        ' at least five characters.
        sAryStr = aryList(iAvDate + 1300)

        For i = 1 To 5
            RS = Mid(sAryStr, i, 1)
            iVal = Asc(RS)
            For ii = 1 To 8
                iMaTricD(i, ii) = 0
            Next ii

            iVal2 = (i Mod 8)
            If iVal2 = 0 Then iVal2 = 8
            If i = 9 Then iVal2 = 1

            RS = " "
            Do While RS <> "X"
                If iVal = 0 Then
                    RS = "X"
                Else
                    ii = iVal Mod 2
                    If ii = 0 Then
                        iMaTricD(i, iVal2) = 0
                    Else
                        iMaTricD(i, iVal2) = 1
                    End If

                    iVal = Int(iVal / 2)

                    If iVal = 2 Then
                        iVal2 = iVal2 + 1
                        If iVal2 = 9 Then iVal2 = 1
                        iMaTricD(i, iVal2) = 0
                        iVal2 = iVal2 + 1
                        If iVal2 = 9 Then iVal2 = 1
                        iMaTricD(i, iVal2) = 1
                        RS = "X"
                    End If

                    If iVal = 1 Then
                        iVal2 = iVal2 + 1
                        If iVal2 = 9 Then iVal2 = 1
                        iMaTricD(i, iVal2) = 1
                        RS = "X"
                    End If

                End If
                iVal2 = iVal2 + 1
                If iVal2 = 9 Then iVal2 = 1
            Loop
            sLine = iMaTricD(i, 1) & iMaTricD(i, 2) & iMaTricD(i, 3) & iMaTricD(i, 4) & iMaTricD(i, 5) & iMaTricD(i, 6) & iMaTricD(i, 7) & iMaTricD(i, 8)

        Next i

        '1350-1400
        iAvDate = Val(Mid(sAvDate, 3, 2))
        ' Entry 1350 plus the last two date digits, so "2412" reads index 1362; two characters are
        ' used.
        sAryStr = aryList(iAvDate + 1350)

        For i = 1 To 2
            RS = Mid(sAryStr, i, 1)
            iVal = Asc(RS)
            For ii = 1 To 8
                iMaTricE(i, ii) = 0
            Next ii

            iVal2 = (i Mod 8)
            If iVal2 = 0 Then iVal2 = 8
            If i = 9 Then iVal2 = 1

            RS = " "
            Do While RS <> "X"
                If iVal = 0 Then
                    RS = "X"
                Else
                    ii = iVal Mod 2
                    If ii = 0 Then
                        iMaTricE(i, iVal2) = 0
                    Else
                        iMaTricE(i, iVal2) = 1
                    End If

                    iVal = Int(iVal / 2)

                    If iVal = 2 Then
                        iVal2 = iVal2 + 1
                        If iVal2 = 9 Then iVal2 = 1
                        iMaTricE(i, iVal2) = 0
                        iVal2 = iVal2 + 1
                        If iVal2 = 9 Then iVal2 = 1
                        iMaTricE(i, iVal2) = 1
                        RS = "X"
                    End If

                    If iVal = 1 Then
                        iVal2 = iVal2 + 1
                        If iVal2 = 9 Then iVal2 = 1
                        iMaTricE(i, iVal2) = 1
                        RS = "X"
                    End If

                End If
                iVal2 = iVal2 + 1
                If iVal2 = 9 Then iVal2 = 1
            Loop

            sLine = iMaTricE(i, 1) & iMaTricE(i, 2) & iMaTricE(i, 3) & iMaTricE(i, 4) & iMaTricE(i, 5) & iMaTricE(i, 6) & iMaTricE(i, 7) & iMaTricE(i, 8)
        Next i

        '5.型態五   =======================================================
        iVal = Val(sCadVer) - 2000

        ' Entry 1400 plus the version offset, so "2008" reads index 1408; three characters are
        ' used.
        sAryStr = aryList(iVal + 1400)

        For i = 1 To 3
            RS = Mid(sAryStr, i, 1)
            iVal = Asc(RS)
            For ii = 1 To 8
                iMaTricF(i, ii) = 0
            Next ii

            iVal2 = (i Mod 8)
            If iVal2 = 0 Then iVal2 = 8
            If i = 9 Then iVal2 = 1

            RS = " "
            Do While RS <> "X"
                If iVal = 0 Then
                    RS = "X"
                Else
                    ii = iVal Mod 2
                    If ii = 0 Then
                        iMaTricF(i, iVal2) = 0
                    Else
                        iMaTricF(i, iVal2) = 1
                    End If

                    iVal = Int(iVal / 2)

                    If iVal = 2 Then
                        iVal2 = iVal2 + 1
                        If iVal2 = 9 Then iVal2 = 1
                        iMaTricF(i, iVal2) = 0
                        iVal2 = iVal2 + 1
                        If iVal2 = 9 Then iVal2 = 1
                        iMaTricF(i, iVal2) = 1
                        RS = "X"
                    End If

                    If iVal = 1 Then
                        iVal2 = iVal2 + 1
                        If iVal2 = 9 Then iVal2 = 1
                        iMaTricF(i, iVal2) = 1
                        RS = "X"
                    End If

                End If

                iVal2 = iVal2 + 1
                If iVal2 = 9 Then iVal2 = 1
            Loop

            sLine = iMaTricF(i, 1) & iMaTricF(i, 2) & iMaTricF(i, 3) & iMaTricF(i, 4) & iMaTricF(i, 5) & iMaTricF(i, 6) & iMaTricF(i, 7) & iMaTricF(i, 8)
        Next i

        For i = 1 To 8
            iSum(i) = 0
            strArr2(i) = ""
        Next i

        ' Each column total runs over 10+10+3+5+2+3 = 33 rows, so it lies between 0 and 33.
        For i = 1 To 8
            For ii = 1 To 10
                iSum(i) = iSum(i) + iMaTricA(ii, i)
            Next ii

            For ii = 1 To 10
                iSum(i) = iSum(i) + iMaTricB(ii, i)
            Next ii

            For ii = 1 To 3
                iSum(i) = iSum(i) + iMaTricC(ii, i)
            Next ii

            For ii = 1 To 5
                iSum(i) = iSum(i) + iMaTricD(ii, i)
            Next ii

            For ii = 1 To 2
                iSum(i) = iSum(i) + iMaTricE(ii, i)
            Next ii

            For ii = 1 To 3
                iSum(i) = iSum(i) + iMaTricF(ii, i)
            Next ii

            ' Odd columns are replaced by 33 minus the total, which keeps them in 0 to 33; a total
            ' of 5 in column 1 becomes 28.
            Select Case i
                Case 1, 3, 5, 7
                    iSum(i) = 33 - iSum(i)
            End Select
            ' A fixed table turns each total from 0 to 33 into one character.
            Select Case iSum(i)
                Case 0
                    strArr2(i) = "P"
                Case 1
                    strArr2(i) = "F"
                Case 2
                    strArr2(i) = "K"
                Case 3
                    strArr2(i) = "3"
                Case 4
                    strArr2(i) = "U"
                Case 5
                    strArr2(i) = "A"
                Case 6
                    strArr2(i) = "B"
                Case 7
                    strArr2(i) = "S"
                Case 8
                    strArr2(i) = "D"
                Case 9
                    strArr2(i) = "Q"
                Case 10
                    strArr2(i) = "E"
                Case 11
                    strArr2(i) = "9"
                Case 12
                    strArr2(i) = "6"
                Case 13
                    strArr2(i) = "L"
                Case 14
                    strArr2(i) = "W"
                Case 15
                    strArr2(i) = "M"
                Case 16
                    strArr2(i) = "Y"
                Case 17
                    strArr2(i) = "H"
                Case 18
                    strArr2(i) = "C"
                Case 19
                    strArr2(i) = "T"
                Case 20
                    strArr2(i) = "4"
                Case 21
                    strArr2(i) = "G"
                Case 22
                    strArr2(i) = "Z"
                Case 23
                    strArr2(i) = "8"
                Case 24
                    strArr2(i) = "X"
                Case 25
                    strArr2(i) = "7"
                Case 26
                    strArr2(i) = "V"
                Case 27
                    strArr2(i) = "R"
                Case 28
                    strArr2(i) = "J"
                Case 29
                    strArr2(i) = "7"
                Case 30
                    strArr2(i) = "2"
                Case 31
                    strArr2(i) = "5"
                Case 32
                    strArr2(i) = "N"

                Case 33
                    strArr2(i) = "X"


            End Select

        Next i

        ' Joins columns 1 to 8 into the 8-character code the callers compare.
        sLine = ""
        For i = 1 To 8
            sLine = sLine & strArr2(i)
        Next i

        Ez_GetAuthCode = sLine

        aryList.Clear()

        aryList = Nothing

    End Function

    ''' <summary>
    ''' Picks a lookup entry from a two-character code by multiplying the characters' weights: "1"
    ''' to "9" weigh 1 to 9, "0" weighs 10, and letters in either case weigh 11 to 36; for "2B",
    ''' 2×12 gives index 24.
    ''' </summary>
    Private Function Ez_GetAuthCode_FindChkCode(sPreCode As String) As String

        Dim aryList As New ArrayList
        Dim i As Integer
        For i = 0 To iGAuthChkCodeMax
            aryList.Add("1")
        Next i

        ' A fresh list is filled on every call, so nothing is cached between calls.
        Call AuthChkCode_Ini(aryList)

        Dim s1, s2 As String
        Dim i1, i2 As Integer
        Dim ii As Integer

        s1 = sPreCode

        ' Any other length, or a character outside digits and letters, leaves a weight of 0 and
        ' selects entry 0; the largest product, 36×36=1296, stays within 0 to 2000.
        If Len(s1) = 2 Then
            s2 = Mid(s1, 1, 1)
            s1 = Mid(s1, 2, 1)

            If Asc(s2) = 48 Then i1 = 10
            If Asc(s2) > 48 And Asc(s2) < 58 Then
                i1 = Val(s2)
            Else
                If Asc(UCase(s2)) > 64 And Asc(UCase(s2)) < 91 Then i1 = Asc(UCase(s2)) - 64 + 10

            End If

            If Asc(s1) = 48 Then i2 = 10
            If Asc(s1) > 48 And Asc(s1) < 58 Then
                i2 = Val(s1)
            Else
                If Asc(UCase(s1)) > 64 And Asc(UCase(s1)) < 91 Then i2 = Asc(UCase(s1)) - 64 + 10
            End If
        End If

        ii = i1 * i2


        Ez_GetAuthCode_FindChkCode = aryList(ii)
        aryList.Clear()
        aryList = Nothing

    End Function

    ''' <summary>
    ''' Splits a 13-character code: characters 4 and 9 form the random part, 2 the version, 7 and 12
    ''' the date, and the other eight the expected code; the result joins them as 2+4+4+8
    ''' characters.
    ''' </summary>
    Private Function Ez_GetAuthCode_ChkAuth_FindVerDateRanden(sACode As String, sRandan As String, sCadVer As String, sAvDate As String, sAuCode As String) As String

        Ez_GetAuthCode_ChkAuth_FindVerDateRanden = ""
        Dim s1 As String
        s1 = sACode
        sRandan = Mid(s1, 0 + 4, 1) & Mid(s1, 0 + 9, 1)


        Select Case Mid(s1, 0 + 2, 1)

            Case "X"
                sCadVer = sgEzAuth_DrvVerDate
            Case "Y"
                sCadVer = "2014"
            Case Else
                ' Other characters give 2000 plus the letter offset, so "I" gives 2008, and the
                ' integer becomes a four-digit string.
                sCadVer = iGAuthChkCodeMax + Asc(Mid(s1, 0 + 2, 1)) - 65


        End Select


        Select Case Mid(s1, 0 + 7, 1)

            Case "X"
                sAvDate = "15"
            Case "Y"
                sAvDate = "21"
            Case Else
                ' Letters give their offset plus 7, zero-padded: "A" gives "07" and "D" gives
                ' "10".
                sAvDate = Asc(Mid(s1, 0 + 7, 1)) - 65 + 7
                If Len(sAvDate) = 1 Then sAvDate = "0" & sAvDate

        End Select

        Select Case Mid(s1, 0 + 12, 1)

            Case "X"
                sAvDate = sAvDate & "09"
            Case Else
                ' Letters give their offset plus 1 as two digits: "C" gives "03" and "L" gives
                ' "12".
                If Asc(Mid(s1, 0 + 12, 1)) - 65 + 1 < 10 Then
                    sAvDate = sAvDate & "0" & Asc(Mid(s1, 0 + 12, 1)) - 65 + 1
                Else
                    sAvDate = sAvDate & Asc(Mid(s1, 0 + 12, 1)) - 65 + 1
                End If
        End Select

        ' Positions 1, 3, 5, 6, 8, 10, 11 and 13 form the expected code that ChkAuth compares with
        ' Ez_GetAuthCode.
        sAuCode = Mid(s1, 0 + 1, 1) & Mid(s1, 0 + 3, 1) & Mid(s1, 0 + 5, 1) & Mid(s1, 0 + 6, 1) & Mid(s1, 0 + 8, 1) & Mid(s1, 0 + 10, 1) & Mid(s1, 0 + 11, 1) & Mid(s1, 0 + 13, 1)
        Ez_GetAuthCode_ChkAuth_FindVerDateRanden = sRandan & sCadVer & sAvDate & sAuCode

    End Function

    ''' <summary>
    ''' Returns "" when the file is missing, unreadable, or has no matching line.
    ''' </summary>
    Private Function Ez_GetAuthCode_ReadAuthCode_FromTxtFile(sMdbPath As String, sMac As String) As String

        Ez_GetAuthCode_ReadAuthCode_FromTxtFile = ""

        Dim sFile As String
        sFile = sMdbPath & "\\ezauth.txt"


        Dim sTempAdd As String
        Dim sTempAdd_2 As String
        Dim sTempRandan As String

        Dim myRecord As Object
        Dim myStrings() As String

        Dim ii, i, ii2, iVal As Integer

        If bgEzFile_FileExist(sFile) Then
            myRecord = bgEzFile_ReadFile(sFile)

            If TypeName(myRecord) = "Nothing" Then
                Exit Function
            End If

            myStrings = myRecord

            For ii = 0 To myStrings.Length - 1
                sTempAdd = Trim(myStrings(ii))

                ' Finds the first comma; setting i to Len ends the loop after this pass; iVal is
                ' not reset per line, so a line without a comma uses the position found on an
                ' earlier line, or 0 on the first.
                For i = 1 To Len(sTempAdd)
                    If Mid(sTempAdd, i, 1) = "," Then
                        iVal = i
                        i = Len(sTempAdd)
                    End If
                Next i

                ' Takes 11 characters starting seven past the first comma and adds the "00-MA-"
                ' prefix, the same form GetMacAdd builds: "X,AA-BB-CC-DD-EE-FF,..." yields
                ' "00-MA-CC-DD-EE-FF".
                sTempAdd_2 = Mid(sTempAdd, iVal + 7, 11)
                sTempAdd_2 = "00-MA-" & sTempAdd_2

                ii2 = 0
                ' Finds the second comma; up to 23 characters after it, trimmed, form the record.
                For i = 1 To Len(sTempAdd)
                    If Mid(sTempAdd, i, 1) = "," Then
                        ii2 = ii2 + 1
                        If ii2 = 2 Then
                            iVal = i
                            i = Len(sTempAdd)
                        End If
                    End If
                Next i

                sTempRandan = Trim(Mid(sTempAdd, iVal + 1, 23))

                ' Matching ignores case and the loop does not stop, so the last matching line
                ' wins.
                If UCase(sTempAdd_2) = UCase(sMac) Then Ez_GetAuthCode_ReadAuthCode_FromTxtFile = sTempRandan

            Next
        End If


    End Function

    ''' <summary>
    ''' Returns the fixed string "abc" without reading anything.
    ''' </summary>
    Private Function Ez_GetAuthCode_ReadAuthCode(sMdbPath As String, sMac As String, sRecName As String) As String

        Ez_GetAuthCode_ReadAuthCode = "abc"
        Exit Function


    End Function

    Public Sub EzAuth_GetMacAdd()

        Dim nics As NetworkInformation.NetworkInterface() = NetworkInformation.NetworkInterface.GetAllNetworkInterfaces()
        Dim properties As NetworkInformation.IPGlobalProperties = NetworkInformation.IPGlobalProperties.GetIPGlobalProperties()


        ' Clearing first means that finding no address leaves slot 1 empty, which Ez_AuthMain
        ' tests.
        sgEzAuth_MacAdd1 = ""
        sgEzAuth_MacAdd2 = ""
        sgEzAuth_MacAdd3 = ""

        Dim sStr As String
        Dim sStr2 As String

        Dim iChk As Integer = 0

        Dim i, iCut1 As Integer

        For Each adapter As NetworkInformation.NetworkInterface In nics
            If Not adapter.Supports(NetworkInformation.NetworkInterfaceComponent.IPv4) Then
            Else
                sStr = adapter.GetPhysicalAddress.ToString
                sStr2 = ""
                ' PhysicalAddress.ToString gives hex digits without separators; only 12-digit
                ' addresses are taken, and adapters with other lengths are skipped.
                If Len(sStr) = 12 Then


                    ' iCut1 flips between 1 and -1, so odd positions are appended alone and even
                    ' positions get a following dash, except position 12: "001A2B3C4D5E" becomes
                    ' "00-1A-2B-3C-4D-5E".
                    iCut1 = 1
                    For i = 1 To Len(sStr)
                        If iCut1 = 1 Then
                            sStr2 = sStr2 & Mid(sStr, i, 1)

                        Else
                            If i = 12 Then
                                sStr2 = sStr2 & Mid(sStr, i, 1)
                            Else
                                sStr2 = sStr2 & Mid(sStr, i, 1) & "-"

                            End If

                        End If

                        iCut1 = 0 - iCut1
                    Next i

                    ' The full dashed address is stored in sCarAdd at the next iCarNum index.
                    iCarNum = iCarNum + 1
                    sCarAdd(iCarNum) = sStr2

                    ' Keeps characters 7 to 17, the last four octets, and prefixes "00-MA-";
                    ' repeating the step leaves the value unchanged, e.g. "00-MA-2B-3C-4D-5E".
                    sStr2 = "00-MA-" & Mid(sStr2, 7, 11)
                    sStr2 = "00-MA-" & Mid(sStr2, 7, 11)
                    sStr2 = "00-MA-" & Mid(sStr2, 7, 11)

                    ' The first qualifying adapter fills all three slots, the second overwrites
                    ' slots 2 and 3, the third only slot 3; later adapters do not change any slot.
                    iChk = iChk + 1
                    Select Case iChk
                        Case 1
                            sgEzAuth_MacAdd1 = sStr2
                            sgEzAuth_MacAdd2 = sStr2
                            sgEzAuth_MacAdd3 = sStr2
                        Case 2
                            sgEzAuth_MacAdd2 = sStr2
                            sgEzAuth_MacAdd3 = sStr2
                        Case 3
                            sgEzAuth_MacAdd3 = sStr2
                    End Select

                End If

            End If
        Next

    End Sub

End Module
