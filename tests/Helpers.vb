''' <summary>
''' Settings files the tests write, and the editor opened on them as the program opens it.
''' </summary>
Friend Module Helpers

    Friend Const HotKeysBlock As String =
        "[HotKeys]" & vbLf &
        "HotKeys.ToggleAmbientWars = 112|C|S" & vbLf &
        "HotKeys.ShowCarSpawner = 113" & vbLf &
        "HotKeys.ShowSaveMenu = 114|A" & vbLf &
        "HotKeys.AccelerateVehicle = 115" & vbLf &
        "HotKeys.DumpVector = 116" & vbLf &
        "HotKeys.UnlockAllIslands = 117" & vbLf &
        "HotKeys.TogglePlayerAssist = 118|S|A" & vbLf &
        "HotKeys.InGameEditor = 119" & vbLf &
        "HotKeys.RecruitNearbyPed = 120" & vbLf &
        "HotKeys.RecruitsDispose = 121" & vbLf

    Friend Const Sample As String =
        "// a file comment that Save drops" & vbLf &
        HotKeysBlock &
        "[Player Assist]" & vbLf &
        "PlayerAssist.Enabled = False // player" & vbLf &
        "/*" & vbLf & "keep this note" & vbLf & "*/" & vbLf &
        "PlayerAssist.CreateBlips = False" & vbLf &
        "PlayerAssist.PedDensityBoost = 5" & vbLf &
        "[Car Crews]" & vbLf &
        "CarCrews.Enabled = False" & vbLf &
        "CarCrews.CreateBlips = False" & vbLf &
        "CarCrews.MaxCarCrews = 6" & vbLf &
        "CarCrews.MaxCarCrewsPerTick = 3" & vbLf &
        "CarCrews.PedScooperMaxRadius = 200" & vbLf &
        "[Street Thugs]" & vbLf &
        "StreetThugs.Enabled = False" & vbLf &
        "StreetThugs.CreateBlips = False" & vbLf &
        "StreetThugs.MaxStreetThugCanExist = 16" & vbLf &
        "[Mayhem]" & vbLf &
        "Mayhem.Enabled = False" & vbLf &
        "Mayhem.CreateBlips = False" & vbLf &
        "Mayhem.MaxMayhemTotalActiveAllowed = 5" & vbLf &
        "[Thug Types]" & vbLf &
        "AllThugs.MaxChanceWantedByPolice = 5" & vbLf &
        "AllThugs.WeaponMaxChanceUzi = 2" & vbLf &
        "AllThugs.WeaponMaxChanceRocketLauncher = 2000" & vbLf &
        "AllThugs.WeaponMaxChanceKnife = 50" & vbLf

    Friend Function WriteCfg(ByVal text As String) As String
        Dim path As String = IO.Path.GetTempFileName()
        IO.File.WriteAllText(path, text)
        Return path
    End Function

    ''' <summary>
    ''' Shows the default frmMain instance, the one the program starts and frmHotkeysPoller
    ''' reads, on a settings file. A closed form is disposed, so each call gets a new one.
    ''' </summary>
    Friend Function OpenMain(ByVal path As String) As frmMain
        Dim f As frmMain = Global.AW2010Config.My.MyProject.Forms.frmMain
        f.Filenames.ConfigFile = path
        f.Show()
        Return f
    End Function

    Friend Function Value(ByVal f As frmMain, ByVal block As String, ByVal name As String) As String
        For Each b As AWP.PropertyBlock In f.LoadedBlocks
            If b.Name = "[" & block & "]" Then
                Return b.Settings.Find(Function(s) s.Name = name).Value
            End If
        Next
        Return Nothing
    End Function

    ''' <summary>
    ''' Raises a key event on a control the way a key press does, through its protected OnKeyDown
    ''' or OnKeyUp.
    ''' </summary>
    Friend Sub Press(ByVal c As Control, ByVal onKeyEvent As String, ByVal keyData As Keys)
        Dim m As Reflection.MethodInfo = GetType(Control).GetMethod(onKeyEvent, Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance)
        m.Invoke(c, New Object() {New KeyEventArgs(keyData)})
    End Sub

End Module
