''' <summary>
''' Drives the main form's automation menus, war presets and developer button over the Sample file,
''' and checks the values they write into its loaded blocks. Each test opens the form with OpenMain,
''' clicks items with PerformClick or sets controls, and reads settings back with Value. It closes
''' the form in Finally, so the next test gets a new instance. GetHotKeys is tested straight on a
''' file, with no form open.
''' </summary>
Public Class AutomationTests

    ''' <summary>
    ''' Order of the four core blocks; Values returns one setting from each in this order, so every
    ''' expected array reads Player Assist, Car Crews, Street Thugs, Mayhem.
    ''' </summary>
    Private ReadOnly Cores As String() = {"Player Assist", "Car Crews", "Street Thugs", "Mayhem"}

    Private Function Values(ByVal f As frmMain, ByVal name As String) As String()
        Return Cores.Select(Function(b) Value(f, b, name)).ToArray()
    End Function

    <Fact>
    Public Sub EnableAllCoresAndAllBlips()
        Dim f As frmMain = OpenMain(WriteCfg(Sample))
        Try
            ' Under Mono a MenuStrip hides an item that doesn't fit beside the check box.
            Assert.Equal(ToolStripItemPlacement.Main, f.AutomationToolStripMenuItem.Placement)
            ' Enabling the cores leaves their blips off; blips have their own item.
            f.CoresToolStripMenuItem.PerformClick()
            Assert.Equal({"True", "True", "True", "True"}, Values(f, "Enabled"))
            Assert.Equal({"False", "False", "False", "False"}, Values(f, "CreateBlips"))
            f.AllBlipsToolStripMenuItem.PerformClick()
            Assert.Equal({"True", "True", "True", "True"}, Values(f, "CreateBlips"))
        Finally
            f.Close()
        End Try
    End Sub

    <Fact>
    Public Sub DisableCoresKeepsPlayerAssistOnOnlyWhenTheBoxIsTicked()
        Dim f As frmMain = OpenMain(WriteCfg(Sample))
        Try
            ' With the box ticked, the disable items keep Player Assist on; each Except item
            ' switches off every other core and turns its own core on.
            f.chkPlayerAssistAlwaysOn.Checked = True
            f.EverythingToolStripMenuItem.PerformClick()
            Assert.Equal({"True", "False", "False", "False"}, Values(f, "Enabled"))
            f.ExceptCarCrewsToolStripMenuItem.PerformClick()
            Assert.Equal({"True", "True", "False", "False"}, Values(f, "Enabled"))
            f.ExceptStreetThugsToolStripMenuItem.PerformClick()
            Assert.Equal({"True", "False", "True", "False"}, Values(f, "Enabled"))
            f.ExceptMayhemToolStripMenuItem.PerformClick()
            Assert.Equal({"True", "False", "False", "True"}, Values(f, "Enabled"))
            ' Once the box is unticked, Player Assist is switched off like the other cores.
            f.chkPlayerAssistAlwaysOn.Checked = False
            f.EverythingToolStripMenuItem.PerformClick()
            Assert.Equal({"False", "False", "False", "False"}, Values(f, "Enabled"))
            f.ExceptCarCrewsToolStripMenuItem.PerformClick()
            Assert.Equal({"False", "True", "False", "False"}, Values(f, "Enabled"))
        Finally
            f.Close()
        End Try
    End Sub

    <Fact>
    Public Sub DisableBlipsIgnoresTheBox()
        Dim f As frmMain = OpenMain(WriteCfg(Sample))
        Try
            ' The box is ticked, yet the blip items still switch Player Assist's blips off.
            f.chkPlayerAssistAlwaysOn.Checked = True
            f.AllBlipsToolStripMenuItem.PerformClick()
            f.EverythingToolStripMenuItem1.PerformClick()
            Assert.Equal({"False", "False", "False", "False"}, Values(f, "CreateBlips"))
            f.ExceptCarCrewsToolStripMenuItem1.PerformClick()
            Assert.Equal({"False", "True", "False", "False"}, Values(f, "CreateBlips"))
            f.ExceptStreetThugsToolStripMenuItem1.PerformClick()
            Assert.Equal({"False", "False", "True", "False"}, Values(f, "CreateBlips"))
            f.ExceptMayhemToolStripMenuItem1.PerformClick()
            Assert.Equal({"False", "False", "False", "True"}, Values(f, "CreateBlips"))
            ' The blip items never change Enabled, which stays False as in the file.
            Assert.Equal({"False", "False", "False", "False"}, Values(f, "Enabled"))
        Finally
            f.Close()
        End Try
    End Sub

    <Fact>
    Public Sub WarPresetsWriteIntoTheFiveBlocks()
        Dim f As frmMain = OpenMain(WriteCfg(Sample))
        Try
            ' Ambient: 3 street thugs floored by 2 give one crew.
            f.cboWarPresets.SelectedIndex = 2
            Assert.Equal("4", Value(f, "Player Assist", "PedDensityBoost"))
            Assert.Equal("3", Value(f, "Street Thugs", "MaxStreetThugCanExist"))
            Assert.Equal("1", Value(f, "Car Crews", "MaxCarCrews"))
            Assert.Equal("1", Value(f, "Car Crews", "MaxCarCrewsPerTick"))
            Assert.Equal("120", Value(f, "Car Crews", "PedScooperMaxRadius"))
            Assert.Equal("2", Value(f, "Mayhem", "MaxMayhemTotalActiveAllowed"))
            Assert.Equal("6", Value(f, "Thug Types", "MaxChanceWantedByPolice"))
            ' Armageddon: 16 street thugs floored by 3 give five crews.
            f.cboWarPresets.SelectedIndex = 6
            Assert.Equal("16", Value(f, "Street Thugs", "MaxStreetThugCanExist"))
            Assert.Equal("5", Value(f, "Car Crews", "MaxCarCrews"))
            ' Index 0 sets PedDensityBoost to 16, while MaxCarCrews still reads 5.
            f.cboWarPresets.SelectedIndex = 0
            Assert.Equal("5", Value(f, "Car Crews", "MaxCarCrews"))
            Assert.Equal("16", Value(f, "Player Assist", "PedDensityBoost"))
        Finally
            f.Close()
        End Try
    End Sub

    <Fact>
    Public Sub DefaultWeaponChances()
        Dim f As frmMain = OpenMain(WriteCfg(Sample))
        Try
            ' Overwrites the file's 2, 2000 and 50 with the default chances.
            f.DefaultWeaponChancesToolStripMenuItem.PerformClick()
            Assert.Equal("15", Value(f, "Thug Types", "WeaponMaxChanceUzi"))
            Assert.Equal("20", Value(f, "Thug Types", "WeaponMaxChanceRocketLauncher"))
            Assert.Equal("5", Value(f, "Thug Types", "WeaponMaxChanceKnife"))
        Finally
            f.Close()
        End Try
    End Sub

    <Fact>
    Public Sub GetHotKeysReadsTheFile()
        Dim hk As AWP.HotKeys = New AWP().GetHotKeys(WriteCfg(HotKeysBlock))
        Assert.Equal("112|C|S", hk.ToggleAmbientWars.GetEntryString())
        ' "S|A" in the file comes back as "A|S", the fixed writing order.
        Assert.Equal("118|A|S", hk.TogglePlayerAssist.GetEntryString())
        ' FriendlyName is the setting's name after the HotKeys prefix.
        Assert.Equal("RecruitsDispose", hk.RecruitsDispose.FriendlyName)
        Assert.Equal(121, hk.RecruitsDispose.KeyCode)
    End Sub

    <Fact>
    Public Sub DevTestingButtonCopiesSevenGuidConstants()
        Dim f As frmMain = OpenMain(WriteCfg(Sample))
        Try
            ' The button starts hidden, so the test shows and enables it before clicking.
            Assert.False(f.btnDev.Visible)
            f.btnDev.Enabled = True : f.btnDev.Visible = True
            f.btnDev.PerformClick()
            ' Empty pieces between CR and LF are dropped, leaving one line per constant.
            Dim lines As String() = Clipboard.GetText().Split({vbCr, vbLf}, StringSplitOptions.RemoveEmptyEntries)
            Assert.Equal(7, lines.Length)
            ' Each constant holds a GUID in upper-case hex, grouped 8-4-4-4-12.
            Assert.Matches("^Const GUID_Player As String = ""[0-9A-F]{8}(-[0-9A-F]{4}){3}-[0-9A-F]{12}""$", lines(0))
            Assert.StartsWith("Const GUID_Common As String = ", lines(6))
        Finally
            f.Close()
        End Try
    End Sub

End Class
