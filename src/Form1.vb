Imports System.Windows.Forms

Public Class Form1

    ''' <summary>
    ''' Searches the chosen folder and every subfolder for files matching the pattern typed in
    ''' TextBox1, adding each full path unless the list already holds it, so repeated searches add
    ''' up without duplicates.
    ''' </summary>
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        Dim fileName As String
        Dim folder As New FolderBrowserDialog
        If folder.ShowDialog = Windows.Forms.DialogResult.OK Then
            For Each fileName In My.Computer.FileSystem.GetFiles(folder.SelectedPath, FileIO.SearchOption.SearchAllSubDirectories, TextBox1.Text)
                If Not CheckedListBox1.Items.Contains(fileName) Then
                    CheckedListBox1.Items.Add(fileName)
                End If
            Next
        End If
    End Sub

    ''' <summary>
    ''' Stores only the chosen path in TextBox2, which Button2_Click reads later as the replacing
    ''' file.
    ''' </summary>
    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click
        Dim openFileDialog As OpenFileDialog = New OpenFileDialog()
        With openFileDialog
            .Filter = "All Files|*.*"
            .Title = "Open"
            .FileName = ""
        End With
        If openFileDialog.ShowDialog() = Windows.Forms.DialogResult.OK Then
            TextBox2.Text = openFileDialog.FileName
        End If
    End Sub

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        Dim item As Object
        ' Stops before any listed file is touched if the path in TextBox2 does not exist.
        If Not My.Computer.FileSystem.FileExists(TextBox2.Text) Then
            MsgBox("The replacing file was not found.", MsgBoxStyle.Exclamation, "Error")
            Exit Sub
        End If
        For Each item In CheckedListBox1.CheckedItems
            ' Only a file name is passed, so the backup stays beside the original, and C:\m\a.obj
            ' becomes C:\m\a.obj.bak. A backup from an earlier replace is kept, as it holds the
            ' first original, and the replacing file itself is left as it is.
            If item.ToString <> TextBox2.Text Then
                If Not My.Computer.FileSystem.FileExists(item.ToString & ".bak") Then
                    My.Computer.FileSystem.RenameFile(item.ToString, System.IO.Path.GetFileName(item.ToString) & ".bak")
                End If
                ' Overwrite is needed because, when a backup already existed, the original was not
                ' renamed away and still occupies the target path.
                My.Computer.FileSystem.CopyFile(TextBox2.Text, item.ToString, True)
            End If
        Next
        ' Shown once after the loop, even when no item was checked.
        MsgBox("File replacing completed.", MsgBoxStyle.Information, "Finished")
    End Sub

    Private Sub SelectAllToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SelectAllToolStripMenuItem.Click
        Dim counter As Integer = 0
        ' Checks indexes 0 to Count minus 1; with an empty list the counter starts equal to Count,
        ' so the body never runs.
        Do Until counter = CheckedListBox1.Items.Count
            CheckedListBox1.SetItemCheckState(counter, CheckState.Checked)
            counter = counter + 1
        Loop
    End Sub

    Private Sub DeselectAllToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DeselectAllToolStripMenuItem.Click
        Dim counter As Integer = 0
        ' Clears every check in the same index order as SelectAll, and likewise does nothing for
        ' an empty list.
        Do Until counter = CheckedListBox1.Items.Count
            CheckedListBox1.SetItemCheckState(counter, CheckState.Unchecked)
            counter = counter + 1
        Loop
    End Sub
End Class
