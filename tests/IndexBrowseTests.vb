''' <summary>
''' Sorts a folder through MainForm's Go button (Button1), with every message box answered by its
''' first button, then opens the IndexBrowse default instance that reads the resulting index. Each
''' test drives the three list boxes as a user would: listBox1 holds categories, listbox2 holds
''' subcategories and listBox3 holds files. Each selection is checked against listBox3's contents
''' and the path shown in lbFile. The first test covers the advanced layout plus search, index
''' update, refresh and a missing INDEX file. The second covers the simple layout, where listbox2 is
''' disabled and files sit directly under a category.
''' </summary>
Public Class IndexBrowseTests
    ''' <summary>
    ''' OrderBy uses the default culture-aware string comparison, so assertions ignore the order the
    ''' form fills the list in. For example, "Docs" sorts between "backup" and "documents" rather
    ''' than first, as an ordinal sort would place it.
    ''' </summary>
    Function Items(ByVal list As ListBox) As String()
        Return list.Items.Cast(Of String).OrderBy(Function(item) item).ToArray()
    End Function

    <Fact>
    Sub BrowsesSearchesUpdatesAndRefreshesTheAdvancedIndex()
        Run(Sub()
                Dim folder As String = NewFolder("a.zip", "song.mp3", "clip.avi")
                Dim sorted As String = folder & "/out"
                Dim main = Start(folder, sorted)
                ' With no answers given, any box the sort shows is closed with its first button.
                Answering(Sub() main.Button1.PerformClick())
                Dim browse = Program.IndexBrowse
                browse.Show()
                ' a.zip gives the archives category, and both song.mp3 and clip.avi give media.
                Assert.Equal({"archives", "media"}, Items(browse.listBox1))
                browse.listBox1.SelectedItem = "media"
                Assert.Equal({"audio", "video"}, Items(browse.listbox2))
                browse.listbox2.SelectedItem = "video"
                Assert.Equal({"clip.avi"}, Items(browse.listBox3))
                ' lbFile is expected to join the sorted folder and the selection with backslashes,
                ' even though the sorted path itself was built with "/".
                Assert.Equal(sorted & "\media\video", browse.lbFile.Text)
                browse.listBox3.SelectedIndex = 0
                Assert.Equal(sorted & "\media\video\clip.avi", browse.lbFile.Text)
                ' Upper-case "SONG" is expected to find song.mp3. Matches are listed as
                ' category\subcategory\file relative to the sorted folder, not as bare names.
                browse.TextBox1.Text = "SONG"
                Assert.Equal({"media\audio\song.mp3"}, Items(browse.listBox3))
                browse.listBox3.SelectedIndex = 0
                Assert.Equal(sorted & "\media\audio\song.mp3", browse.lbFile.Text)
                Assert.True(browse.button1.Enabled And browse.button2.Enabled)

                ' These files are added outside the program, so the menu item below must rescan
                ' the sorted folder to find them. b.zip joins an existing subfolder, Docs/PDF is a
                ' new category, and backup reuses the zip subcategory name.
                File.WriteAllText(sorted & "/archives/zip/b.zip", "")
                Directory.CreateDirectory(sorted & "/Docs/PDF")
                File.WriteAllText(sorted & "/Docs/PDF/c.pdf", "")
                Directory.CreateDirectory(sorted & "/backup/zip")
                File.WriteAllText(sorted & "/backup/zip/old.zip", "")
                ' The update is expected to show exactly one box, and Single fails the test if it
                ' shows none or several.
                Assert.Equal("File index update complete", Answering(Sub() browse.updateFileIndexToolStripMenuItem.PerformClick()).Single())
                ' Each INDEX line is expected as category|subcategory|file.
                Assert.Contains("archives|zip|b.zip", File.ReadAllLines(sorted & "/INDEX"))
                browse.listBox1.SelectedItem = "Docs"
                browse.listbox2.SelectedItem = "PDF"
                Assert.Equal({"c.pdf"}, Items(browse.listBox3))
                browse.listBox1.SelectedItem = "archives"
                browse.listbox2.SelectedItem = "zip"
                Assert.Equal({"a.zip", "b.zip"}, Items(browse.listBox3))
                Directory.CreateDirectory(sorted & "/documents")
                browse.refreshToolStripMenuItem.PerformClick()
                ' "documents" holds no file, yet it is expected to appear after refresh.
                Assert.Equal({"archives", "backup", "Docs", "documents", "media"}, Items(browse.listBox1))
                File.Delete(sorted & "/INDEX")
                ' With INDEX gone, refresh is expected to say so once and leave the category list
                ' empty.
                Assert.Equal("No file index file in folder: " & sorted, Answering(Sub() browse.refreshToolStripMenuItem.PerformClick()).Single())
                Assert.Empty(browse.listBox1.Items)
            End Sub)
    End Sub

    <Fact>
    Sub BrowsesAndSearchesTheSimpleIndex()
        Run(Sub()
                Dim folder As String = NewFolder("a.zip", "b.zip", "song.mp3")
                Dim sorted As String = folder & "/out"
                Dim main = Start(folder, sorted, simple:=True)
                Answering(Sub() main.Button1.PerformClick())
                Dim browse = Program.IndexBrowse
                browse.Show()
                ' In the simple layout there is no subcategory level, so listbox2 is expected to
                ' stay disabled.
                Assert.False(browse.listbox2.Enabled)
                browse.listBox1.SelectedItem = "archives"
                Assert.Equal({"a.zip", "b.zip"}, Items(browse.listBox3))
                ' Selecting a category alone shows its folder, with no subcategory part.
                Assert.Equal(sorted & "\archives", browse.lbFile.Text)
                browse.listBox3.SelectedItem = "b.zip"
                Assert.Equal(sorted & "\archives\b.zip", browse.lbFile.Text)
                browse.TextBox1.Text = "song"
                ' A search result is category\file, two parts instead of the three used in the
                ' advanced layout.
                Assert.Equal({"media\song.mp3"}, Items(browse.listBox3))
                browse.listBox3.SelectedIndex = 0
                Assert.Equal(sorted & "\media\song.mp3", browse.lbFile.Text)
                Directory.CreateDirectory(sorted & "/Docs")
                File.WriteAllText(sorted & "/Docs/c.pdf", "")
                ' Docs/c.pdf is added outside the program, and listing it below relies on the
                ' index update rescanning the folder.
                Answering(Sub() browse.updateFileIndexToolStripMenuItem.PerformClick())
                browse.listBox1.SelectedItem = "Docs"
                Assert.Equal({"c.pdf"}, Items(browse.listBox3))
            End Sub)
    End Sub
End Class
