''' <summary>
''' Starts MainForm from a settings file written beside the program, and saves it again when the
''' form closes. These tests check that the two folders, fade and simple are loaded, that the
''' category boxes match the source folder, the About text, and that the compiled help file is
''' present.
''' </summary>
Public Class StartTests
    <Fact>
    Sub StartLoadsSettingsAndChecksCategories()
        Dim here As String = Directory.GetCurrentDirectory()
        Run(Sub()
                Dim folder As String = NewFolder("a.zip", "b.txt")
                ' SettingsFile is under Application.StartupPath, so changing the working directory
                ' shows that the settings are not read from it.
                Directory.SetCurrentDirectory(folder)
                Dim main As Desktop_Sorter_3.MainForm = Nothing
                Dim said = Answering(Sub() main = Start(folder, folder & "/out", simple:=True, fade:=True))
                Directory.SetCurrentDirectory(here)
                Assert.Empty(said)
                Assert.Equal(folder, main.sortdir.Text)
                Assert.Equal(folder & "/out", main.sorteddir.Text)
                Assert.True(main.fade)
                Assert.True(main.simple)
                Assert.True(main.chArc.Checked And main.chDoc.Checked)
                ' a.zip and b.txt are expected to enable only the archives and documents boxes.
                Assert.False(main.chApp.Enabled Or main.chImg.Enabled Or main.chMedia.Enabled)
                said = Answering(Sub() main.AboutToolStripMenuItemClick(Nothing, EventArgs.Empty))
                Assert.Equal("Desktop Sorter v3.0.0.0" & vbNewLine & vbNewLine & "Copyright © 2026", said(0))
            End Sub)
    End Sub

    <Fact>
    Sub ClosingSavesSettingsThatTheNextStartReads()
        Run(Sub()
                Dim folder As String = NewFolder()
                Dim main = Start(folder, folder & "/out")
                main.sorteddir.Text = folder & "/elsewhere"
                main.fade = True
                main.simple = True
                main.Close()
                ' The expected line order is source folder, sorted folder, fade=, simple=.
                Assert.Equal({folder, folder & "/elsewhere", "fade=True", "simple=True"}, File.ReadAllLines(SettingsFile()))
                ' After Close, the default instance is a new form, which loads the file just
                ' written.
                main = Program.MainForm
                main.Show()
                Assert.Equal(folder & "/elsewhere", main.sorteddir.Text)
                Assert.True(main.fade And main.simple)
            End Sub)
    End Sub

    <Fact>
    Sub HelpBesideTheProgramIsACompiledHelpFile()
        Dim help() As Byte = File.ReadAllBytes(Path.Combine(Application.StartupPath, "Help.chm"))
        ' "ITSF" is the signature that opens a compiled HTML Help file.
        Assert.Equal("ITSF", Text.Encoding.ASCII.GetString(help, 0, 4))
    End Sub
End Class
