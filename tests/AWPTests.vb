Public Class AWPTests

    Private ReadOnly Loader As New AWP.PropertyLoader

    <Fact>
    Public Sub LoadPropertyBlocksReadsHeadersSettingsAndNotes()
        ' The file holds each form the parser meets: a setting before any header, comment and
        ' blank lines, an indented header, a tab-indented setting, multi-line and one-line notes,
        ' a setting with no dot, and a note left open at the end.
        Dim blocks As List(Of AWP.PropertyBlock) = Loader.LoadPropertyBlocks(WriteCfg(
            "Mayhem.Orphan = 1" & vbLf & "// a comment line" & vbLf & vbLf &
            "  [Mayhem]" & vbLf & vbTab & "Mayhem.TickRate = 7000 // fast" & vbLf &
            "/*" & vbLf & "  first // note" & vbLf & "*/" & vbLf & "Mayhem.Enabled=True" & vbLf & "/* one line */" & vbLf &
            "/*" & vbLf & "  second" & vbLf & "  */" & vbLf & "Rate = 1.5" & vbLf & "[HUB]" & vbLf & "/*" & vbLf & "unclosed" & vbLf))
        ' Only headers start blocks, so the orphan setting before the first one lands in none, and
        ' the header's leading spaces are trimmed.
        Assert.Equal({"[Mayhem]", "[HUB]"}, blocks.Select(Function(b) b.Name))
        Dim tick As AWP.PropertyBlockSetting = blocks(0).Settings(0)
        Assert.Equal({"Mayhem", "TickRate", "7000", "fast"}, {tick.NamePrefix, tick.Name, tick.Value, tick.Comment})
        ' A note keeps its indentation but loses any // inside it, so "  first // note" becomes "
        ' first  note" with two spaces.
        Assert.Equal({"  first  note"}, tick.CommentsUnder)
        Assert.Equal({"TickRate", "Enabled", "Rate"}, blocks(0).Settings.Select(Function(s) s.Name))
        Assert.Equal({"  second"}, blocks(0).Settings(1).CommentsUnder)
        Dim rate As AWP.PropertyBlockSetting = blocks(0).Settings(2)
        ' With no dot, the whole name is both prefix and name. The unclosed note after [HUB] still
        ' attaches to Rate, the last setting read, and the file's end closes it without an error.
        Assert.Equal({"Rate", "Rate", "1.5", "unclosed"}, {rate.NamePrefix, rate.Name, rate.Value, rate.CommentsUnder.Single()})
        Assert.Empty(blocks(1).Settings)
    End Sub

    <Fact>
    Public Sub LoadPropertyBlocksErrors()
        Dim missing As Exception = Assert.ThrowsAny(Of Exception)(Function() Loader.LoadPropertyBlocks("/no/such/AW.Config.2010.Cfg"))
        Assert.Contains("Failed to locate the settings file", missing.Message)
        ' A setting line with no equals sign fails with IndexOutOfRangeException rather than being
        ' skipped.
        Assert.Throws(Of IndexOutOfRangeException)(Function() Loader.LoadPropertyBlocks(WriteCfg("[HUB]" & vbLf & "HUB.TickRate 7000" & vbLf)))
    End Sub

    <Fact>
    Public Sub LoadPropertiesIntoFillsEachSettingsClassFromItsBlock()
        Dim blocks As List(Of AWP.PropertyBlock) = Loader.LoadPropertyBlocks(WriteCfg(HotKeysBlock &
            "[Player Assist]" & vbLf & "PlayerAssist.SpawnableCarsListFile = cars.txt" & vbLf & "PlayerAssist.PedDensityBoost = 2.5" & vbLf &
            "[Car Crews]" & vbLf & "CarCrews.MaxCarCrews = 2" & vbLf & "[Street Thugs]" & vbLf & "StreetThugs.Enabled = false" & vbLf &
            "[Mayhem]" & vbLf & "Mayhem.TickRate = 3" & vbLf & "[Thug Types]" & vbLf & "AllThugs.RageMode = 4" & vbLf &
            "[Car Spawner]" & vbLf & "CarSpawner.SpawnToGround = True" & vbLf & "[Performance]" & vbLf & "Performance.ThreadWait = 5" & vbLf &
            "[Police]" & vbLf & "Police.ClearLCPDRadius = 6" & vbLf & "[Debug]" & vbLf & "Debug.DumpDebug = True" & vbLf &
            "[HUB]" & vbLf & "HUB.TickRate = 7" & vbLf))
        Dim hk As New AWP.HotKeys, pa As New AWP.PlayerAssist, cc As New AWP.CarCrews, st As New AWP.StreetThugs
        Dim my As New AWP.Mayhem, cs As New AWP.CarSpawner, pe As New AWP.Performance
        Dim po As New AWP.Police, de As New AWP.Debug, hub As New AWP.HUB
        ' LoadPropertiesInto takes the target as Object, so one loop serves all ten classes, each
        ' picking its own block from the same list.
        For Each o As Object In New Object() {hk, pa, cc, st, my, cs, pe, po, de, hub}
            Loader.LoadPropertiesInto(blocks, o)
        Next
        Assert.Equal(113, hk.ShowCarSpawner.KeyCode)
        Assert.Equal("cars.txt", pa.SpawnableCarsListFile)
        Assert.Equal(2.5!, pa.PedDensityBoost)
        ' TickRate is not in the [Player Assist] block, so PlayerAssist keeps 8000, the value it
        ' was created with.
        Assert.Equal(8000, pa.TickRate)
        Assert.Equal(2, cc.MaxCarCrews)
        Assert.False(st.Enabled)
        Assert.Equal(3, my.TickRate)
        Assert.True(cs.SpawnToGround)
        Assert.Equal(5, pe.ThreadWait)
        Assert.Equal(6.0!, po.ClearLCPDRadius)
        Assert.True(de.DumpDebug)
        Assert.Equal(7, hub.TickRate)
        ' The three thug cores receive the AllThugs read from the "Thug Types" block.
        Assert.Equal({4, 4, 4}, {cc.AllThugs.RageMode, st.AllThugs.RageMode, my.AllThugs.RageMode})
    End Sub

    <Fact>
    Public Sub LoadPropertiesIntoErrors()
        Dim blocks As List(Of AWP.PropertyBlock) = Loader.LoadPropertyBlocks(WriteCfg("[HUB]" & vbLf & "HUB.TickRate = fast" & vbLf))
        Assert.ThrowsAny(Of Exception)(Function() Loader.LoadPropertiesInto(blocks, Nothing))
        Assert.ThrowsAny(Of Exception)(Function() Loader.LoadPropertiesInto(Nothing, New AWP.HUB))
        ' An empty list fails too: a settings object whose block is absent is an error, not left
        ' at its defaults.
        Assert.ThrowsAny(Of Exception)(Function() Loader.LoadPropertiesInto(New List(Of AWP.PropertyBlock), New AWP.HUB))
        Dim bad As Exception = Assert.ThrowsAny(Of Exception)(Function() Loader.LoadPropertiesInto(blocks, New AWP.HUB))
        ' "fast" cannot become HUB's numeric TickRate, and the error names that setting.
        Assert.Contains("TickRate", bad.Message)
    End Sub

    <Fact>
    Public Sub HotKeyPackageRoundTrip()
        Dim hk As AWP.HotKeyPackage = New AWP.HotKeyPackage().ConvertToPackage("65|S|A")
        Assert.Equal({True, False, True}, {hk.ALT, hk.CONTROL, hk.SHIFT})
        ' Modifiers can be read in any order but are written in a fixed one, so "65|S|A" comes
        ' back as "65|A|S".
        Assert.Equal("65|A|S", hk.GetEntryString())
        Assert.Equal("ALT+SHIFT+A", hk.ToString())
        ' The key code must be a number; "F1" is refused with FormatException.
        Assert.Throws(Of FormatException)(Function() hk.ConvertToPackage("F1|C"))
    End Sub

    <Fact>
    Public Sub SortBlocksAndSort()
        Dim blocks As New List(Of AWP.PropertyBlock)
        For Each name As String In {"[Mayhem]", "[ Alpha ]", "[Mayhem]", "[HUB]"}
            blocks.Add(New AWP.PropertyBlock With {.Name = name})
        Next
        Dim passed As List(Of AWP.PropertyBlock) = blocks
        Dim firstMayhem As AWP.PropertyBlock = blocks(0)
        ' SortBlocks hands the sorted list back through its argument; "[ Alpha ]" comes first
        ' because a space sorts before letters.
        blocks(0).SortBlocks(blocks)
        Assert.Equal({"[ Alpha ]", "[HUB]", "[Mayhem]", "[Mayhem]"}, blocks.Select(Function(b) b.Name))
        ' Equal names keep their old order: the first [Mayhem] stays ahead of the second.
        Assert.Same(firstMayhem, blocks(2))
        ' passed still refers to the list given in, which keeps its order, so the sorted list put
        ' into blocks is a new one.
        Assert.Equal({"[Mayhem]", "[ Alpha ]", "[Mayhem]", "[HUB]"}, passed.Select(Function(b) b.Name))
        Dim block As New AWP.PropertyBlock
        For Each name As String In {"b", "c", "a"}
            block.Settings.Add(New AWP.PropertyBlockSetting With {.Name = name})
        Next
        block.Sort()
        Assert.Equal({"a", "b", "c"}, block.Settings.Select(Function(s) s.Name))
    End Sub

    <Fact>
    Public Sub LoadTaskRoutes()
        ' Only lines between #BEGIN and #END count, with the markers in any case; the bracketed
        ' line names the route and each line after it is one vector.
        Dim routes As List(Of frmMain.TaskRoute) = New frmMain.TaskRoute().LoadTaskRoutes(WriteCfg(
            "outside" & vbLf & "#begin" & vbLf & "[Home]" & vbLf & "1,2,3" & vbLf & "4,5,6,7" & vbLf & "#END" & vbLf &
            "#BEGIN" & vbLf & "[Work]" & vbLf & "7,8,9" & vbLf & "#END" & vbLf))
        Assert.Equal({"Home", "Work"}, routes.Select(Function(r) r.Name))
        Dim second As frmMain.TaskRoute.Vector = routes(0).Vectors(1)
        ' A fourth number on a vector line is ignored: "4,5,6,7" gives X 4, Y 5 and Z 6.
        Assert.Equal({1.0!, 4.0!, 5.0!, 6.0!}, {routes(0).Vectors(0).X, second.X, second.Y, second.Z})
        Assert.Equal("7,8,9", routes(1).Vectors(0).ToString())
        Assert.Throws(Of IndexOutOfRangeException)(Function() New frmMain.TaskRoute().LoadTaskRoutes(WriteCfg("#BEGIN" & vbLf & "[R]" & vbLf & "1,2" & vbLf & "#END" & vbLf)))
    End Sub

    ''' <summary>
    ''' The README's example, on the shipped settings file.
    ''' </summary>
    <Fact>
    Public Sub ShippedFileLoadsIntoEverySettingsClass()
        Dim file As String = IO.Path.Combine(IO.Path.GetDirectoryName(GetType(AWP).Assembly.Location), "AW.Config.2010.Cfg")
        Dim blocks As List(Of AWP.PropertyBlock) = Loader.LoadPropertyBlocks(file)
        Assert.Equal(11, blocks.Count)
        ' HotKeys is left out here; its entries are checked through GetHotKeys below.
        For Each o As Object In New Object() {New AWP.PlayerAssist, New AWP.CarCrews, New AWP.StreetThugs, New AWP.Mayhem, New AWP.CarSpawner, New AWP.Performance, New AWP.Police, New AWP.Debug, New AWP.HUB}
            Loader.LoadPropertiesInto(blocks, o)
        Next
        Assert.Equal("CTRL+SHIFT+F1", New AWP().GetHotKeys(file).ToggleAmbientWars.ToString())
    End Sub

End Class
