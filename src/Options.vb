''' <summary>
''' Sets the two options that MainForm saves as "fade=" and "simple=". OK stores them in the
''' MainForm default instance; Cancel leaves them.
''' </summary>
Public Class Options

    Public Sub OptionsLoad(ByVal sender As System.Object, ByVal e As System.EventArgs) _
     Handles MyBase.Load
        chFade.Checked = MainForm.fade
        rbSimple.Checked = MainForm.simple
        rbAdvanced.Checked = Not MainForm.simple
    End Sub

    Public Sub BtnOKClick(ByVal sender As System.Object, ByVal e As System.EventArgs) _
     Handles btnOK.Click
        MainForm.fade = chFade.Checked
        MainForm.simple = rbSimple.Checked
        Me.Close()
    End Sub

    Public Sub BtnCancelClick(ByVal sender As System.Object, ByVal e As System.EventArgs) _
     Handles btnCancel.Click
        Me.Close()
    End Sub
End Class
