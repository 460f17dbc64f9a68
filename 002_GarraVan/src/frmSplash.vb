' Startup form that, when loaded, builds the application's version string, offers to close running
' Excel processes, requires a day-first date format and reads a hardware key to choose between
' demo and licensed mode, then shows the results in two labels. From here the user opens the
' print-creation form or checks for upgrades. An upgrade check downloads a web page, reduces it to
' plain text with StripHTML and compares that text numerically with the version string. Shared
' values such as mApplnVer, blnDemoVersion, strDongleStatus and strDogSrNo are written here.
' Closing this form ends the application through ExitApplication, so moving to another form hides
' it instead.
Imports System.IO
Imports System.Net

Public Class frmSplash

    Dim blnCancelUpgrade As Boolean
    Private mHtmDetail As String

    ''' <summary>
    ''' Hides rather than closes, because closing would raise frmSplash_Closing and end the whole
    ''' application.
    ''' </summary>
    Private Sub btContinue_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnContinue.Click
        Dim frmPrt As New frmPrintCreate
        frmPrt.Show()
        Me.Hide()
    End Sub
    Private Sub frmSplash_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Major and minor are joined by a dot, but the build is appended directly, so version
        ' 2.1.5 gives "2.15". Because CheckUpgrade compares this value with Val, the build acts as
        ' extra decimal digits.
        Dim strMajor As String = System.Reflection.Assembly.GetExecutingAssembly.GetName.Version.Major.ToString
        Dim strMinor As String = System.Reflection.Assembly.GetExecutingAssembly.GetName.Version.Minor.ToString
        Dim intBuild As Integer = System.Reflection.Assembly.GetExecutingAssembly.GetName.Version.Build
        Dim strDot As String = "."
        mApplnVer = strMajor & strDot & strMinor & intBuild.ToString
        ' CheckDongle must run before the labels are filled, since it sets strDongleStatus.
        ' CheckDateFormat can end the program before the key is read.
        KillProcess()
        CheckDateFormat()
        CheckDongle()
        lblVersion.Text = strVersion
        lblDongle.Text = strDongleStatus
    End Sub
    ''' <summary>
    ''' Starts in demo state and leaves it only when the read yields the expected seven-character
    ''' marker. An exception from DogRead is caught and keeps demo mode, and any other content also
    ''' keeps the demo status text.
    ''' </summary>
    Private Sub CheckDongle()
        Dim retVal, DeviceAddress, ByteAddress As Integer
        Dim strContents As String
        strDongleStatus = "Dongle Not found - Demo Copy"
        blnDemoVersion = True
        ByteAddress = 90
        DeviceAddress = 7
        strContents = "AAAAAAA"
        Try
            retVal = DogRead(DeviceAddress, ByteAddress, strContents)
        Catch ex As Exception
            blnDemoVersion = True
        End Try
        If strContents = "ITR0910" Then
            ' Mid from position 6 keeps the last two characters of the marker, "10".
            strAstYr = Mid(strContents, 6)
            blnDemoVersion = False
            ' A second read at other addresses fills a five-character buffer that becomes the
            ' serial number shown in the label. It sits outside the Try, so an exception here
            ' propagates into Load.
            ByteAddress = 60
            DeviceAddress = 5
            strContents = "AAAAA"
            retVal = DogRead(DeviceAddress, ByteAddress, strContents)
            strDogSrNo = strContents
            strDongleStatus = "Dongle Sr.No: " & strContents & " AY: 09-10"
            Dim asm As System.Reflection.Assembly = System.Reflection.Assembly.GetExecutingAssembly
            ' Indexing (0) requires the assembly to carry an AssemblyFileVersion attribute; its
            ' version string is appended to the status text.
            Dim ver1 As System.Reflection.AssemblyFileVersionAttribute = CType(asm.GetCustomAttributes(GetType(System.Reflection.AssemblyFileVersionAttribute), _
                                                    False)(0), System.Reflection.AssemblyFileVersionAttribute)
            strDongleStatus &= "  Date : " & ver1.Version.ToString
            Return
        End If
    End Sub
    Private Sub frmSplash_Closing(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles MyBase.Closing
        ' Every close of this form, however triggered, ends the application.
        ExitApplication()
    End Sub
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        End
    End Sub
    ''' <summary>
    ''' Downloads a version page and offers frmCheckUpgrade whether or not a newer version is found.
    ''' The user is only told which case applies.
    ''' </summary>
    Private Sub CheckUpgrade()
        Inet1.Cancel()
        Me.Cursor = Cursors.Default
        ' From here any runtime error jumps to myErr, which picks its message by Err.Number.
        On Error GoTo myErr
        Dim strCurrentHTML As String
        Dim streamResponse As Stream
        Dim readStream As StreamReader
        Dim webResponse As WebResponse
        Dim frmStat As New frmStatus
        Inet1.RequestTimeout = 60
        ' The page name depends on ConstStrFYyr, so each value reads a different page.
        reqWebSite = WebRequest.Create("http://www.updates.example/ITR" & ConstStrFYyr & ".htm")
        Me.Cursor = Cursors.WaitCursor
        frmStat.Show("Connecting....")
        ' DoEvents lets the status form paint before the blocking GetResponse call.
        Application.DoEvents()
        webResponse = reqWebSite.GetResponse
        streamResponse = webResponse.GetResponseStream
        readStream = New StreamReader(streamResponse, System.Text.Encoding.ASCII)
        strCurrentHTML = readStream.ReadToEnd
        readStream.Close()
        webResponse.Close()
        Dim strDetail As String
        strDetail = StripHTML(strCurrentHTML)
        frmStat.Show("Connected")
        frmStat.Show("Connected")
        ' Example: a page whose body is "2.16" strips to "2.16". Val gives 2.16 > 2.15, so the
        ' update prompt appears. Text that does not start with a number gives Val 0 and falls to
        ' the "no upgrade" branch.
        If Val(strDetail) > Val(mApplnVer) Then
            frmStat.Show("You are using an Old version!")
            frmStat.Close()
            Inet1.Cancel()
            Me.Cursor = Cursors.Default
            If MsgBox("New update file was found. Do you want to update GarraVan now?", MsgBoxStyle.YesNo Or MsgBoxStyle.MsgBoxSetForeground) = MsgBoxResult.Yes Then
                Me.Hide()
                Dim frm As New frmCheckUpgrade
                frm.Show()
            End If
        Else
            frmStat.Show("No new upgrade found")
            Inet1.Cancel()
            Me.Cursor = Cursors.Default
            frmStat.Close()
            ' DefaultButton2 makes No the default, so pressing Enter declines the upgrade.
            If MsgBox("No new upgrade found." & vbCrLf & "Do you still want to upgrade?", MsgBoxStyle.YesNo Or MsgBoxStyle.DefaultButton2) = MsgBoxResult.Yes Then
                Me.Hide()
                Dim frm As New frmCheckUpgrade
                frm.Show()
            Else
                MsgBox("You are using an updated version!")
            End If
        End If
        Exit Sub
myErr:
        ' This case only shows a waiting message and returns, leaving the status form open and the
        ' cursor unchanged.
        If Err.Number = 35764 Then
            frmStat.Show("Still trying to retrive data. Please Wait...")
            Exit Sub
        End If
        If Err.Number = 5 Then
            frmStat.Show("Not Connected. Try Later")
            Me.Cursor = Cursors.Default
            frmStat.Close()
            MsgBox("You need to be connected to internet", MsgBoxStyle.Information, "GarraVan")
            Exit Sub
        End If
        If Err.Number = 35761 Then
            frmStat.Show("Try Later")
            Inet1.Cancel()
            Me.Cursor = Cursors.Default
            MsgBox("The request cannot be completed in the specified time." & vbCrLf & "Please try again!", , "GarraVan")
            frmStat.Close()
            Exit Sub
        End If
        ' Any error not matched above shows its number and description.
        If Err.Number > 0 Then
            frmStat.Show("Try Later")
            Inet1.Cancel()
            Me.Cursor = Cursors.Default
            MsgBox(Err.Number & "-" & Err.Description, , "GarraVan")
            frmStat.Close()
            Exit Sub
        End If
    End Sub
    ''' <summary>
    ''' Reduces a page to plain words by cutting to the body, then removing scripts, comments, tags
    ''' and numeric character references, and finally blanking every character outside letters,
    ''' digits, period and space. Runs of blanks are collapsed and trimmed, so CheckUpgrade receives
    ''' text such as "2.16".
    ''' </summary>
    Function StripHTML(ByVal strWebContent) As String
        'Description: Function for stripping the HTML tags and
        '              all non alphanumeric data
        Dim ASCcode As Long
        Dim dblStartPos As Long
        Dim dblStopPos As Long
        Dim strTemp
        Dim dblCounter As Long
        'remove everything outside of the body
        '  that might have been missed by InetCtl
        dblStartPos = InStr(1, strWebContent, "<body", CompareMethod.Text)
        If dblStartPos > 0 Then strWebContent = Mid(strWebContent, dblStartPos)
        dblStopPos = InStr(1, strWebContent, "</body>", CompareMethod.Text)
        ' Left to dblStopPos - 1 drops the closing body tag and everything after it.
        If dblStopPos > 0 Then strWebContent = Strings.Left(strWebContent, dblStopPos - 1)
        dblStartPos = InStr(1, strWebContent, "</head>", CompareMethod.Text)
        ' Adding 7 skips the length of "</head>".
        If dblStartPos > 0 Then strWebContent = Mid(strWebContent, dblStartPos + 7)

        'remove client-side scripts (javascript, etc.)
        Do
            dblStartPos = InStr(1, strWebContent, "<script", CompareMethod.Text)
            If dblStartPos = 0 Then Exit Do
            dblStopPos = InStr(dblStartPos + 1, strWebContent, "</script>", CompareMethod.Text)
            ' A script with no closing tag ends this loop; its opening tag is left for the generic
            ' tag pass.
            If dblStopPos = 0 Then Exit Do
            ' Adding 9 skips the length of "</script>".
            strWebContent = Strings.Left(strWebContent, dblStartPos - 1) & " " & Mid(strWebContent, dblStopPos + 9)
        Loop

        'remove html comments
        Do
            dblStartPos = InStr(strWebContent, "<!--", CompareMethod.Binary)
            If dblStartPos = 0 Then Exit Do
            dblStopPos = InStr(dblStartPos + 1, strWebContent, "-->", CompareMethod.Text)
            If dblStopPos = 0 Then Exit Do
            ' Adding 3 skips the length of "-->".
            strWebContent = Strings.Left(strWebContent, dblStartPos - 1) & " " & Mid(strWebContent, dblStopPos + 3)
        Loop

        'remove rest of the tags that may have been missed
        '  because of \n in the tag name
        Do
            dblStartPos = 0
            dblStopPos = 0
            ' The inner loop finds the last "<" in the text, so tags are removed from the end
            ' backwards. If that last "<" has no ">" after it, the whole pass stops and earlier
            ' tags remain.
            Do
                dblStartPos = InStr(dblStartPos + 1, strWebContent, "<", CompareMethod.Text)
                If dblStartPos = 0 Then Exit Do
                dblStopPos = dblStartPos
            Loop
            If dblStopPos = 0 Then Exit Do
            dblStartPos = dblStopPos
            dblStopPos = InStr(dblStartPos + 1, strWebContent, ">", CompareMethod.Text)
            If dblStopPos = 0 Then Exit Do
            strWebContent = Strings.Left(strWebContent, dblStartPos - 1) & " " & Mid(strWebContent, dblStopPos + 1)
        Loop

        'replace special characters (ASC based)
        Do
            dblStartPos = InStr(strWebContent, "&#", CompareMethod.Binary)
            If dblStartPos = 0 Then Exit Do
            ' Up to three digits after "&#" are read. "&#65;" becomes "A;", and the ";" is blanked
            ' later. Codes of 0 or 256 and above leave a blank instead of a character.
            ASCcode = Val(Mid(strWebContent, dblStartPos + 2, 3))
            strWebContent = Strings.Left(strWebContent, dblStartPos - 1) & " " & Mid(strWebContent, dblStartPos + 2 + System.Text.RegularExpressions.Regex.Match(Mid(strWebContent, dblStartPos + 2, 3), "^[0-9]*").Length)
            If ASCcode > 0 And ASCcode < 256 Then
                Mid(strWebContent, dblStartPos) = CChar(Chr(ASCcode))
            End If
        Loop

        Dim strBuffer As String
        Dim strReplacement As String
        strBuffer = strTemp
        'replace special characters
        While strBuffer > ""
            dblStartPos = InStr(strBuffer, " ", CompareMethod.Binary)
            strReplacement = Strings.Left(strBuffer, dblStartPos - 1)
            strBuffer = Mid(strBuffer, dblStartPos + 1)

            Do
                dblStartPos = InStr(strWebContent, "&" & strReplacement, CompareMethod.Binary)
                If dblStartPos = 0 Then Exit Do
                strWebContent = Strings.Left(strWebContent, dblStartPos - 1) & " " & Mid(strWebContent, dblStartPos + Len(strReplacement) + 1)
            Loop
        End While

        'replace apostrophe
        Do
            dblStartPos = InStr(strWebContent, "'", CompareMethod.Binary)
            If dblStartPos = 0 Then Exit Do
            ' Apostrophes are dropped rather than blanked, so "don't" becomes "dont".
            strWebContent = Strings.Left(strWebContent, dblStartPos - 1) & Mid(strWebContent, dblStartPos + 1)
        Loop
        'replace non alpha numeric characters
        For dblCounter = 1 To Len(strWebContent)
            ' The period is kept so version numbers survive. Lowercase letters pass through the
            ' UCase test but keep their case.
            If InStr(".ABCDEFGHIJKLMNOPQRSTUVWXYZ1234567890 ", UCase(Mid(strWebContent, dblCounter, 1)), CompareMethod.Binary) = 0 Then
                'replace unknown character with a blank space
                Mid(strWebContent, dblCounter) = " "
            End If
        Next
        'remove multiple blanks
        Do
            dblCounter = InStr(strWebContent, "  ", CompareMethod.Binary)
            If dblCounter = 0 Then Exit Do
            ' Keeps the first blank and drops the second, repeating until no double blank is left;
            ' four blanks take three passes.
            strWebContent = Strings.Left(strWebContent, dblCounter) & Mid(strWebContent, dblCounter + 2)
        Loop
        'remove leading and trailing blanks
        strWebContent = Trim(strWebContent)
        StripHTML = Trim(strWebContent)
    End Function
    Private Sub CheckDateFormat()
        Dim strDay As Short
        ' Reads the day from the start of the current date's text. A leading one-digit day
        ' followed by a separator gives a non-numeric pair, so only one character is taken.
        If IsNumeric(Now.ToString().Substring(0, 2)) Then
            strDay = Now.ToString().Substring(0, 2)
        Else
            strDay = Now.ToString().Substring(0, 1)
        End If
        ' Example: on 5 March, "05/03/..." gives 5 and passes. "3/5/..." gives 3, which is not 5,
        ' so the user is asked. Answering No ends the program, and Yes calls ChangeDate.
        If strDay <> Date.Now.Day Then
            If MsgBox("Please Change Your Date Regional Settings to 'dd/mm/yyyy'" & vbCrLf & _
                      "Do You Want to Change it Now?", MsgBoxStyle.YesNo) = MsgBoxResult.No Then
                End
            Else
                ChangeDate()
            End If
        End If
    End Sub
    Private Sub lnkTop10_LinkClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnkTop10.LinkClicked
    End Sub
    Private Sub btnView10top_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        ' Passes the address to Explorer.exe on its command line.
        Shell("Explorer.exe http://www.productsite.example/eForm1Top10.htm", AppWinStyle.MaximizedFocus)
    End Sub
    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Shell("Explorer.exe http://groups.productsite.example/group/eform1wizard")
    End Sub
    Private Sub Label2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Label2.Click
    End Sub
    Private Sub KillProcess()
        Dim blnKill As Boolean = False
        Dim currentProcess As System.Diagnostics.Process
        ' Any failure while listing or killing processes is swallowed, and loading continues.
        Try
            Dim myProcessCollection() As System.Diagnostics.Process
            myProcessCollection = System.Diagnostics.Process.GetProcessesByName("Excel")
            For Each currentProcess In myProcessCollection
                ' The prompt appears only once: Yes is remembered for the remaining processes. No
                ' returns before any process is killed. With no Excel running, no prompt appears.
                If blnKill = False Then
                    Select Case MsgBox("Excell Application is Running. Do you want to Close all Excel Applications?", MsgBoxStyle.YesNo)
                        Case MsgBoxResult.Yes
                            blnKill = True
                        Case MsgBoxResult.No
                            Exit Sub
                    End Select
                End If
                currentProcess.Kill()
            Next
        Catch ex As Exception

        End Try
    End Sub
    Private Sub Timer1_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs)
#If Not Debug Then
        ' This check is compiled only into non-Debug builds.
        If blnCancelUpgrade Then
            MsgBox("Over")
        End If
#End If
    End Sub
    Private Sub btnUpgrades_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnUpgrades.Click
        CheckUpgrade()

    End Sub

    Private Sub Button2_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        Try
            Dim strPath As String = Application.StartupPath & "\DiscrepanciesAndOtherPoints.rtf"
            ' Process.Start opens the file with its associated program; a missing file shows the
            ' exception message.
            System.Diagnostics.Process.Start(strPath)
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try

    End Sub

    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click
        ' Opens the income tax e-filing portal with the default handler for web addresses.
        System.Diagnostics.Process.Start("http://www.incometaxindiaefiling.gov.in/portal/index.jsp")
    End Sub
End Class
