''' <summary>
''' Tests MainForm's sorting against temporary folders of empty files, each started through Start so
''' the settings file names the folders first. Prescan is expected to enable and check only the
''' categories present in the folder. List (btnList) is expected to report without moving anything.
''' Go (Button1) is expected to move files into the advanced or simple layout, skip files already
''' present in the destination, and write INDEX. Go's recounting, the folder-choice buttons and its
''' input checks are covered as well.
''' </summary>
Public Class SortTests
    <Fact>
    Sub PrescanChecksExactlyTheCategoriesPresentInEachMode()
        Run(Sub()
                ' One file for each category box, so every box in GroupBox1 is expected enabled
                ' and checked.
                Dim every As String = NewFolder("a.exe", "a.zip", "a.iso", "a.png", "a.wad", "a.mp3", "a.bat", "a.pdf", "a.torrent", "a.ini")
                Dim main = Start(every, every & "/out")
                For Each box As CheckBox In main.GroupBox1.Controls.OfType(Of CheckBox)()
                    Assert.True(box.Enabled And box.Checked, box.Text)
                Next
                Dim two As String = NewFolder("a.avi", "a.docx", "a.unknown")
                main.simple = True
                ' Prescan is called directly on a second folder. a.avi and a.docx should enable
                ' only media and documents, and a.unknown matches no box.
                main.Prescan(two)
                For Each box As CheckBox In main.GroupBox1.Controls.OfType(Of CheckBox)()
                    Dim present As Boolean = box Is main.chMedia Or box Is main.chDoc
                    Assert.True(box.Enabled = present And box.Checked = present, box.Text)
                Next
            End Sub)
    End Sub

    <Fact>
    Sub ListNamesTheFilesOfCheckedCategoriesOnly()
        Run(Sub()
                Dim folder As String = NewFolder("a.zip", "b.txt", "c.unknown")
                Dim main = Start(folder, folder & "/out")
                main.chDoc.Checked = False
                Dim said = Answering(Sub() main.btnList.PerformClick())
                ' With documents unchecked, b.txt is left out, and c.unknown matches nothing, so
                ' only a.zip is named. The message text must match word for word, newlines
                ' included.
                Assert.Equal("The following files can be sorted:" & vbNewLine & vbNewLine & "a.zip" & vbNewLine, said.Single())
                Assert.True(File.Exists(folder & "/a.zip"))
            End Sub)
    End Sub

    <Fact>
    Sub GoAfterListCountsEachFileOnce()
        Run(Sub()
                Dim folder As String = NewFolder("setup.exe", "a.zip")
                Dim main = Start(folder, folder & "/out")
                Answering(Sub() main.btnList.PerformClick())
                Answering(Sub() main.Button1.PerformClick())
                ' "(2/2)" shows that running List first did not add its two files to Go's count.
                Assert.EndsWith("(2/2)", main.lblFile.Text)
            End Sub)
    End Sub

    <Fact>
    Sub GoSortsIntoTheAdvancedLayoutAndWritesTheIndex()
        Run(Sub()
                Dim folder As String = NewFolder("setup.exe", "tool.exe", "prog.com", "pkg.msi", "x.torrent", "a.zip", "song.mp3", "taken.png", "b.txt")
                Dim sorted As String = folder & "/out"
                Directory.CreateDirectory(sorted & "/images/png")
                ' taken.png already exists in the destination, so Go is expected to leave the
                ' source copy and report it.
                File.WriteAllText(sorted & "/images/png/taken.png", "")
                Dim main = Start(folder, sorted)
                main.chDoc.Checked = False
                Dim said = Answering(Sub() main.Button1.PerformClick())
                ' setup.exe and pkg.msi are both expected in installers, while tool.exe and
                ' prog.com go to subfolders named by their extension.
                For Each moved As String In {"applications/installers/setup.exe", "applications/exe/tool.exe", "applications/com/prog.com", "applications/installers/pkg.msi", "torrents/torrent/x.torrent", "archives/zip/a.zip", "media/audio/song.mp3"}
                    Assert.True(File.Exists(sorted & "/" & moved), moved)
                Next
                Assert.True(File.Exists(folder & "/taken.png") And File.Exists(folder & "/b.txt"))
                Assert.Equal("The folowing file(s) were not sorted because they already exist:" & vbNewLine & vbNewLine & "taken.png" & vbNewLine, said.Single())
                Dim index() As String = File.ReadAllLines(sorted & "/INDEX")
                Assert.Contains("applications|installers|setup.exe", index)
                Assert.Contains("media|audio|song.mp3", index)
                Assert.Contains("images|png|taken.png", index)
                ' There are 8 lines: the seven moved files plus the taken.png that was already in
                ' the sorted folder. b.txt, left in the source, is not counted.
                Assert.Equal(8, index.Length)
            End Sub)
    End Sub

    <Fact>
    Sub GoSortsIntoTheSimpleLayoutAndWritesTheIndex()
        Run(Sub()
                Dim folder As String = NewFolder("tool.exe", "pkg.msi", "a.zip", "a.avi")
                Dim main = Start(folder, folder & "/out", simple:=True)
                Answering(Sub() main.Button1.PerformClick())
                ' The simple layout writes an empty middle field, category||file.
                Assert.Equal({"archives||a.zip", "media||a.avi", "programs||pkg.msi", "programs||tool.exe"}, File.ReadAllLines(folder & "/out/INDEX").OrderBy(Function(l) l))
                Assert.Empty(Directory.GetFiles(folder))
            End Sub)
    End Sub

    <Fact>
    Sub GoRecountsTheFilesAndMovesEachOnce()
        ' EXTARC.DS3 beside the program is the real extension list that Go reads. It is edited
        ' below and restored in Finally so later tests see the original.
        Dim list As String = Path.Combine(Application.StartupPath, "Advanced", "EXTARC.DS3")
        Dim lines() As String = File.ReadAllLines(list)
        Try
            Run(Sub()
                    Dim folder As String = NewFolder("a.zip")
                    Dim sorted As String = folder & "/out"
                    Directory.CreateDirectory(sorted)
                    Dim main = Start(folder, sorted)
                    ' These two files appear after Start has already scanned the folder. Moving
                    ' all three shows that Go counts the folder again rather than reusing the
                    ' earlier scan.
                    File.WriteAllText(folder & "/b.zip", "")
                    File.WriteAllText(folder & "/c.zip", "")
                    Assert.Empty(Answering(Sub() main.Button1.PerformClick()))
                    Assert.Equal(3, Directory.GetFiles(sorted & "/archives/zip").Length)
                    ' This adds a second .zip mapping. d.zip is still expected in archives/zip and
                    ' only once.
                    File.AppendAllText(list, ".zip,archives\backup" & vbNewLine)
                    File.WriteAllText(folder & "/d.zip", "")
                    Assert.Empty(Answering(Sub() main.Button1.PerformClick()))
                    Assert.True(File.Exists(sorted & "/archives/zip/d.zip"))
                    ' There are 4 index lines, a.zip to d.zip, so no file is indexed twice after
                    ' the second run.
                    Assert.Equal(4, File.ReadAllLines(sorted & "/INDEX").Length)
                End Sub)
        Finally
            File.WriteAllLines(list, lines)
        End Try
    End Sub

    <Fact>
    Sub CancelledFolderChoiceChangesNeitherFolder()
        Run(Sub()
                Dim folder As String = NewFolder()
                Dim main = Start(folder, folder & "/out")
                ' A different path is preset here so that a cancelled dialog which still copied
                ' SelectedPath into a text box would fail the assertions.
                main.SorterFLDR1.SelectedPath = NewFolder()
                Dim timer As New System.Windows.Forms.Timer With {.Interval = 50}
                ' Closes every form but main, which includes the folder dialogs that Button2 and
                ' Button3 open, so each one ends as cancelled.
                AddHandler timer.Tick, Sub()
                                           For Each dialog As Form In Application.OpenForms.Cast(Of Form).ToList()
                                               If dialog IsNot main Then dialog.Close()
                                           Next
                                       End Sub
                timer.Start()
                main.Button2.PerformClick()
                main.Button3.PerformClick()
                timer.Dispose()
                Assert.Equal(folder, main.sortdir.Text)
                Assert.Equal(folder & "/out", main.sorteddir.Text)
            End Sub)
    End Sub

    <Fact>
    Sub GoChecksCategoriesAndBothFolders()
        Run(Sub()
                Dim folder As String = NewFolder("a.zip")
                Dim sorted As String = folder & "/out"
                Dim main = Start(folder, sorted)
                main.chArc.Checked = False
                ' With no category checked, Go is expected to stop with one box before touching
                ' either folder.
                Assert.StartsWith("No file types selected", Answering(Sub() main.Button1.PerformClick()).Single())
                main.chArc.Checked = True
                ' Answering "No" to creating the missing sorted folder is expected to leave it
                ' uncreated, and "Yes" below sorts into it.
                Assert.StartsWith("The folder '" & sorted & "' doesn't exist.", Answering(Sub() main.Button1.PerformClick(), "No").Single())
                Assert.False(Directory.Exists(sorted))
                Answering(Sub() main.Button1.PerformClick(), "Yes")
                Assert.True(File.Exists(sorted & "/archives/zip/a.zip"))
                main.sorteddir.Text = NewFolder()
                ' The source folder is moved away after the sorted folder was made valid, so only
                ' the source check can fail.
                Directory.Move(folder, folder & "-gone")
                Assert.Equal("The folder '" & folder & "' doesn't exist." & vbNewLine & vbNewLine & "Select a valid directory to sort", Answering(Sub() main.Button1.PerformClick()).Single())
            End Sub)
    End Sub
End Class
