Option Strict Off
Option Explicit On
Imports System.IO
Imports Microsoft.Win32
Public Class frmCheckUpgrade

    Dim WithEvents Downloader As FileDownloader

    Private mFilesize As Long

    Private Bal As Long
    Dim blnError As Boolean = False

    Private Sub Downloader_FileDownloadSizeObtained(ByVal iFileSize As Long) Handles Downloader.FileDownloadSizeObtained
        ' This event will be raised when the Filedownloader object
        ' has determined the size of the file being downloaded.

        ' The size is passed in bytes as a parameter to this event

        mFilesize = iFileSize
        Bal = iFileSize
        lblFilesize.Text = FileDownloader.FormatFileSize(mFilesize)
        lblFilesize.Refresh()

        lblFileName.Text = "ITRUpgrade0910.exe"
        lblFileName.Refresh()

        Pbr.Minimum = 0
        Pbr.Maximum = CInt(mFilesize)
        Pbr.Value = CInt(mFilesize - Bal)
    End Sub

    Private Sub Downloader_FileDownloadComplete() Handles Downloader.FileDownloadComplete
        ' When the downloader object has finished downloading a file
        ' this event will be raised

        Pbr.Value = Pbr.Maximum
        blnError = False


    End Sub

    Private Sub Downloader_FileDownloadFailed(ByVal ex As System.Exception) Handles Downloader.FileDownloadFailed
        ' If something fails during the download process this event
        ' will be raised. An exception object is passed to this event
        ' which will describe the error that has occured
        blnError = True
        MsgBox(ex.Message)

    End Sub

    Private Sub Downloader_AmountDownloadedChanged(ByVal iNewProgress As Long) Handles Downloader.AmountDownloadedChanged
        ' this event is raised when another chunk of the file has
        ' been successfully downloaded. This may be raised hundreds of
        ' times (depending on the file size), and with each event, it
        ' passes a parameter which represents how many bytes have been
        ' downloaded so far.

        Bal = iNewProgress
        Pbr.Value = CInt(Bal)
        lblBalance.Text = FileDownloader.FormatFileSize(Bal)
        lblBalance.Refresh()

    End Sub

    Private Sub frmCheckUpgrade_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        blnError = False
        Me.Show()

        Application.DoEvents()

        Try

            lblUpdate.Text = "Update file download"

            If Not Directory.Exists(My.Settings.SystemDrive & "GarraVan0910\Upgrade") Then Directory.CreateDirectory(My.Settings.SystemDrive & "GarraVan0910\Upgrade")


            'Set up file download
            Dim strPathToDownload As String

            strPathToDownload = "http://www.updates.example/downloads/ITRUpgrade0910.exe"

            lblURL.Text = strPathToDownload
            lblURL.Refresh()

            Downloader = New FileDownloader()
            Downloader.DownloadFileWithProgress(strPathToDownload, My.Settings.SystemDrive & "GarraVan0910\Upgrade\ITRUpgrade0910.exe")

            If blnError = False Then
                Dim i2 As Object
                i2 = Shell(My.Settings.SystemDrive & "GarraVan0910\Upgrade\ITRUpgrade0910.exe", AppWinStyle.NormalFocus, True)

                Me.Hide()

            End If

        Catch eX As Exception
            MsgBox(eX.Message)

        End Try

    End Sub
    Private Function GetTempPathName() As String


        Dim strval As String

        strval = "C:\GarraVan0910\Upgrade\Temp"

        GetTempPathName = strval

    End Function
    Private Sub btnFinish_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnFinish.Click
        End
    End Sub
End Class
