Imports Microsoft.VisualBasic.Compatibility

''' <summary>
''' Works out which of the customer's accounting interfaces are enabled, from a machine-derived
''' customer ID sent to a web service, and checks the current import file's HHHFiles table against
''' that list. It also holds the URL-safe text coding and XOR text scrambling used for that request.
''' </summary>
Public Class clsAppType
    ''' <summary>
    ''' Counts download attempts in CheckCustomerInfo. GetUniqeWelbenor sets it to 0, and
    ''' CheckCustomerInfo sets it back to 0 once a response has been handled.
    ''' </summary>
    Public Property InternetCheckNO As Integer
    ''' <summary>
    ''' Raw response text from the customer service. Nothing means no response is waiting, which is
    ''' what both GetInterfaceToCustomer and the retry loop test for.
    ''' </summary>
    Private strdata As String
    ''' <summary>
    ''' Drive serial text followed by the ini discNumber; it is scrambled and sent as the
    ''' customerId.
    ''' </summary>
    Private uniqueWelbenorID As String
    Private sserverdate As String
    ''' <summary>
    ''' Bounds 0 to 100 give 101 slots, indexed by the interface ID the web service returns. Slots
    ''' that LoadWebInterfacesArray does not fill stay Nothing.
    ''' </summary>
    Private WebInterfacesArray(100) As String
    Private myIni As clsIni
    ''' <summary>
    ''' One shared client, used both for the customer XML request and for the server date request.
    ''' </summary>
    Public webClient As New Net.WebClient
    ''' <summary>
    ''' Folder under the user profile that holds welbenor.ini; it ends in a backslash so the file
    ''' name can be appended directly.
    ''' </summary>
    Private iniPath As String = Environment.GetFolderPath(Environment.SpecialFolder.UserProfile) & "\welbenorSettings\"
    ''' <summary>
    ''' Comma list of the web interface IDs read from the customer XML, for example "8,43,47".
    ''' </summary>
    Private Interfaces As String = ""
    ''' <summary>
    ''' Path of the file being imported; each query method hands it to clsConn as CurFilePath.
    ''' </summary>
    Private _CurFileImport As String
    Property CurFileImport() As String
        Get
            Return _CurFileImport
        End Get
        Set(ByVal value As String)
            _CurFileImport = value
        End Set
    End Property

    ''' <summary>
    ''' Comma list of local e_ApplicationType numbers built by translateInterfaces. Both
    ''' ChekInterfaceInHHHFiles overloads and ChekFilesInHHHFiles_old test against it.
    ''' </summary>
    Private InterfacesLocal As String = ""

    ''' <summary>
    ''' Entry point. It builds the machine ID and then fetches and parses the customer's interfaces,
    ''' but only when no response is pending.
    ''' </summary>
    Public Sub GetInterfaceToCustomer()
        Try
            If IsNothing(strdata) Then
                GetUniqeWelbenor()
                ' Guards on the counter that GetUniqeWelbenor has just set to 0. If that method
                ' fails before the reset, a counter left at 10 or more skips the network call.
                If (InternetCheckNO < 10) Then
                    CheckCustomerInfo()
                End If
            End If
        Catch ex As Exception
        End Try
    End Sub
    ''' <summary>
    ''' Builds uniqueWelbenorID from the drive serial and the discNumber stored in the "misc"
    ''' section of welbenor.ini. A missing key contributes an empty string.
    ''' </summary>
    Private Sub GetUniqeWelbenor()
        Dim discNumber As String
        Dim HDNumber As String
        Try
            myIni = New clsIni(iniPath & "welbenor.ini")
            discNumber = myIni.GetString("misc", "discNumber", "")
            Dim drive As String = "c:\" 'only tested with c drive, not sure the behaviour with other drives
            HDNumber = GetDriveSerialNumber(drive)
            InternetCheckNO = 0
            uniqueWelbenorID = HDNumber & discNumber
        Catch ex As Exception
        End Try
    End Sub
    ''' <summary>
    ''' Reads interfaceID1, interfaceID2 and interfaceID3 from the first customer element, joins
    ''' them with commas and translates them to local numbers.
    ''' </summary>
    Private Sub GetIntefaceFromXml()
        Dim i As Integer
        Dim IID As String
        Try
            Dim doc As XElement
            doc = XElement.Parse(strdata)

            For i = 1 To 3
                ' First throws if the customer element or any interfaceID element is absent. The
                ' Catch then ends the method, and translateInterfaces is not reached.
                IID = doc.Elements("customer").First.Elements("interfaceID" & i.ToString).First.Value
                If Interfaces <> "" Then
                    Interfaces = Interfaces + ","
                End If
                Interfaces = Interfaces + IID
            Next

            ' translateInterfaces fills InterfacesLocal as a side effect; that field, not this
            ' assignment, is what the checking methods read.
            Interfaces = translateInterfaces(Interfaces)
        Catch ex As Exception
        End Try
    End Sub
    ''' <summary>
    ''' For each comma-separated web ID, it takes the web name stored at that index and turns it
    ''' into a local number. Numbers other than -99 are appended to InterfacesLocal. Example:
    ''' "8,43,47" gives "1,4,3".
    ''' </summary>
    Function translateInterfaces(ByVal interfacesIds As String) As String
        Dim rez As String
        Dim i As Integer
        Try
            Dim customerInterfacesArr As String()
            ' Refills the lookup table on every call so the indexes below are populated before
            ' they are used.
            LoadWebInterfacesArray()
            customerInterfacesArr = Split(interfacesIds, ",")

            For i = 0 To customerInterfacesArr.Length - 1
                ' The string ID is used as the array index through implicit conversion. An ID
                ' above 100 raises an exception, and the Catch stops the loop at that point.
                If GetLocalInterfaceID(WebInterfacesArray(customerInterfacesArr(i))) <> -99 Then
                    If InterfacesLocal <> "" Then
                        InterfacesLocal = InterfacesLocal & ","
                    End If
                    InterfacesLocal = InterfacesLocal & GetLocalInterfaceID(WebInterfacesArray(customerInterfacesArr(i))).ToString
                End If
            Next
        Catch ex As Exception
        End Try
    End Function
    ''' <summary>
    ''' Maps a web interface name to an e_ApplicationType value by substring match, returning -99
    ''' when nothing matches.
    ''' </summary>
    Private Function GetLocalInterfaceID(ByVal IDweb As String) As Integer
        Try
            ' Select Case True tests each Contains in order and returns on the first one that is
            ' True. The name at index 22 contains two of these words; the earlier Case wins, so it
            ' maps to 1.
            Select Case True
                Case IDweb.Contains("Sap")
                    Return e_ApplicationType.app_Sap
                Case IDweb.Contains("אקסל")
                    Return e_ApplicationType.app_excel
                Case IDweb.Contains("חשבשבת")
                    Return e_ApplicationType.app_Hashavshevet
                Case IDweb.Contains("פריוריטי")
                    Return e_ApplicationType.app_Priority
                Case IDweb.Contains("זום")
                    Return e_ApplicationType.app_ZoomBusiness
                Case IDweb.Contains("ריווחית")
                    Return e_ApplicationType.app_QuadazaOnline
                Case IDweb.Contains("יש כיסוי")
                    Return e_ApplicationType.app_YeshKisui
                Case IDweb.Contains("מעלה")
                    Return e_ApplicationType.app_Maaleh
                Case IDweb.Contains("כספית")
                    Return e_ApplicationType.app_Kaspit
                Case IDweb.Contains("אשכול")
                    Return e_ApplicationType.app_Eshkol
                Case IDweb.Contains("ערדום")
                    Return e_ApplicationType.app_Hardom
                Case IDweb.Contains("מנג`ר")
                    Return e_ApplicationType.app_Manager
                Case IDweb.Contains("איזימאצ")
                    Return e_ApplicationType.app_EzMatch
                Case IDweb.Contains("נשר")
                    Return e_ApplicationType.app_Nesher
                Case IDweb.Contains("קיטרון")
                    Return e_ApplicationType.app_Kitaron
            End Select
            ' Reached only when no Case matched, for example for the name at index 1.
            Return -99
        Catch ex As Exception
        End Try
    End Function
    ''' <summary>
    ''' Table from web interface ID to web name. Several IDs share one name, and these names are
    ''' what GetLocalInterfaceID matches against.
    ''' </summary>
    Private Sub LoadWebInterfacesArray()
        WebInterfacesArray(1) = "אין ממשק"
        WebInterfacesArray(2) = "חשבשבת דוס"
        WebInterfacesArray(3) = "חשבשבת חלונות"
        WebInterfacesArray(4) = "אינטגרל"
        WebInterfacesArray(6) = "בינה"
        WebInterfacesArray(8) = "אקסל"
        WebInterfacesArray(9) = "אקסל"
        WebInterfacesArray(10) = "אקסל"
        WebInterfacesArray(11) = "מעלה"
        WebInterfacesArray(12) = "אקסל"
        WebInterfacesArray(13) = "אקסל"
        WebInterfacesArray(14) = "אקסל"
        WebInterfacesArray(15) = "אקסל"
        WebInterfacesArray(16) = "אקסל"
        WebInterfacesArray(17) = "אקסל"
        WebInterfacesArray(18) = "איזי שייפ"
        WebInterfacesArray(19) = "-"
        WebInterfacesArray(21) = "אופטימה (חשבשבת דוס)"
        WebInterfacesArray(22) = "אקסל - פריוריטי"
        WebInterfacesArray(23) = "אקסל"
        WebInterfacesArray(24) = "אקסל"
        WebInterfacesArray(25) = "אקסל"
        WebInterfacesArray(26) = "אקסל"
        WebInterfacesArray(27) = "יש כיסוי"
        WebInterfacesArray(28) = "אקסל"
        WebInterfacesArray(29) = "אקסל"
        WebInterfacesArray(30) = "אקסל"
        WebInterfacesArray(31) = "אקסל"
        WebInterfacesArray(33) = "אקסל"
        WebInterfacesArray(34) = "אקסל"
        WebInterfacesArray(35) = "אקסל"
        WebInterfacesArray(36) = "אקסל"
        WebInterfacesArray(37) = "אקסל"
        WebInterfacesArray(38) = "אקסל"
        WebInterfacesArray(39) = "אקסל"
        WebInterfacesArray(40) = "מנג`ר"
        WebInterfacesArray(41) = "כספית"
        WebInterfacesArray(42) = "ריווחית"
        WebInterfacesArray(43) = "פריוריטי"
        WebInterfacesArray(44) = "זום לעסקים"
        WebInterfacesArray(45) = "אשכול"
        WebInterfacesArray(46) = "ריווחית אונליין"
        WebInterfacesArray(47) = "Sap"
        WebInterfacesArray(48) = "ערדום"
        WebInterfacesArray(49) = "איזימאצ"
        WebInterfacesArray(50) = "נשר"
        WebInterfacesArray(51) = "קיטרון"
    End Sub
    ''' <summary>
    ''' Reads AppTypeNum from the import file's HHHFiles table. An empty table returns True.
    ''' Otherwise the first row decides the result: True if its number appears in InterfacesLocal,
    ''' or False after storing that number in NumInterface. An exception returns False.
    ''' </summary>
    Function ChekInterfaceInHHHFiles() As Boolean
        Dim strSQL As String
        Dim conn As clsConn
        Dim dtHHHFiles As DataSet
        Dim rowCnt As Integer
        Try
            strSQL = "select AppTypeNum from HHHFiles"
            conn = New clsConn
            ' Must be set before Execute so that clsConn reads the file being imported.
            conn.CurFilePath = Me.CurFileImport
            dtHHHFiles = conn.Execute(strSQL)

            Dim i As Integer
            If dtHHHFiles.Tables(0).Rows.Count > 0 Then
                For i = 0 To dtHHHFiles.Tables(0).Rows.Count - 1
                    If InterfacesLocal.Contains(dtHHHFiles.Tables(0).Rows(i).Item(0).ToString) Then
                        Return True
                    Else
                        NumInterface = dtHHHFiles.Tables(0).Rows(i).Item(0).ToString
                        Return False
                    End If
                Next
            Else
                ' No rows means nothing to check, so the file is accepted.
                Return True
            End If

            Return False
        Catch ex As Exception
        End Try
    End Function
    ''' <summary>
    ''' The same test for one given local number, for example 4, which is converted to the text "4"
    ''' for Contains. On a miss, the number is stored in NumInterface.
    ''' </summary>
    Function ChekInterfaceInHHHFiles(ByVal ISingleUse As Integer) As Boolean
        Try
            If InterfacesLocal.Contains(ISingleUse) Then
                Return True
            Else
                NumInterface = ISingleUse
                Return False
            End If
        Catch ex As Exception
        End Try
    End Function

    ''' <summary>
    ''' Returns the comma list of local numbers from InterfacesLocal that occur as AppTypeNum in
    ''' HHHFiles. For example, "1,4" with only 4 in the table gives "4". An exception, including
    ''' CInt of the empty element when InterfacesLocal is empty, returns Nothing.
    ''' </summary>
    Function ChekFilesInHHHFiles_old() As String
        Dim strSQL As String
        Dim conn As clsConn
        Dim dtHHHFiles As DataSet
        Dim rowCnt As Integer
        Dim retValue As String
        Dim i As Integer
        Dim InterfacesLocArr() As String
        Dim strAppNum As String
        Try
            conn = New clsConn
            conn.CurFilePath = Me.CurFileImport
            retValue = ""


            InterfacesLocArr = InterfacesLocal.Split(",")

            For i = 0 To InterfacesLocArr.Length - 1
                ' Runs one query per local number. CInt keeps the SQL value numeric.
                strAppNum = "select AppTypeNum from HHHFiles where AppTypeNum=" & CInt(InterfacesLocArr(i))
                dtHHHFiles = conn.Execute(strAppNum)
                If dtHHHFiles.Tables(0).Rows.Count > 0 Then
                    If retValue <> "" Then
                        retValue = retValue & ","
                    End If
                    retValue = retValue & InterfacesLocArr(i)
                End If
            Next
            Return retValue
        Catch ex As Exception
        End Try
    End Function

    ''' <summary>
    ''' Returns the distinct AppTypeNum values of the import file's HHHFiles table.
    ''' </summary>
    Function ChekFilesInHHHFiles() As DataTable
        Dim strSQL As String
        Dim conn As clsConn
        Dim dtHHHFiles As DataSet
        Dim rowCnt As Integer
        Dim retValue As String
        Dim i As Integer
        Dim InterfacesLocArr() As String
        Dim strAppNum As String
        Try
            conn = New clsConn
            conn.CurFilePath = Me.CurFileImport
            retValue = ""


            InterfacesLocArr = InterfacesLocal.Split(",")
            strSQL = "select distinct AppTypeNum from HHHFiles"
            dtHHHFiles = conn.Execute(strSQL)
            Return dtHHHFiles.Tables(0)
        Catch ex As Exception
            ' An exception shows this message and the function then returns Nothing, so callers
            ' receive no table.
            MsgBox("office connectivity not found , please install Microsoft Access Database Engine 2010 Redistributable (32bit)")
        End Try
    End Function
    ''' <summary>
    ''' Joins the serial numbers of every Win32_BaseBoard instance returned by WMI with ", ".
    ''' </summary>
    Private Function SystemSerialNumber() As String
        Try
            Dim oWMI As Object
            Dim oItems As Object
            Dim oItem As Object
            Dim sTemp As String
            oWMI = GetObject("WinMgmts:")
            sTemp = ""
            oItems = oWMI.InstancesOf("Win32_BaseBoard")
            
            For Each oItem In oItems
                sTemp = sTemp & ", " & oItem.SerialNumber
            Next
            ' Each item is prefixed with ", ", so the first two characters are dropped. Items "A"
            ' and "B" give ", A, B", which becomes "A, B".
            If (sTemp.Length > 0) Then
                sTemp = sTemp.Substring(2)
            End If
            Return sTemp
        Catch ex As Exception
        End Try
    End Function
    ''' <summary>
    ''' Joins the ProcessorId of every Win32_Processor instance on the local machine, with the same
    ''' ", " handling as SystemSerialNumber.
    ''' </summary>
    Private Function CpuId() As String 'gets CpuId
        Try
            Dim searcher As Object
            Dim items As Object
            Dim item As Object
            Dim sTemp As String
            Dim Computer As String

            sTemp = ""
            Computer = "."
            ' "." names the local computer; impersonate lets the WMI query run with the caller's
            ' identity.
            searcher = GetObject("winmgmts:" _
                    & "{impersonationLevel=impersonate}!\\" _
                    & Computer & "\root\cimv2")
            items = searcher.ExecQuery("Select * from Win32_Processor")
            
            For Each item In items
                sTemp = sTemp + ", " & item.ProcessorId
            Next

            If (sTemp.Length > 0) Then
                sTemp = sTemp.Substring(2)
            End If
            Return sTemp
        Catch ex As Exception
        End Try
    End Function

    Public Function safeUrlRequestString(ByVal UrlRequest As String)
        Dim i As Short
        Dim retString
        For i = 1 To Len(UrlRequest)
            retString = retString & "@S@" & Asc(Mid$(UrlRequest, i, 1))
        Next i
        safeUrlRequestString = retString
    End Function
    ''' <summary>
    ''' Reverses safeUrlRequestString by reading the number between each pair of markers, and the
    ''' last number up to the end of the text.
    ''' </summary>
    Private Function safeUrlRequestStringASP(ByVal UrlRequest) As String
        Dim i
        Dim SpointerStart
        Dim SpointerEnd
        Dim ChrCode
        Dim retString As String
        For i = 1 To Len(UrlRequest)
            ' For "@S@65@S@66": the start is 1 and the next marker is at 6, so "65" gives "A". The
            ' end marker is 0 on the next pass, so "66" gives "B" and the loop exits.
            SpointerStart = InStr(CInt(i), UrlRequest, "@S@")
            SpointerEnd = InStr((SpointerStart + 3), UrlRequest, "@S@")
            If SpointerEnd = 0 Then
                ChrCode = Mid(UrlRequest, (SpointerStart + 3), 10)
                retString = retString & Chr(ChrCode)
                Exit For
            Else
                ChrCode = Mid(UrlRequest, (SpointerStart + 3), (SpointerEnd - SpointerStart) - 3)
                retString = retString & Chr(ChrCode)
                ' Moves the loop index past the marker just read. Next adds 1, and the following
                ' InStr finds the next marker.
                i = SpointerStart + 3
            End If
        Next
        safeUrlRequestStringASP = retString
    End Function
    ''' <summary>
    ''' XORs each character with key characters, so running the same call again on the output with
    ''' the same arguments restores the input. The key depends on UseServerDate and SpecificDate.
    ''' forINI unmasks before the XOR and masks again after it.
    ''' </summary>
    Function EncryptDecryptText(ByVal DataIn As String, Optional ByVal forINI As Boolean = False, Optional ByVal UseServerDate As Boolean = False, Optional ByVal SpecificDate As String = "") As String
        'Defines the forINI variable.
        'forINI=0 for encrypting/decrypting web responses
        'forINI=1 for encrypting/decrypting to the WELBENOR.INI file.  The WELBENOR.INI file cannot acommodate a string with some characters,
        'so the FORINI makes sure these characters are masqueraded
        'before encrypting ant demasqueraded after decrypting.
        'If you do not set this value it defaults to 0.
        Dim ByteScramble1 As String
        Dim DataOut As String
        Dim idx As Short
        Dim ByteData As Short
        Dim ByteKey1 As Short
        Dim ByteKey2 As Short
        Dim i As Integer
        ' Calls the web service on every call, even for the default key branch, which does not use
        ' the date.
        Dim serverDate As Date = GetServerDate()
        sserverdate = CDate(serverDate).ToString("dd/MM/yyyy")
        ' "/" in a .NET date format is the culture's date separator. This Replace brings a dashed
        ' result back to the dd/MM/yyyy form, 10 characters long, that is used as the second key.
        sserverdate = Replace(sserverdate, "-", "/")
        Dim dateOptimaEncr As Date = sserverdate
        Dim tempDataTime

        ' Reverses the masking applied at the end, so text read back from the ini is XORed in its
        ' raw form.
        If forINI = True Then
            DataIn = Replace(DataIn, "@sh", "=")
            DataIn = Replace(DataIn, "@ril", "[")
            DataIn = Replace(DataIn, "@rir", "]")
        End If
        ' Chooses a per-day key from the day of the month, taken from the server date or from
        ' SpecificDate.
        If SpecificDate = "" Then
            Select Case Microsoft.VisualBasic.DateAndTime.Day(serverDate)
                Case 1
                    ByteScramble1 = "BYTE_SCRAMBLE_KEY_DAY_01"
                Case 2
                    ByteScramble1 = "BYTE_SCRAMBLE_KEY_DAY_02"
                Case 3
                    ByteScramble1 = "BYTE_SCRAMBLE_KEY_DAY_03"
                Case 4
                    ByteScramble1 = "BYTE_SCRAMBLE_KEY_DAY_04"
                Case 5
                    ByteScramble1 = "BYTE_SCRAMBLE_KEY_DAY_05"
                Case 6
                    ByteScramble1 = "BYTE_SCRAMBLE_KEY_DAY_06"
                Case 7
                    ByteScramble1 = "BYTE_SCRAMBLE_KEY_DAY_07"
                Case 8
                    ByteScramble1 = "BYTE_SCRAMBLE_KEY_DAY_08"
                Case 9
                    ByteScramble1 = "BYTE_SCRAMBLE_KEY_DAY_09"
                Case 10
                    ByteScramble1 = "BYTE_SCRAMBLE_KEY_DAY_10"
                Case 11
                    ByteScramble1 = "BYTE_SCRAMBLE_KEY_DAY_11"
                Case 12
                    ByteScramble1 = "BYTE_SCRAMBLE_KEY_DAY_12"
                Case 13
                    ByteScramble1 = "BYTE_SCRAMBLE_KEY_DAY_13"
                Case 14
                    ByteScramble1 = "BYTE_SCRAMBLE_KEY_DAY_14"
                Case 15
                    ByteScramble1 = "BYTE_SCRAMBLE_KEY_DAY_15"
                Case 16
                    ByteScramble1 = "BYTE_SCRAMBLE_KEY_DAY_16"
                Case 17
                    ByteScramble1 = "BYTE_SCRAMBLE_KEY_DAY_17"
                Case 18
                    ByteScramble1 = "BYTE_SCRAMBLE_KEY_DAY_18"
                Case 19
                    ByteScramble1 = "BYTE_SCRAMBLE_KEY_DAY_19"
                Case 20
                    ByteScramble1 = "BYTE_SCRAMBLE_KEY_DAY_20"
                Case 21
                    ByteScramble1 = "BYTE_SCRAMBLE_KEY_DAY_21"
                Case 22
                    ByteScramble1 = "BYTE_SCRAMBLE_KEY_DAY_22"
                Case 23
                    ByteScramble1 = "BYTE_SCRAMBLE_KEY_DAY_23"
                Case 24
                    ByteScramble1 = "BYTE_SCRAMBLE_KEY_DAY_24"
                Case 25
                    ByteScramble1 = "BYTE_SCRAMBLE_KEY_DAY_25"
                Case 26
                    ByteScramble1 = "BYTE_SCRAMBLE_KEY_DAY_26"
                Case 27
                    ByteScramble1 = "BYTE_SCRAMBLE_KEY_DAY_27"
                Case 28
                    ByteScramble1 = "BYTE_SCRAMBLE_KEY_DAY_28"
                Case 29
                    ByteScramble1 = "BYTE_SCRAMBLE_KEY_DAY_29"
                Case 30
                    ByteScramble1 = "BYTE_SCRAMBLE_KEY_DAY_30"
                Case 31
                    ByteScramble1 = "BYTE_SCRAMBLE_KEY_DAY_31"
            End Select
        Else
            Select Case Microsoft.VisualBasic.DateAndTime.Day(SpecificDate)
                Case 1
                    ByteScramble1 = "BYTE_SCRAMBLE_KEY_DAY_01"
                Case 2
                    ByteScramble1 = "BYTE_SCRAMBLE_KEY_DAY_02"
                Case 3
                    ByteScramble1 = "BYTE_SCRAMBLE_KEY_DAY_03"
                Case 4
                    ByteScramble1 = "BYTE_SCRAMBLE_KEY_DAY_04"
                Case 5
                    ByteScramble1 = "BYTE_SCRAMBLE_KEY_DAY_05"
                Case 6
                    ByteScramble1 = "BYTE_SCRAMBLE_KEY_DAY_06"
                Case 7
                    ByteScramble1 = "BYTE_SCRAMBLE_KEY_DAY_07"
                Case 8
                    ByteScramble1 = "BYTE_SCRAMBLE_KEY_DAY_08"
                Case 9
                    ByteScramble1 = "BYTE_SCRAMBLE_KEY_DAY_09"
                Case 10
                    ByteScramble1 = "BYTE_SCRAMBLE_KEY_DAY_10"
                Case 11
                    ByteScramble1 = "BYTE_SCRAMBLE_KEY_DAY_11"
                Case 12
                    ByteScramble1 = "BYTE_SCRAMBLE_KEY_DAY_12"
                Case 13
                    ByteScramble1 = "BYTE_SCRAMBLE_KEY_DAY_13"
                Case 14
                    ByteScramble1 = "BYTE_SCRAMBLE_KEY_DAY_14"
                Case 15
                    ByteScramble1 = "BYTE_SCRAMBLE_KEY_DAY_15"
                Case 16
                    ByteScramble1 = "BYTE_SCRAMBLE_KEY_DAY_16"
                Case 17
                    ByteScramble1 = "BYTE_SCRAMBLE_KEY_DAY_17"
                Case 18
                    ByteScramble1 = "BYTE_SCRAMBLE_KEY_DAY_18"
                Case 19
                    ByteScramble1 = "BYTE_SCRAMBLE_KEY_DAY_19"
                Case 20
                    ByteScramble1 = "BYTE_SCRAMBLE_KEY_DAY_20"
                Case 21
                    ByteScramble1 = "BYTE_SCRAMBLE_KEY_DAY_21"
                Case 22
                    ByteScramble1 = "BYTE_SCRAMBLE_KEY_DAY_22"
                Case 23
                    ByteScramble1 = "BYTE_SCRAMBLE_KEY_DAY_23"
                Case 24
                    ByteScramble1 = "BYTE_SCRAMBLE_KEY_DAY_24"
                Case 25
                    ByteScramble1 = "BYTE_SCRAMBLE_KEY_DAY_25"
                Case 26
                    ByteScramble1 = "BYTE_SCRAMBLE_KEY_DAY_26"
                Case 27
                    ByteScramble1 = "BYTE_SCRAMBLE_KEY_DAY_27"
                Case 28
                    ByteScramble1 = "BYTE_SCRAMBLE_KEY_DAY_28"
                Case 29
                    ByteScramble1 = "BYTE_SCRAMBLE_KEY_DAY_29"
                Case 30
                    ByteScramble1 = "BYTE_SCRAMBLE_KEY_DAY_30"
                Case 31
                    ByteScramble1 = "BYTE_SCRAMBLE_KEY_DAY_31"
            End Select
        End If


        ' Server date branch: each character is XORed with the day key and with the date string.
        ' Both positions are offset by the day number.
        If UseServerDate = True Then
            For i = 1 To Len(DataIn)
                'decode the first and second byte
                ByteData = Asc(Mid$(DataIn, i, 1))
                ' Mod keeps the position inside the key and +1 makes it 1-based. For a
                ' 10-character key on day 16, i=1 gives (17 Mod 10)+1=8, and i=4 wraps to 1.
                ByteKey1 = Asc(Mid$(ByteScramble1, ((i + Microsoft.VisualBasic.DateAndTime.Day(serverDate)) Mod Len(ByteScramble1)) + 1, 1))
                ByteKey2 = Asc(Mid$(sserverdate, ((i + Microsoft.VisualBasic.DateAndTime.Day(serverDate)) Mod Len(sserverdate)) + 1, 1))
                'Exclusive OR of first and second bytes with data byte
                DataOut = DataOut & Chr(ByteData Xor ByteKey1 Xor ByteKey2)
            Next i
        Else
            ' With no date supplied, the day key picked above is replaced by the fixed default key
            ' and only one XOR is applied. This is the branch the customerId request uses.
            If SpecificDate = "" Then
                ByteScramble1 = "BYTE_SCRAMBLE_KEY_DEFAULT"
                For i = 1 To Len(DataIn)
                    'decode the first and second byte
                    ByteData = Asc(Mid$(DataIn, i, 1))
                    ' Position 1 uses the key's 2nd character; the key's last position then wraps
                    ' to its 1st.
                    ByteKey1 = Asc(Mid$(ByteScramble1, (i Mod Len(ByteScramble1)) + 1, 1))
                    'Exclusive OR of first and second bytes with data byte
                    DataOut = DataOut & Chr(ByteData Xor ByteKey1)
                Next i
            Else
                ' SpecificDate branch: like the server date branch, but SpecificDate supplies both
                ' the day offset and the second key characters, so it must parse as a date.
                For i = 1 To Len(DataIn)
                    'decode the first and second byte
                    ByteData = Asc(Mid$(DataIn, i, 1))
                    ByteKey1 = Asc(Mid$(ByteScramble1, ((i + Microsoft.VisualBasic.DateAndTime.Day(SpecificDate)) Mod Len(ByteScramble1)) + 1, 1))
                    ByteKey2 = Asc(Mid$(SpecificDate, ((i + Microsoft.VisualBasic.DateAndTime.Day(SpecificDate)) Mod Len(SpecificDate)) + 1, 1))
                    'Exclusive OR of first and second bytes with data byte
                    DataOut = DataOut & Chr(ByteData Xor ByteKey1 Xor ByteKey2)
                Next i
            End If
        End If

        ' XOR can produce "=", "[" or "]", which would break the ini line or section syntax, so
        ' they are replaced with escape tokens.
        If forINI = True Then
            EncryptDecryptText = Replace(DataOut, "=", "@sh")
            EncryptDecryptText = Replace(EncryptDecryptText, "[", "@ril")
            EncryptDecryptText = Replace(EncryptDecryptText, "]", "@rir")
        Else
            EncryptDecryptText = DataOut
        End If

    End Function


    ''' <summary>
    ''' Downloads a small XML document and returns the first serverDate element's text as a Date. On
    ''' any exception it returns Nothing, which becomes the default Date (day 1) in
    ''' EncryptDecryptText.
    ''' </summary>
    Private Function GetServerDate()
        Dim xmlDoc As Xml.XmlDocument
        Dim i As Integer
        Dim str As Object

        Try
            xmlDoc = New Xml.XmlDocument
            i = 1
            ' i is fixed at 1, so the IIf takes its second branch.
            str = webClient.DownloadString("http://www.cashflow-service." & IIf(i > 5, "com", "co.il") & ".example/customers/getServerDate.asp")
            xmlDoc.LoadXml(str)

            '< serverDate >
            '3/16/2016<  / serverDate>
            Dim serverDateXML As Xml.XmlNodeList = xmlDoc.GetElementsByTagName("serverDate")
            Return CDate(serverDateXML.ItemOf(0).InnerText)
        Catch ex As Exception
        End Try
    End Function

    ''' <summary>
    ''' Returns the serial of the drive that holds the application's base directory, as "HHHH-LLLL"
    ''' hex words. A serial of &amp;H12345678 gives "1234-5678", and a drive that is not ready gives
    ''' -1.
    ''' </summary>
    Public Function GetDriveSerialNumber(ByVal PathName As String) As String
        'Purpose   : Return a string containing an
        '            8 digit serial number of a drive.
        'Notes     : It does NOT call the Win32 GetVolumeInformation() function.
        'Set up some variables and get an instance of the IFSO object.
        Dim SN As Long

        Dim oIFSO

        oIFSO = CreateObject("Scripting.FileSystemObject")

        Dim Drive As Object
        With oIFSO
            ' GetDriveName reduces the full folder path to its drive part, which GetDrive
            ' requires.
            Drive = .GetDrive(.GetDriveName(AppDomain.CurrentDomain.BaseDirectory))
            If Drive.IsReady Then
                SN = Drive.SerialNumber
            Else
                SN = -1
            End If
        End With
        'Be tidy: free object references.
        Drive = Nothing
        oIFSO = Nothing
        'Return the serial number as a formatted string.
        Dim Code1 As String, Code2 As String, retValue As String

        Dim hi As Short
        Dim lo As Short

        ' The two 16-bit halves are formatted separately, which keeps the dash between high and
        ' low words.
        hi = HiWord(SN)

        lo = LoWord(SN)

        Code1 = VB6.Format(Hex(hi), "0000")
        Code2 = VB6.Format(Hex(lo), "0000")

        retValue = Code1 & "-" & Code2


        Return retValue
    End Function
    ''' <summary>
    ''' Returns the upper 16 bits as a signed Short. Masking and dividing by 65536 gives
    ''' &amp;H12345678 -&gt; &amp;H1234, and -1 -&gt; -1.
    ''' </summary>
    Public Function HiWord(ByVal dw As Integer) As Short

        Return CShort((dw And &HFFFF0000) \ 65536)

    End Function
    ''' <summary>
    ''' Returns the lower 16 bits as a Short, extending bit 15 as the sign so the value fits Short's
    ''' range.
    ''' </summary>
    Public Function LoWord(ByVal dw As Integer) As Short

        ' Bit 15 set means the low word is negative as a Short. &H0001ABCD Or &HFFFF0000 gives
        ' &HFFFFABCD, which is -21555.
        If ((dw And &H8000) <> 0) Then

            LoWord = dw Or &HFFFF0000

        Else

            LoWord = dw And &HFFFF

        End If

    End Function

    ''' <summary>
    ''' Same decoding as safeUrlRequestStringASP, with typed counters and an early exit for text
    ''' without markers.
    ''' </summary>
    Public Function decryptsafeUrlRequestString(ByVal UrlRequest As String)
        Dim SpointerStart As Short
        Dim SpointerEnd As Short
        Dim i As Int16
        Dim ChrCode As Short
        Dim String_end As Integer
        Dim retString
        For i = 1 To Len(UrlRequest)
            SpointerStart = InStr(CInt(i), UrlRequest, "@S@")
            SpointerEnd = InStr((SpointerStart + 3), UrlRequest, "@S@")
            ' Looks for a marker anywhere in the text. With none, the loop exits and the result is
            ' Nothing.
            String_end = InStr(1, UrlRequest, "@S@")
            If String_end = 0 Then Exit For
            If SpointerEnd = 0 Then
                ChrCode = Mid(UrlRequest, (SpointerStart + 3), 10)
                retString = retString & Chr(ChrCode)
                Exit For
            Else
                ChrCode = Mid(UrlRequest, (SpointerStart + 3), (SpointerEnd - SpointerStart) - 3)
                retString = retString & Chr(ChrCode)
                ' Skips past the marker that was just consumed; see the trace in
                ' safeUrlRequestStringASP.
                i = SpointerStart + 3
            End If
        Next
        decryptsafeUrlRequestString = retString
    End Function
    ''' <summary>
    ''' Retry loop. It requests the customer XML, waits 300 ms per pass, falls back to the second
    ''' host, and parses the response on the pass after it arrives.
    ''' </summary>
    Private Sub CheckCustomerInfo()
        ' A failed download leaves strdata Nothing and execution continues, so the loop simply
        ' counts another attempt.
        On Error Resume Next
        Dim i As Integer
        Dim newUI As String
        Dim Result As Object
        Dim newUiStr As String
        Dim newDateStr As String
        Dim newDateDecode As String
        Dim interfacesStr As String
        Dim useCom As Boolean = False
        Do
            InternetCheckNO = InternetCheckNO + 1
            Threading.Thread.Sleep(300)
            ' After 8 attempts on the first host, the counter drops to 0 and the second host takes
            ' over. It then gets up to 10 attempts before the counter reaches 10 and the loop
            ' exits.
            If (InternetCheckNO = 9) And (False = useCom) Then
                InternetCheckNO = 0
                useCom = True
            End If
            If IsNothing(strdata) Then
                If InternetCheckNO < 10 Then
                    ' The machine ID is scrambled with the default key and then URL-coded before
                    ' being sent.
                    strdata = webClient.DownloadString("http://www.cashflow-service." & IIf(useCom, "com", "co.il") & ".example/customers/getCustomerXML.asp?customerId=" & safeUrlRequestString(EncryptDecryptText(uniqueWelbenorID)))
                Else
                    Exit Do
                End If
            Else
                ' A service reply saying the customer is unknown, or a missing-page reply, is
                ' discarded without parsing.
                If (InStr(1, strdata, "no customer with specified customerID") <> 0) Or (InStr(1, UCase(strdata), UCase("The page cannot be found")) <> 0) Then
                    strdata = Nothing
                    InternetCheckNO = 0
                    Exit Do
                Else
                    ' Parsing fills InterfacesLocal. Clearing strdata afterwards lets the next
                    ' GetInterfaceToCustomer call fetch again.
                    GetIntefaceFromXml()
                    strdata = Nothing
                    InternetCheckNO = 0
                    Exit Do
                End If
            End If
        Loop While InternetCheckNO < 10
        ' Restores normal error handling after the retry loop.
        On Error GoTo 0
    End Sub
    ''' <summary>
    ''' Local interface numbers. These values are what InterfacesLocal holds and what is compared
    ''' with HHHFiles.AppTypeNum.
    ''' </summary>
    Public Enum e_ApplicationType
        app_excel = 1
        app_Hashavshevet = 2
        app_Sap = 3
        app_Priority = 4
        app_ZoomBusiness = 5
        app_QuadazaOnline = 6
        app_YeshKisui = 7
        app_Kaspit = 8
        app_Manager = 9
        app_Maaleh = 10
        app_Eshkol = 11
        app_Hardom = 12
        app_EzMatch = 13
        app_Nesher = 14
        app_Kitaron = 15
        app_Excel8 = 16
        app_HHHWin = 9999
    End Enum
End Class
