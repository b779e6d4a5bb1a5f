' Reads a pipe-delimited INDEX file from the folder in MainForm.sorteddir and lets the user drill
' down through three list boxes, from top-level folder to subfolder to file, then open the chosen
' file or folder through the shell. Each index line is "folder|subfolder|file". In simple mode
' (MainForm.simple) the middle field is empty, listbox2 is disabled, and files sit directly under
' the top-level folder. Updating the index walks the directory tree into the MainForm.List text
' box, writes that text to INDEX and reads it back into the INDEX array. The selection handlers
' set strpath and strFile, which button2 and button1 then open.
Imports System.IO

Public Class IndexBrowse

    ''' <summary>
    ''' Holds the lines of the INDEX file, loaded by the Load, Refresh and update handlers; every
    ''' filter below splits each line on "|" into folder, subfolder and file name.
    ''' </summary>
    Dim INDEX() As String = {""}
    Dim lbApp As New ListBox
    ''' <summary>
    ''' Full path of the file selected in listBox3; button1 opens it.
    ''' </summary>
    Dim strFile As String = ""
    ''' <summary>
    ''' Folder path of the current selection; button2 opens it.
    ''' </summary>
    Dim strpath As String = ""

    Public Sub CloseToolStripMenuItemClick(ByVal sender As System.Object, ByVal e As _
System.EventArgs) Handles closeToolStripMenuItem.Click
        Me.Close()
    End Sub

    Public Sub IndexBrowseLoad(ByVal sender As System.Object, ByVal e As system.EventArgs) _
     Handles MyBase.Load
        Try
            ' Simple mode has no subfolder level, so the subfolder list is disabled.
            If MainForm.simple = True Then
                listbox2.Enabled = False
            Else
                listbox2.Enabled = True
            End If
            ' listBox1 is filled from the live directory listing, not from INDEX, so a folder
            ' created since the last index update appears here with no entries under it.
            If IO.File.Exists(MainForm.sorteddir.Text & "\INDEX") = True Then
                INDEX = System.IO.File.ReadAllLines(MainForm.sorteddir.Text & "\INDEX")

                For Each SubDir As String In My.Computer.FileSystem.GetDirectories(MainForm.sorteddir.Text, FileIO.SearchOption.SearchTopLevelOnly, "*")
                    Dim dirInfo As System.IO.DirectoryInfo = My.Computer.FileSystem.GetDirectoryInfo(SubDir)
                    listBox1.Items.Add(dirInfo.Name)
                Next


            Else
                MsgBox("No file index file in folder: " & MainForm.sorteddir.Text)
                Exit Sub
            End If
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "Desktop Sorter - Index browser - Error")
        End Try


    End Sub

    ''' <summary>
    ''' Adds every top-level folder to listBox1 and every directory nested at any depth beneath it
    ''' to listbox2, without clearing either list first, so repeated clicks add duplicates.
    ''' </summary>
    Public Sub TestToolStripMenuItemClick(ByVal sender As System.Object, ByVal e As System.EventArgs) _
     Handles testToolStripMenuItem.Click

        For Each SubDir As String In My.Computer.FileSystem.GetDirectories(MainForm.sorteddir.Text, FileIO.SearchOption.SearchTopLevelOnly, "*")

            Dim dirInfo As System.IO.DirectoryInfo = My.Computer.FileSystem.GetDirectoryInfo(SubDir)
            listBox1.Items.Add(dirInfo.Name)
            For Each SubdirInfo As String In My.Computer.FileSystem.GetDirectories(dirInfo.FullName, FileIO.SearchOption.SearchAllSubDirectories, "*")
                Dim subInfo As System.IO.DirectoryInfo = My.Computer.FileSystem.GetDirectoryInfo(SubdirInfo)
                listbox2.Items.Add(subInfo.Name)
                For Each fileName As String In My.Computer.FileSystem.GetFiles(subInfo.FullName)

                    Dim finfo As System.IO.FileInfo = My.Computer.FileSystem.GetFileInfo(fileName)


                Next

            Next

        Next

    End Sub

    Public Sub Test2ToolStripMenuItemClick(ByVal sender As System.Object, ByVal e As System.EventArgs) _
     Handles test2ToolStripMenuItem.Click

    End Sub

    Public Sub Listbox2SelectedIndexChanged(ByVal sender As System.Object, ByVal e As system.EventArgs) _
     Handles listbox2.SelectedIndexChanged
        ' Clearing listbox2 from the listBox1 handler raises this event with index -1, which must
        ' not build a path.
        If listbox2.SelectedIndex = -1 Then
            Exit Sub
        End If
        ' Reads listBox1.SelectedItem, so a top-level folder must already be selected; strpath
        ' becomes sorteddir\folder\subfolder.
        strpath = MainForm.sorteddir.Text & "\" & listBox1.SelectedItem.ToString & "\" & listbox2.SelectedItem.ToString
        lbFile.Text = strpath
        If listbox2.SelectedIndex <> -1 Then
            button2.Enabled = True
        Else
            button2.Enabled = False
        End If
        ' The file button stays off until a file is picked in listBox3.
        button1.Enabled = False


        listBox3.Items.Clear()
        For Each ln In INDEX
            ' Matches folder and subfolder without regard to case, e.g. with "Docs" and "Work"
            ' selected, the line "docs|work|a.txt" adds "a.txt" once; the Contains check skips
            ' repeated names. Lines written by the update always have three fields, which the (2)
            ' index relies on.
            If Not listBox3.Items.Contains(ln.Split("|")(2)) And ln.Split("|")(0).ToLower = listBox1.SelectedItem.ToString.ToLower And ln.Split("|")(1).ToLower = listbox2.SelectedItem.ToString.ToLower Then
                listBox3.Items.Add(ln.Split("|")(2))
            End If
        Next
    End Sub

    Public Sub UpdateFileIndexToolStripMenuItemClick(ByVal sender As System.Object, ByVal e As System.EventArgs) _
     Handles updateFileIndexToolStripMenuItem.Click

        Try
            ' MainForm.List serves as the buffer for the new index text; it is cleared first so
            ' INDEX holds only this scan.
            MainForm.List.Clear()


            For Each SubDir As String In My.Computer.FileSystem.GetDirectories(MainForm.sorteddir.Text, FileIO.SearchOption.SearchTopLevelOnly, "*")

                Dim dirInfo As System.IO.DirectoryInfo = My.Computer.FileSystem.GetDirectoryInfo(SubDir)
                ' Full mode indexes only files directly inside each first-level subfolder; loose
                ' files in the top folder and anything deeper are left out.
                If MainForm.simple = False Then
                    For Each SubdirInfo As String In My.Computer.FileSystem.GetDirectories(dirInfo.FullName, FileIO.SearchOption.SearchTopLevelOnly, "*")


                        Dim subInfo As System.IO.DirectoryInfo = My.Computer.FileSystem.GetDirectoryInfo(SubdirInfo)
                        For Each fileName As String In My.Computer.FileSystem.GetFiles(subInfo.FullName)

                            Dim finfo As System.IO.FileInfo = My.Computer.FileSystem.GetFileInfo(fileName)
                            MainForm.List.AppendText(dirInfo.Name & "|" & subInfo.Name & "|" & finfo.Name & vbNewLine)
                        Next
                    Next

                Else
                    For Each fileName As String In My.Computer.FileSystem.GetFiles(dirInfo.FullName)
                        Dim finfo As System.IO.FileInfo = My.Computer.FileSystem.GetFileInfo(fileName)
                        ' Simple mode writes an empty middle field, e.g. "Docs||a.txt", so every
                        ' line still splits into three fields.
                        MainForm.List.AppendText(dirInfo.Name & "||" & finfo.Name & vbNewLine)
                    Next
                End If

            Next


            ' WriteAllText replaces any previous INDEX completely.
            IO.File.WriteAllText(MainForm.sorteddir.Text & "\INDEX", MainForm.List.Text)
            listBox1.Items.Clear()
            listbox2.Items.Clear()
            listBox3.Items.Clear()
            If System.IO.File.Exists(MainForm.sorteddir.Text & "\INDEX") = True Then

                ' Re-reading the file keeps the INDEX array identical to what was just written;
                ' the lists were cleared above so no stale selection points at old entries.
                INDEX = System.IO.File.ReadAllLines(MainForm.sorteddir.Text & "\INDEX")
                For Each SubDir As String In My.Computer.FileSystem.GetDirectories(MainForm.sorteddir.Text, FileIO.SearchOption.SearchTopLevelOnly, "*")

                    Dim dirInfo As System.IO.DirectoryInfo = My.Computer.FileSystem.GetDirectoryInfo(SubDir)
                    listBox1.Items.Add(dirInfo.Name)
                Next


            End If
            MsgBox("File index update complete", MsgBoxStyle.Information)

        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "Desktop Sorter - Index browser - Error")
        End Try
    End Sub

    Public Sub ListBox1SelectedIndexChanged(ByVal sender As System.Object, ByVal e As system.EventArgs) _
     Handles listBox1.SelectedIndexChanged

        ' Any subfolder or file selection is lost when the folder changes, so both buttons and the
        ' label are reset before the lists are cleared.
        button2.Enabled = False
        button1.Enabled = False
        lbFile.Text = "No file or folder selected."
        listbox2.Items.Clear()
        listBox3.Items.Clear()
        If listBox1.SelectedIndex = -1 Then
            Exit Sub
        End If


        If MainForm.simple = False Then
            For Each ln In INDEX
                ' Full mode collects the distinct subfolder names recorded for this folder.
                If Not listbox2.Items.Contains(ln.Split("|")(1)) And ln.Split("|")(0).ToLower = listBox1.SelectedItem.ToString.ToLower Then
                    listbox2.Items.Add(ln.Split("|")(1))
                End If
            Next
        ElseIf MainForm.simple = True Then

            ' Simple mode has no subfolder, so the top-level folder itself becomes the openable
            ' path.
            strpath = MainForm.sorteddir.Text & "\" & listBox1.SelectedItem.ToString
            If IO.Directory.Exists(strpath) = True Then
                lbFile.Text = strpath
                button2.Enabled = True
            Else
                button2.Enabled = False
            End If

            For Each ln In INDEX


                ' In simple mode the folder's file names go straight into listBox3.
                If Not listBox3.Items.Contains(ln.Split("|")(1)) And ln.Split("|")(0).ToLower = listBox1.SelectedItem.ToString.ToLower Then
                    listBox3.Items.Add(ln.Split("|")(2))
                End If
            Next
        End If

    End Sub
    Public Sub IndexBrowseFormClosing(ByVal sender As System.Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) _
     Handles Me.FormClosing


        ' Clears the lists and the shared MainForm.List buffer so a reopened form starts empty
        ' until Load repopulates it.
        listBox1.Items.Clear()
        listbox2.Items.Clear()
        listBox3.Items.Clear()
        MainForm.List.Clear()
        lbFile.Text = "No file or folder selected."


    End Sub

    Public Sub ListBox3SelectedIndexChanged(ByVal sender As System.Object, ByVal e As system.EventArgs) _
     Handles listBox3.SelectedIndexChanged
        If listBox3.SelectedIndex = -1 Then
            Exit Sub
        End If
        ' A backslash can only come from a search result, since file names cannot contain one. In
        ' full mode "Docs\Work\a.txt" gives strFile sorteddir\Docs\Work\a.txt and strpath
        ' sorteddir\Docs\Work.
        If listBox3.SelectedItem.ToString.Contains("\") = True And MainForm.simple = False Then

            strFile = MainForm.sorteddir.Text & "\" & listBox3.SelectedItem.ToString
            strpath = MainForm.sorteddir.Text & "\" & listBox3.SelectedItem.ToString.Split("\")(0) & "\" & listBox3.SelectedItem.ToString.Split("\")(1)
            If IO.Directory.Exists(strpath) = True Then
                lbFile.Text = strpath
                button2.Enabled = True
            Else
                button2.Enabled = False
            End If
        ElseIf MainForm.simple = True And listBox3.SelectedItem.ToString.Contains("\") = True Then

            strFile = MainForm.sorteddir.Text & "\" & listBox3.SelectedItem.ToString


            strpath = MainForm.sorteddir.Text & "\" & listBox3.SelectedItem.ToString.Split("\")(0)

            If IO.Directory.Exists(strpath) = True Then
                lbFile.Text = strpath
                button2.Enabled = True
            Else
                button2.Enabled = False
            End If
        ElseIf MainForm.simple = True Then
            ' A simple-mode drill-down item is a bare file name inside the folder selected in
            ' listBox1.
            strFile = MainForm.sorteddir.Text & "\" & listBox1.SelectedItem.ToString & "\" & listBox3.SelectedItem.ToString
            strpath = MainForm.sorteddir.Text & "\" & listBox1.SelectedItem.ToString
            If IO.Directory.Exists(strpath) = True Then
                lbFile.Text = strpath
                button2.Enabled = True
            Else
                button2.Enabled = False
            End If
        Else
            ' A full-mode drill-down item is a bare name under both selections; strpath keeps the
            ' value set by the listbox2 handler.
            strFile = MainForm.sorteddir.Text & "\" & listBox1.SelectedItem.ToString & "\" & listbox2.SelectedItem.ToString & "\" & listBox3.SelectedItem.ToString
        End If

        If listBox3.SelectedIndex <> -1 Then
            button1.Enabled = True
        Else
            button1.Enabled = False
        End If
        ' The label ends up showing the file path, replacing any folder path written above.
        lbFile.Text = strFile
    End Sub

    Public Sub Button1Click(ByVal sender As System.Object, ByVal e As system.EventArgs) _
     Handles button1.Click
        Try
            ' Process.Start passes the path to the shell, so the file opens in its associated
            ' program; a failure, such as a file removed since indexing, is shown in a message
            ' box.
            Process.Start(strFile)
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "Desktop Sorter - Index browser - Error")
        End Try

    End Sub

    Public Sub Button2Click(ByVal sender As System.Object, ByVal e As system.EventArgs) _
     Handles button2.Click
        Try
            ' Starting a folder path opens it in the file browser.
            Process.Start(strpath)
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "Desktop Sorter - Index browser - Error")
        End Try
    End Sub

    ''' <summary>
    ''' Reloads INDEX from disk without rescanning the directories, so it shows only what the last
    ''' update wrote.
    ''' </summary>
    Public Sub RefreshToolStripMenuItemClick(ByVal sender As System.Object, ByVal e As system.EventArgs) _
     Handles refreshToolStripMenuItem.Click


        Try
            listBox1.Items.Clear()
            listbox2.Items.Clear()
            listBox3.Items.Clear()
            If System.IO.File.Exists(MainForm.sorteddir.Text & "\INDEX") = True Then

                INDEX = System.IO.File.ReadAllLines(MainForm.sorteddir.Text & "\INDEX")
                For Each SubDir As String In My.Computer.FileSystem.GetDirectories(MainForm.sorteddir.Text, FileIO.SearchOption.SearchTopLevelOnly, "*")

                    Dim dirInfo As System.IO.DirectoryInfo = My.Computer.FileSystem.GetDirectoryInfo(SubDir)
                    listBox1.Items.Add(dirInfo.Name)
                Next


            Else
                MsgBox("No file index file in folder: " & MainForm.sorteddir.Text)
                Exit Sub
            End If
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "Desktop Sorter - Index browser - Error")
        End Try
    End Sub


    Private Sub TextBox1_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TextBox1.TextChanged

        ' The file check only gates the search; matching runs on the INDEX array already in
        ' memory.
        If System.IO.File.Exists(MainForm.sorteddir.Text & "\INDEX") = True Then
            If TextBox1.Text = "" Then
                listBox3.Items.Clear()

                Exit Sub

            Else
                listBox3.Items.Clear()
                For Each ln In INDEX

                    ' Only the file-name field is matched, without regard to case.
                    If ln.Split("|")(2).ToLower.Contains(TextBox1.Text.ToLower) Then
                        If MainForm.simple = True Then
                            ' Joining the fields with backslashes gives the paths the listBox3
                            ' handler parses, e.g. "Docs||a.txt" becomes "Docs\\a.txt" and then
                            ' "Docs\a.txt", while in full mode "Docs|Work|a.txt" becomes
                            ' "Docs\Work\a.txt".
                            listBox3.Items.Add(ln.Replace("|", "\").Replace("\\", "\"))
                        Else
                            listBox3.Items.Add(ln.Replace("|", "\"))
                        End If

                    End If
                Next

            End If
        End If

    End Sub
End Class
