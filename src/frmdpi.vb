''' <summary>
''' The Options dialog. Each setting is written to the main window as soon as it changes.
''' </summary>
Public Class frmdpi

    Private Sub CheckBox2_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckBox2.CheckedChanged
        frmMain.chkCaption.Checked = CheckBox2.Checked
    End Sub

    Private Sub chkResize_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkResize.CheckedChanged, numResizeW.ValueChanged, numResizeH.ValueChanged
        frmMain.chkresize = chkResize.Checked
        frmMain.resizew = numResizeW.Value
        frmMain.resizeh = numResizeH.Value
    End Sub
End Class
