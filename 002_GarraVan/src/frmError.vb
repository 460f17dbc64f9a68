''' <summary>
''' Shows each Excel sheet that has errors, with its error count, taken from the shared arrays
''' strErrorSheet and strErrorNo, and, when blnView is False, offers to open the workbook at
''' strExlFile.
''' </summary>
Public Class frmError

    Private Sub frmError_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        UpdateError()
        If blnView = False Then
            ' Answering Yes passes the path to Process.Start, which opens the file with its
            ' associated program.
            If MsgBox("Error Found in Excel Sheet.Do you want to open the Excel Sheet", MsgBoxStyle.YesNo) = MsgBoxResult.Yes Then
                Dim str As String
                str = strExlFile
                System.Diagnostics.Process.Start(str)
            End If
        End If
    End Sub

    Private Sub UpdateError()
        Dim I As Short
        Dim J As Short
        Dim lvwItm As ListViewItem
        With lvwError
            .Columns.Add("Sr. No", 50, HorizontalAlignment.Left)
            .Columns.Add("Sheet Name", 200, HorizontalAlignment.Left)
            .Columns.Add("Count", 50, HorizontalAlignment.Left)
            J = 0
            ' strErrorNo is read with the same index, so it needs at least as many entries as
            ' strErrorSheet.
            For I = 0 To strErrorSheet.GetUpperBound(0)
                ' Sheets with a zero count are skipped and J numbers only the listed rows, so
                ' counts 0, 3, 1 give rows 1 and 2.
                If strErrorNo(I) > 0 Then
                    J = J + 1
                    lvwItm = New ListViewItem(J.ToString())
                    lvwItm.Text = J.ToString()
                    lvwItm.SubItems.Add(strErrorSheet(I))
                    lvwItm.SubItems.Add(CStr(strErrorNo(I)))
                    .Items.AddRange(New ListViewItem() {lvwItm})
                End If
            Next
            .Visible = True
        End With
        pnlError.Visible = True
    End Sub
End Class
