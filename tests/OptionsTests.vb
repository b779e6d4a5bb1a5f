''' <summary>
''' Opens the Options dialog through MainForm's menu handler and acts inside it. The first test
''' shows that OK copies the dialog's choice into MainForm, that Cancel keeps the stored values, and
''' that the next sort uses the stored simple layout. The second test moves the window with fade on
''' and off and checks whether its opacity dropped below 1.
''' </summary>
Public Class OptionsTests
    ''' <summary>
    ''' Opens Options from the menu, as the user does, and runs choose inside the dialog.
    ''' </summary>
    Sub OpenOptions(ByVal main As Desktop_Sorter_3.MainForm, ByVal choose As Action(Of Desktop_Sorter_3.Options))
        ' BeginInvoke only queues choose, and the queued call runs when messages are pumped. The
        ' test relies on the menu handler pumping them until the dialog closes. That way choose
        ' acts on the open dialog and has finished before OpenOptions returns.
        main.BeginInvoke(New MethodInvoker(Sub() choose(Program.Options)))
        main.OptionsToolStripMenuItemClick(Nothing, EventArgs.Empty)
    End Sub

    <Fact>
    Sub OkStoresTheChoiceForTheNextSortAndCancelChangesNothing()
        Run(Sub()
                Dim folder As String = NewFolder("tool.exe", "a.zip")
                Dim main = Start(folder, folder & "/out")
                Dim shown As Boolean = True
                OpenOptions(main, Sub(dialog)
                                      ' Start defaults to simple=False and fade=False, so the
                                      ' dialog is expected to open with Advanced selected and fade
                                      ' off.
                                      shown = dialog.rbAdvanced.Checked And Not dialog.chFade.Checked
                                      dialog.rbSimple.Checked = True
                                      dialog.btnOK.PerformClick()
                                  End Sub)
                Assert.True(shown)
                Assert.True(main.simple)
                OpenOptions(main, Sub(dialog)
                                      dialog.rbAdvanced.Checked = True
                                      dialog.chFade.Checked = True
                                      dialog.btnCancel.PerformClick()
                                  End Sub)
                ' Cancel came after toggling Advanced and fade, yet the values stored by the
                ' earlier OK are expected to remain.
                Assert.True(main.simple)
                Assert.False(main.fade)
                OpenOptions(main, Sub(dialog)
                                      ' Options Load rereads MainForm's fields each time it opens,
                                      ' so the stored simple choice is expected here.
                                      shown = dialog.rbSimple.Checked And Not dialog.chFade.Checked
                                      dialog.btnCancel.PerformClick()
                                  End Sub)
                Assert.True(shown)
                Answering(Sub() main.Button1.PerformClick())
                ' In the simple layout, tool.exe lands directly under programs with no subfolder,
                ' unlike the advanced applications/exe path.
                Assert.True(File.Exists(folder & "/out/programs/tool.exe"))
                Assert.True(File.Exists(folder & "/out/archives/a.zip"))
            End Sub)
    End Sub

    <Fact>
    Sub MovingTheWindowFadesItOnlyWithFadeOn()
        Run(Sub()
                Dim folder As String = NewFolder()
                ' Each round starts its own MainForm with that fade value and closes it at the
                ' end, so the second round gets a fresh default instance.
                For Each fade As Boolean In {True, False}
                    Dim main = Start(folder, folder & "/out", fade:=fade)
                    main.Location = New Point(main.Left + 40, main.Top + 40)
                    Dim until As DateTime = DateTime.Now.AddMilliseconds(300)
                    ' WaitUntil pumps messages while it waits, so the form can react to the move
                    ' during these 300 ms.
                    WaitUntil(Function() DateTime.Now > until)
                    Assert.Equal(fade, main.Opacity < 1)
                    main.Close()
                Next
            End Sub)
    End Sub
End Class
