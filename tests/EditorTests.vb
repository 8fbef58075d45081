''' <summary>
''' Checks the editor's tree, value box, save and reload, and the hotkeys dialog. Each test works on
''' the main form opened over the Sample file and closed in Finally.
''' </summary>
Public Class EditorTests

    <Fact>
    Public Sub StartLoadsTheFileIntoTheTree()
        Dim f As frmMain = OpenMain(WriteCfg(Sample))
        Try
            ' Sample has six blocks: HotKeys and five others.
            Assert.Equal(6, f.tvBlocks.Nodes.Count)
            Dim assist As TreeNode = f.tvBlocks.Nodes.Cast(Of TreeNode)().First(Function(n) n.Text = "[Player Assist]")
            ' Settings are listed by name, not in file order, where Enabled comes first.
            Assert.Equal({"CreateBlips", "Enabled", "PedDensityBoost"}, assist.Nodes.Cast(Of TreeNode)().Select(Function(n) n.Text))
            Assert.True(f.Ready)
        Finally
            f.Close()
        End Try
    End Sub

    <Fact>
    Public Sub TypingIntoTheValueBoxEditsTheSelectedSetting()
        Dim f As frmMain = OpenMain(WriteCfg(Sample))
        Try
            Dim crews As TreeNode = f.tvBlocks.Nodes.Cast(Of TreeNode)().First(Function(n) n.Text = "[Car Crews]")
            f.tvBlocks.SelectedNode = crews.Nodes.Cast(Of TreeNode)().First(Function(n) n.Text = "MaxCarCrews")
            Assert.Equal("6", f.txtSetting.Text)
            f.txtSetting.Text = "9"
            ' The box's text is written to the setting on key up, raised here through Press.
            Press(f.txtSetting, "OnKeyUp", Keys.D9)
            Assert.Equal("9", Value(f, "Car Crews", "MaxCarCrews"))
        Finally
            f.Close()
        End Try
    End Sub

    <Fact>
    Public Sub SaveRegeneratesTheFileWithEditsCommentsAndNotes()
        Dim path As String = WriteCfg(Sample)
        Dim f As frmMain = OpenMain(path)
        Try
            ' Block 1 is Player Assist, the second in the file, and its setting 0 is Enabled.
            f.LoadedBlocks(1).Settings(0).Value = "True"
            f.cmdSaveConfig.PerformClick()
            Dim saved As String = IO.File.ReadAllText(path)
            ' Save writes the file from the blocks, so the comment above the first header is gone.
            Assert.DoesNotContain("a file comment that Save drops", saved)
            ' Reloading reads the saved file back to show that the edit, the trailing comment and
            ' the note survived.
            f.cmdLoadConfig.PerformClick()
            Dim enabled As AWP.PropertyBlockSetting = f.LoadedBlocks(1).Settings(0)
            Assert.Equal("[Player Assist]", f.LoadedBlocks(1).Name)
            Assert.Equal("True", enabled.Value)
            Assert.Equal("player", enabled.Comment)
            Assert.Equal({"keep this note"}, enabled.CommentsUnder)
            Assert.Equal(6, f.LoadedBlocks.Count)
        Finally
            f.Close()
        End Try
    End Sub

    <Fact>
    Public Sub HotkeysDialogListsTheFileAndShowsThePressedKey()
        Dim f As frmMain = OpenMain(WriteCfg(Sample))
        ' The dialog fills its list from the open main form, so that form is shown first.
        Dim poller As New frmHotkeysPoller
        Try
            poller.Show()
            Assert.Contains("ToggleAmbientWars:  CTRL+SHIFT+F1", poller.lstHotKeys.Items.Cast(Of String)())
            Press(poller.txtPoll, "OnKeyDown", Keys.F1 Or Keys.Control Or Keys.Shift)
            Assert.Equal("112|C|S", poller.txtEntryString.Text)
            Assert.Equal("CTRL+SHIFT+F1", poller.lblReadable.Text)
            poller.cmdClose.PerformClick()
            Assert.True(poller.IsDisposed)
        Finally
            f.Close()
        End Try
    End Sub

End Class
