Public Class frmHotkeysPoller

    Private Sub frmHotkeysPoller_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        Try
            ' The running main form reads the hotkeys from the file it has loaded.
            For Each hk As String In frmMain.GetHotKeyReference()
                lstHotKeys.Items.Add(hk)
            Next
        Catch ex As Exception
            lstHotKeys.Items.Add(ex.Message)
        End Try
    End Sub

    Private Sub txtPoll_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtPoll.KeyDown
        ' The key is shown as the value to write into the file and in readable form; nothing is
        ' typed into the box.
        e.Handled = True : e.SuppressKeyPress = True
        Dim hk As New AWP.HotKeyPackage
        hk.KeyCode = e.KeyCode
        hk.ALT = e.Alt
        hk.CONTROL = e.Control
        hk.SHIFT = e.Shift
        txtEntryString.Text = hk.GetEntryString()
        lblReadable.Text = hk.ToString()
    End Sub

    Private Sub cmdClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdClose.Click
        Me.Close()
    End Sub

End Class
