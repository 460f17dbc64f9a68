' Shared state and helpers for a desktop tool, kept in public module fields that forms read and
' write. Around an Excel automation session, StoreExcelProcess, GetExcelProcess and KillProcess
' must run in that order to find and end the Excel instance the app started. ValidVersion and
' DownLoad check a web page for a newer version number and fetch a file with progress shown.
' CheckNewCustomerRegistration compares an activation file with a code built from strDogSrNo,
' ConstStrFYyr and a product string through EncryptNew. The rest covers date-format enforcement,
' HMAC hashing, XML namespace stripping and a single application exit.
Imports Microsoft.Office.Interop.Excel
Imports System.Collections
Imports System.Security.Cryptography
Module CommonModule

    'constant fy year,clear and previous yr excel path
    Public strExcelCurrentVersion, strDogSrNo As String
    Public strExcelPath, strTemplatePath, strSamplePath, strOlderExcelPath, strXMLPath, strPrintPath, strFormNo, strDllName, strDatabase, strAppPath As String
    Public conn As System.Data.OleDb.OleDbConnection
    Public strProcessID As String
    Public strSchemaName As String
    Public strWebAppVersion As String
    Public strDemoMessage As String
    ''' <summary>
    ''' Used by CheckRegistrationValue as the year part of the activation code.
    ''' </summary>
    Public Const ConstStrFYyr As String = "1516"
    Public Const ConstStrFullYear As String = "2015-16"
    Public blnDemoVersion As Boolean
    Public strActivationFileName As String
    Public strExistingProduct As String
    Public strDongleSrNoforBuying As String
    Public Const strReleaseNoteFileName As String = "ReleaseNote.pdf"
    Public strCustomerCode As String
    Public strLICXMLFile As String
    Public Const strSecretKey = "YOUR_SECRET_KEY" 'DO NOT DISCLOSE THIS KEY
    Public Const intIteration = 1683

    Public Declare Function GetSystemDefaultLCID Lib "kernel32" () As Integer
    Public Declare Function SetLocaleInfo Lib "kernel32" Alias "SetLocaleInfoA" (ByVal Locale As Integer, ByVal LCType As Integer, ByVal lpLCData As String) As Boolean

    Public dsDll As New DataSet
    ''' <summary>
    ''' Process IDs of the Excel instances running when StoreExcelProcess last took its snapshot.
    ''' </summary>
    Public aryExcel As New ArrayList
    Public dsDllCopy As New DataSet
    Public dsMain As New DataSet
    Public dsMainToValidate As New DataSet
    Public dsExcel As New DataSet
    Public blnIsProductRegistered As Boolean = False
    Public strMessageboxCaption As String = "ITR Wizard"
    Public blnIsInternetConnected As Boolean = False
    Public blnIsOlderVersion As Boolean = False
    Public blnIsOnlyeFTALive As Boolean = False
    Public blnIsSoftLicenceActivated As Boolean = True
    'shared by the screens
    Public strVersion As String = "Version " & My.Application.Info.Version.ToString
    Public strDongleStatus, strAstYr, mApplnVer As String
    Public blnVerification As Boolean
    Public reqWebSite As System.Net.WebRequest
    'error summary shown by frmError
    Public blnView As Boolean
    Public strExlFile As String
    Public strErrorSheet() As String
    Public strErrorNo() As Integer

    ''' <summary>
    ''' Run this before Excel is started, so that GetExcelProcess can tell the new instance from
    ''' ones that already existed.
    ''' </summary>
    Sub StoreExcelProcess()
        Dim allExcelProcesses() As Process
        aryExcel.Clear()
        Try
            allExcelProcesses = Process.GetProcessesByName("Excel")
            For Each pp As Process In allExcelProcesses
                aryExcel.Add(pp.Id)
            Next
        Catch ex As Exception
        End Try

    End Sub
    ''' <summary>
    ''' Sets strProcessID to the first Excel process whose ID is not in the snapshot. If there is
    ''' none, strProcessID keeps its earlier value.
    ''' </summary>
    Sub GetExcelProcess()
        Dim allExcelProcesses() As Process

        Try
            allExcelProcesses = Process.GetProcessesByName("Excel")
            For Each pp As Process In allExcelProcesses
                If Not aryExcel.Contains(pp.Id) Then
                    strProcessID = pp.Id
                    Exit For
                End If
            Next
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Kills only the Excel process whose ID matches strProcessID. The string is compared with the
    ''' integer ID, and any exception is swallowed, including a failed conversion of strProcessID.
    ''' </summary>
    Sub KillProcess()
        Dim allExcelProcesses() As Process

        Try
            allExcelProcesses = Process.GetProcessesByName("Excel")
            For Each pp As Process In allExcelProcesses
                If strProcessID = pp.Id Then
                    pp.Kill()
                    Exit For
                End If
            Next
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Returns False only when the page downloads, is not empty, and its number is greater than
    ''' strAppVersion. Any download exception returns True, and blnIsInternetConnected is set only
    ''' on success.
    ''' </summary>
    Public Function ValidVersion(strFYyr As String, strAppVersion As String) As Boolean
        Dim webClient As New System.Net.WebClient
        strWebAppVersion = ""
        Try
            strWebAppVersion = webClient.DownloadString("http://www.updates.example/ITR" & strFYyr & ".htm")
            webClient.Dispose()
            blnIsInternetConnected = True

        Catch ex1 As InvalidOperationException
            webClient.Dispose()
            Return True
        Catch ex As Exception
            webClient.Dispose()
            Return True
        End Try

        If strWebAppVersion <> "" Then
            strWebAppVersion = Replace(strWebAppVersion, " ", ".")
            If Val(strWebAppVersion) > Val(strAppVersion) Then
                Return False
            Else
                Return True
            End If
        Else
            Return True
        End If
    End Function

    Public Sub DownLoad(strFYyr As String, strURL As String, strSaveFilePath As String, ByRef pb As ProgressBar)
        ' The Upgrade folder is created under SystemDrive whatever folder strSaveFilePath names.
        If Not System.IO.Directory.Exists(My.Settings.SystemDrive & "GarraVan" & strFYyr & "\Upgrade") Then
            System.IO.Directory.CreateDirectory(My.Settings.SystemDrive & "GarraVan" & strFYyr & "\Upgrade")
        End If
        Dim buffer(1023) As Byte

        Dim request As System.Net.WebRequest = System.Net.WebRequest.Create(strURL)
        Dim response As System.Net.WebResponse = request.GetResponse()
        Dim readStream As System.IO.Stream = response.GetResponseStream()

        ' A server that sends no length gives -1, which the bar cannot take as its maximum.
        If response.ContentLength > 0 Then pb.Maximum = response.ContentLength
        pb.Value = 0
        Dim dsize As Integer = 0
        Dim writeStream As System.IO.Stream = System.IO.File.Create(strSaveFilePath)
        While True
            Dim bytesCount = readStream.Read(buffer, 0, 1024)
            If bytesCount <= 0 Then
                Exit While
            Else
                writeStream.Write(buffer, 0, bytesCount)
                dsize += bytesCount
                ' The bar is only moved while the byte count is below Maximum. When no length was
                ' sent, Maximum keeps its old value, so the bar stops after the first chunk that
                ' reaches it.
                If dsize < pb.Maximum Then
                    pb.Value = dsize
                End If
                ' Lets the form repaint and handle input during this loop, which runs on the UI
                ' thread.
                System.Windows.Forms.Application.DoEvents()
            End If
        End While
        readStream.Close()
        writeStream.Close()
        response.Close()
    End Sub

    ''' <summary>
    ''' If DownLoad throws, the exception reaches the caller, the bar stays visible and no message
    ''' is shown.
    ''' </summary>
    Sub GetFile(ByRef sUrl As Object, strProductSrNo As String, strFYyr As String, strFileName As String)
        DownLoad(strFYyr, sUrl, strFileName, frmWelcome.ProgressBar1)
        frmWelcome.ProgressBar1.Visible = False
        MessageBox.Show("Download Completed!", strMessageboxCaption, MessageBoxButtons.OK, MessageBoxIcon.Information)
    End Sub

    ''' <summary>
    ''' Inverse of Encrypt: it reads characters from the end and subtracts 30 from each code. "`_"
    ''' becomes "AB". It has no declared return type, so it returns Object.
    ''' </summary>
    Public Function Decrypt(ByVal OutPutTxt As String)
        Dim Cnt As Double
        Dim DeCryptTxt As String = ""

        Cnt = Len(OutPutTxt)
        Do While Cnt >= 1
            DeCryptTxt = DeCryptTxt & Chr(Asc(Mid(OutPutTxt, Cnt, 1)) - 30)
            Cnt = Cnt - 1
        Loop
        Decrypt = DeCryptTxt
    End Function
    ''' <summary>
    ''' Reverses the text and adds 30 to each character code. "AB" gives B (66 to 96, "`") and then
    ''' A (65 to 95, "_"), so the result is "`_".
    ''' </summary>
    Public Function Encrypt(ByVal InputTxt As String) As String
        Dim Cnt As Integer = 0
        Dim OutputTxt As String = ""
        Cnt = 0
        Cnt = Len(InputTxt)
        Do While Cnt >= 1
            OutputTxt = OutputTxt & Convert.ToChar(Convert.ToInt32(Convert.ToChar(InputTxt.Substring(Cnt - 1, 1))) + 30)
            Cnt = Cnt - 1
        Loop
        Encrypt = OutputTxt
    End Function
    ''' <summary>
    ''' Opening asks for read-write access. An IOException, such as a sharing violation, counts as
    ''' in use, and a missing file counts as not in use. Other exceptions reach the caller.
    ''' </summary>
    Function FileInUse(ByVal path As String) As Boolean
        Try
            Dim f As Object = New IO.FileStream(path, IO.FileMode.Open)
            If f.CanWrite = False Then
                f.Close()
                Return True
            Else
                f.Close()
                Return False
            End If
        Catch ex As IO.FileNotFoundException
            Return False
        Catch ex As IO.IOException
            Return True
        End Try
    End Function
    ''' <summary>
    ''' Reads the leading one or two digits of the current date's default string and compares them
    ''' with today's day. With "05/03/2015" it reads 5 and passes on day 5. With "3/5/2015", "3/" is
    ''' not numeric, so it reads 3, which is not 5, and prompts. Answering No ends the program at
    ''' once.
    ''' </summary>
    Public Sub CheckDateFormat()
        Dim sd As Short
        If IsNumeric(Now.ToString.Substring(0, 2)) Then
            sd = Now.ToString.Substring(0, 2)
        Else
            sd = Now.ToString.Substring(0, 1)
        End If

        If sd <> DateTime.Now.Day Then
            If MessageBox.Show("Please Change Your Date Regional Settings to 'dd/mm/yyyy'" & vbCrLf & "Do You Want to Change it Now?", strMessageboxCaption, _
                           MessageBoxButtons.YesNo, MessageBoxIcon.Question) = System.Windows.Forms.DialogResult.No Then
                End
            Else
                ChangeDate()

            End If

        End If
    End Sub
    Public Sub ChangeDate()
        Dim lcid As Integer
        Try
            lcid = GetSystemDefaultLCID()
            ' &H1F is the Win32 LOCALE_SSHORTDATE item. A False return is thrown so that the Catch
            ' shows the message.
            If Not SetLocaleInfo(lcid, &H1F, "dd/MM/yyyy") Then
                Throw New System.ComponentModel.Win32Exception()
            End If
            ' On success the program ends, so the new format is read on the next start.
            MessageBox.Show("Date Format Changed Successfully. Please run application again.", strMessageboxCaption, _
                      MessageBoxButtons.OK, MessageBoxIcon.Information)
            End
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub
    ''' <summary>
    ''' Works through the text from the end and writes each character code minus 10 as three
    ''' zero-padded digits. "AB" gives "056055". Codes from 10 to 1009 give exactly three digits
    ''' each.
    ''' </summary>
    Public Function EncryptNew(ByVal InputTxt As String) As String
        Dim Cnt As Integer = 0
        Dim OutputTxt As String = ""
        Dim txt As String = ""
        Cnt = 0
        Cnt = Len(InputTxt)
        Do While Cnt >= 1
            OutputTxt = ""
            OutputTxt &= Convert.ToInt32((Convert.ToInt32(Convert.ToChar(InputTxt.Substring(Cnt - 1, 1)))) - 10)
            txt = txt & OutputTxt.PadLeft(3, "0").ToString
            Cnt = Cnt - 1
        Loop
        EncryptNew = txt
    End Function
    Public Sub CheckNewCustomerRegistration()
        Try
            blnIsProductRegistered = False
            ' When the activation file is missing, a copy from another folder is placed at
            ' strActivationFileName, so later runs read it directly. If neither file exists, the
            ' flag stays False.
            If Not System.IO.File.Exists(strActivationFileName) Then
                If System.IO.File.Exists(My.Settings.SystemDrive & "eFilingTaxAudit1516\Interop.eTds.Config") Then
                    System.IO.File.Copy(My.Settings.SystemDrive & "eFilingTaxAudit1516\Interop.eTds.Config", strActivationFileName)
                    CheckRegistrationValue(FileIO.FileSystem.ReadAllText(strActivationFileName).Trim)
                End If
            Else
                CheckRegistrationValue(FileIO.FileSystem.ReadAllText(strActivationFileName).Trim)
            End If
        Catch ex As Exception
            MessageBox.Show(ex.Message, strMessageboxCaption)
            blnIsProductRegistered = False
        End Try

    End Sub
    ''' <summary>
    ''' Builds the expected code as Yr-Product-Dsn and sets blnIsProductRegistered only on an exact
    ''' match with the trimmed file text.
    ''' </summary>
    Public Sub CheckRegistrationValue(ByVal strData As String)
        Dim strREgvalue, strProduct, strYr, strEncDSN, strEncFY, strEncProduct, strActDsn, strActProduct, strActYr As String
        strProduct = ""
        strREgvalue = ""
        strEncProduct = ""
        strEncDSN = ""
        strEncFY = ""
        strActDsn = ""
        strActProduct = ""
        strActYr = ""
        strREgvalue = strData

        If blnIsOnlyeFTALive <> True Then
            strProduct = "GarraVan-eFTA"
        Else
            strProduct = "eFTA"
        End If

        strEncDSN = EncryptNew(strDogSrNo)
        ' "1516" reversed is "6151", which gives 044, 039, 043, 039, so strEncFY is
        ' "044039043039".
        strEncFY = EncryptNew(ConstStrFYyr)
        strEncProduct = EncryptNew(strProduct)

        strActDsn = ""
        strActProduct = ""
        strActYr = ""

        ' Length is compared with "8" after conversion. An 8-character serial gives 24 digits: its
        ' first 18 are split 9 and 9 between the product and year parts, and the rest, plus 6
        ' digits each of the year and product encodings, form the Dsn part. Other lengths split
        ' the first 10 digits 5 and 5 in the same way.
        If strDogSrNo.Length <> "8" Then
            strActDsn = Mid(strEncDSN, 11, Len(strEncDSN) - 10) & Mid(strEncFY, 1, 6) & Mid(strEncProduct, 1, 6)
            strActProduct = Mid(strEncProduct, 1, Len(strEncProduct) - 6) & Mid(strEncDSN, 1, 5)
            ' Len(strEncFY) - 6 keeps the first 6 of the 12 year digits, "044039".
            strActYr = Mid(strEncFY, 1, Len(strEncFY) - 6) & Mid(strEncDSN, 6, 5)
        Else
            strActDsn = Mid(strEncDSN, 19, Len(strEncDSN) - 18) & Mid(strEncFY, 1, 6) & Mid(strEncProduct, 1, 6)
            strActProduct = Mid(strEncProduct, 1, Len(strEncProduct) - 6) & Mid(strEncDSN, 1, 9)
            strActYr = Mid(strEncFY, 1, Len(strEncFY) - 6) & Mid(strEncDSN, 10, 9)
        End If


        If strREgvalue <> strActYr & "-" & strActProduct & "-" & strActDsn Then
            blnIsProductRegistered = False
        Else
            blnIsProductRegistered = True
        End If
    End Sub

    ''' <summary>
    ''' Reads CustomerCode from the first row of the first table. On an exception, strCustomerCode
    ''' keeps its previous value.
    ''' </summary>
    Public Sub ReadCustomerCode()
        Try
            If System.IO.File.Exists(strLICXMLFile) Then
                Using myDataSet As New DataSet
                    myDataSet.ReadXml(strLICXMLFile)
                    strCustomerCode = myDataSet.Tables(0).Rows(0).Item("CustomerCode").ToString
                End Using
            Else
                strCustomerCode = ""
            End If
        Catch ex As Exception
            MessageBox.Show(ex.Message, strMessageboxCaption, MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    ''' <summary>
    ''' Keys an HMAC-SHA256 with the UTF-8 bytes of the secret and hashes the UTF-8 text once. It
    ''' then rehashes the 32-byte digest iteration times, so 1683 gives 1684 rounds, and zero or
    ''' less gives one. The result is the final digest in Base64. The objects are late bound through
    ''' COM ProgIDs.
    ''' </summary>
    Public Function Base64_HMACSHA256(iteration As Integer, sTextToHash As String, sSharedSecretKey As String)
        Dim oUtf8, oHMACSHA256, sHash As Object
        Dim bytesPwd2fx(), bytesPwd(), bytesHash2fx() As Byte
        Dim i As Integer
        oUtf8 = CreateObject("System.Text.UTF8Encoding")
        oHMACSHA256 = CreateObject("System.Security.Cryptography.HMACSHA256")

        bytesPwd2fx = oUtf8.Getbytes(sTextToHash)
        bytesPwd = oUtf8.Getbytes(sSharedSecretKey)

        '--- hash it using HMACSHA256 algorithm
        oHMACSHA256.Key = bytesPwd
        bytesHash2fx = oHMACSHA256.ComputeHash(bytesPwd2fx) 'initial round

        For i = 1 To iteration
            bytesHash2fx = oHMACSHA256.ComputeHash(bytesHash2fx)
        Next

        sHash = EncodeBase64(bytesHash2fx)
        oUtf8 = Nothing
        oHMACSHA256 = Nothing
        Return sHash
    End Function

    ''' <summary>
    ''' Uses an MSXML element typed bin.base64: assigning the bytes and reading Text yields their
    ''' Base64 form.
    ''' </summary>
    Private Function EncodeBase64(ByRef arrData() As Byte) As String
        Dim objXML, objNode As Object
        Dim strBase64 As String
        objXML = CreateObject("MSXML2.DOMDocument")
        objNode = objXML.createElement("b64")
        objNode.DataType = "bin.base64"
        objNode.nodeTypedValue = arrData
        strBase64 = objNode.Text
        objNode = Nothing : objXML = Nothing
        Return strBase64
    End Function

    ''' <summary>
    ''' Writes a copy of the return XML without namespaces to the temporary folder and returns its
    ''' path, so that DataSet.ReadXml names each table after its element alone.
    ''' </summary>
    Public Function strNewXmlFile(ByVal strXmlPath As String) As String
        Dim doc As XDocument = XDocument.Load(strXmlPath)
        ' XDocument.Descendants includes the root, so every element is renamed. The xmlns
        ' attributes are removed too, or they would remain on the renamed elements.
        For Each el As XElement In doc.Descendants()
            el.Name = el.Name.LocalName
            el.Attributes().Where(Function(a) a.IsNamespaceDeclaration).Remove()
        Next
        ' The file name is kept, so a later call for a file with the same name overwrites this
        ' copy in the temporary folder.
        Dim strNewPath As String = IO.Path.Combine(IO.Path.GetTempPath(), IO.Path.GetFileName(strXmlPath))
        doc.Save(strNewPath)
        Return strNewPath
    End Function

    Private blnExiting As Boolean
    ''' <summary>
    ''' Application.Exit, once. Under Mono, Application.Exit runs the Closing handler of every form
    ''' and does not stop those that call it again.
    ''' </summary>
    Public Sub ExitApplication()
        ' The flag is never reset, so every call after the first does nothing for the rest of the
        ' process.
        If blnExiting Then Exit Sub
        blnExiting = True
        System.Windows.Forms.Application.Exit()
    End Sub
End Module
