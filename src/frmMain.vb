' Edits a block-structured configuration file in a WinForms window. AutoLoad reads it through
' AWP.PropertyLoader into LoadedBlocks and builds a tree whose nodes carry the block and setting
' objects in their Tag. AutoSave writes those same objects back to the file they came from.
' Selecting a setting node shows it in txtSetting, and each key release there writes the text
' straight into that setting object. Menu items and the war preset list change many settings at
' once, then call RefreshSelectedNode so the editor shows the new values. Messages go to txtLog
' through Log, which trims the box once it passes 5000 characters.
Option Explicit On
Option Infer Off

Public Class frmMain
    Public Class _Filenames
        ''' <summary>
        ''' A relative default path, so FileExists in AutoLoad looks for it in the current working
        ''' directory. AutoLoad overwrites it with the -file command-line path when one was given,
        ''' and that path then stays for every later reload.
        ''' </summary>
        Public ConfigFile As String = "AW.Config.2010.Cfg"
    End Class
    ''' <summary>
    ''' A named list of points. LoadTaskRoutes builds and returns new TaskRoute objects, and the
    ''' instance it is called on is left unchanged.
    ''' </summary>
    Public Class TaskRoute
        Public Name As String = ""
        Public Vectors As List(Of Vector) = New List(Of Vector)
        ''' <summary>
        ''' One point, parsed from text of the form "x,y,z". The original text is kept in VS so
        ''' ToString hands back exactly what was read, not reformatted numbers.
        ''' </summary>
        Public Class Vector
            Public X As Single
            Public Y As Single
            Public Z As Single
            Friend VS As String = ""
            ''' <summary>
            ''' Splits on commas and parses the first three parts with Single.Parse in the current
            ''' culture. For example, "1.5, 2,-3" gives X=1.5, Y=2 and Z=-3, because Single.Parse
            ''' accepts surrounding spaces. Fewer than three parts throws IndexOutOfRangeException,
            ''' an empty or non-numeric part throws FormatException, and parts past the third are
            ''' ignored.
            ''' </summary>
            Public Sub New(ByVal VectorString As String)
                Me.VS = VectorString
                Dim parts As String() = Split(VectorString, ",")
                Me.X = Single.Parse(parts(0))
                Me.Y = Single.Parse(parts(1))
                Me.Z = Single.Parse(parts(2))
            End Sub
            ''' <summary>
            ''' Returns the stored input string, so a route written back out keeps its original
            ''' spacing and precision.
            ''' </summary>
            Public Function ToString() As String
                Return VS
            End Function

        End Class
        ''' <summary>
        ''' Parsing happens right away, so a malformed line makes the Vector constructor throw here,
        ''' and that exception ends the whole LoadTaskRoutes call.
        ''' </summary>
        Public Sub Add(ByVal VectorString As String)
            Vectors.Add(New Vector(VectorString))
        End Sub
        ''' <summary>
        ''' Reads sections that open with a line starting "#BEGIN" and close with a line starting
        ''' "#END". Inside a section, a line starting "[" names the route, and a later bracket line
        ''' replaces the earlier name. Any other line, blank ones included, must hold three
        ''' comma-separated numbers or the load throws. Lines outside sections are skipped. A
        ''' section still open at end of file is not added to the result.
        ''' </summary>
        Public Function LoadTaskRoutes(ByVal FileToLoad As String) As List(Of TaskRoute)
            ' FileMode.Open throws if the file is missing. That happens before the Try, so no
            ' reader exists yet to close. FileShare.Read lets other readers open the file but
            ' blocks writers while it is open.
            Dim fs As New IO.FileStream(FileToLoad, IO.FileMode.Open, IO.FileAccess.Read, IO.FileShare.Read)
            Dim sr As New IO.StreamReader(fs)
            Try
                Dim line As String = ""
                Dim routes As New List(Of TaskRoute)
                Dim newRoute As New TaskRoute
                Dim captureRoute As Boolean = False
                While Not sr.EndOfStream
                    ' Upper-casing applies only to this outer scan, so "#begin" also opens a
                    ' section.
                    line = sr.ReadLine.Trim.ToUpper
                    If line.StartsWith("#BEGIN") Then
                        captureRoute = True
                        line = ""
                        While captureRoute AndAlso Not sr.EndOfStream
                            ' Inner lines are trimmed but not upper-cased, so the closing marker
                            ' must be written as "#END" in capitals and name lines keep their
                            ' case.
                            line = sr.ReadLine.Trim
                            If (line.StartsWith("[")) Then
                                ' Every bracket character is removed and the rest trimmed, so "[
                                ' Downtown ]" becomes "Downtown".
                                newRoute.Name = line.Replace("[", "").Replace("]", "").Trim
                            Else
                                If line.StartsWith("#END") Then
                                    captureRoute = False
                                    ' The finished route is stored and a fresh instance started,
                                    ' so the next section does not append to the same Vectors
                                    ' list.
                                    routes.Add(newRoute)
                                    newRoute = New TaskRoute
                                    ' Exit While leaves only this inner loop. Scanning continues
                                    ' in the outer loop for the next "#BEGIN".
                                    Exit While
                                Else
                                    newRoute.Add(line)
                                End If
                            End If
                        End While

                    End If
                End While
                ' Returning from inside Try still runs Finally, so the reader is closed on success
                ' as well as on failure.
                Return routes
            Catch ex As Exception
                ' A bare Throw rethrows with the original stack trace, so callers see where
                ' parsing failed.
                Throw
            Finally
                ' Closing the reader also closes the file.
                sr.Close()
            End Try

        End Function
    End Class

    ''' <summary>
    ''' Delegate as reference
    ''' </summary>
    ''' <param name="Message"></param>
    ''' <remarks></remarks>
    Delegate Sub LogDelegate(ByVal Message As String)


    ''' <summary>
    ''' Holds the path of the config file currently in use. AutoLoad may replace ConfigFile with the
    ''' command-line path.
    ''' </summary>
    Public Filenames As New _Filenames

    ''' <summary>
    ''' Stays Nothing unless the command line contains "-file". VB's &lt;&gt; "" comparison treats
    ''' Nothing as an empty string, so AutoLoad needs no separate null check.
    ''' </summary>
    Friend filepathArgument As String
    ''' <summary>
    ''' Set by AutoLoad to the path it actually read. AutoSave writes back to this same path, so
    ''' saving overwrites the loaded file.
    ''' </summary>
    Friend fileUsedWhenLoaded As String = ""
    Friend fileUsedWhenSaved As String = ""
    ''' <summary>
    ''' The platform newline, used to build log entries and text for the clipboard and the file.
    ''' </summary>
    Friend CR As String = System.Environment.NewLine
    Friend CR2 As String = CR & CR
    ''' <summary>
    ''' The master copy of the file's contents. Tree node Tags and block Tags point at these same
    ''' objects, so edits made through the tree change this list, which AutoSave writes out.
    ''' AutoLoad replaces the whole list on each reload.
    ''' </summary>
    Public LoadedBlocks As New List(Of AWP.PropertyBlock)
    ''' <summary>
    ''' The node selected the last time the selection was a block or a setting. LoadHotkeysPoller
    ''' reselects it after its dialog closes.
    ''' </summary>
    Friend LastNode As TreeNode = Nothing
    ''' <summary>
    ''' False until form_Load has filled the preset list. This keeps the preset handler from acting
    ''' on the SelectedIndex = 0 assignment made during startup. If form_Load throws before the end,
    ''' it stays False and presets never apply.
    ''' </summary>
    Friend Ready As Boolean = False
    Friend TAB5 As String = vbTab & vbTab & vbTab & vbTab & vbTab

    ''' <summary>
    ''' Clears the log if it gets too big to avoid GDI errors and system slowdown
    ''' </summary>
    ''' <remarks></remarks>
    Public Sub LogClearIfBig()
        ' A Static local keeps its value between calls. It blocks re-entry, because this method
        ' calls Log, and Log calls back into here.
        Static working As Boolean = False
        If working Then Exit Sub
        Try
            working = True
            'Clear the log if it's huge
            If Me.txtLog.Text.Length > 5000 Then
                Dim lastLines As New List(Of String)
                For i As Integer = Math.Max(0, txtLog.Lines.Count - 10) To txtLog.Lines.Count - 1
                    ' Lines are copied before Clear, and the "* " prefix marks them as replayed
                    ' entries.
                    lastLines.Add("* " & txtLog.Lines(i))
                Next
                txtLog.Clear()
                ' This Log call re-enters LogClearIfBig, which returns at once because working is
                ' True, so no second trim starts.
                Log("[ Log cleared for performance. Dumping last 10 entries ]")
                For Each line As String In lastLines
                    Log(line)
                Next
            End If
        Catch ex As Exception
            'DON'T USE LOG HERE! WILL CAUSE A LOOP!
        Finally
            ' Reset in Finally so a failure during trimming does not disable later trims.
            working = False
        End Try
       
    End Sub
    ''' <summary>
    ''' Trims first, then appends a newline before the message, so each entry starts on its own line
    ''' and an empty box begins with a blank line. Any exception is swallowed, so logging never
    ''' throws into the caller.
    ''' </summary>
    Public Sub Log(ByVal Message As String)
        Try
            LogClearIfBig()
            Me.txtLog.AppendText(CR & Message)
        Catch ex As Exception
            'DON'T USE LOG HERE! WILL CAUSE A LOOP!
        End Try

    End Sub

    ''' <summary>
    ''' Logs the message of the exception
    ''' </summary>
    ''' <param name="x"></param>
    ''' <remarks></remarks>
    Public Sub Log(ByVal x As Exception)
        ' Unlike the string overload, this one writes the message first and the newline after.
        ' Only Message is logged, not the stack trace or any inner exception.
        Try
            LogClearIfBig()
            Me.txtLog.AppendText(x.Message & CR)
        Catch ex As Exception
            'DON'T USE LOG HERE! WILL CAUSE A LOOP!
        End Try
    End Sub


    Private Sub cmdLoadConfig_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdLoadConfig.Click
        ' Reloads from disk and rebuilds the tree, discarding edits in LoadedBlocks that have not
        ' been saved.
        AutoLoad()
    End Sub

    ''' <summary>
    ''' Reads the hotkeys through AWP.GetHotKeys from Filenames.ConfigFile, not from
    ''' fileUsedWhenLoaded. It formats them as "Name:  value" lines, copies the lines to the
    ''' clipboard and returns them. The returned list starts with a header line, so it holds eleven
    ''' entries. Clipboard.SetText needs the calling thread to be STA, which a WinForms UI thread
    ''' is.
    ''' </summary>
    Public Function GetHotKeyReference() As List(Of String)
        Try
            Dim hkStrings As New List(Of String)
            Dim hk As AWP.HotKeys = New AWP().GetHotKeys(Filenames.ConfigFile)
            hkStrings.Add("Use AW.Config.2010.exe to change these.")
            With hk
                hkStrings.Add("TogglePlayerAssist:  " & .TogglePlayerAssist.ToString)
                hkStrings.Add("ToggleAmbientWars:  " & .ToggleAmbientWars.ToString)
                hkStrings.Add("AccelerateVehicle:  " & .AccelerateVehicle.ToString)
                hkStrings.Add("InGameEditor:  " & .InGameEditor.ToString)
                hkStrings.Add("RecruitNearbyPed:  " & .RecruitNearbyPed.ToString)
                hkStrings.Add("RecruitsDispose:  " & .RecruitsDispose.ToString)
                hkStrings.Add("ShowCarSpawner:  " & .ShowCarSpawner.ToString)
                hkStrings.Add("ShowSaveMenu:  " & .ShowSaveMenu.ToString)
                hkStrings.Add("UnlockAllIslands:  " & .UnlockAllIslands.ToString)
                hkStrings.Add("DumpVector:  " & .DumpVector.ToString)
            End With
            ' Each line is followed by a newline, so the clipboard text ends with one.
            Dim sb As New System.Text.StringBuilder
            For Each hkName As String In hkStrings
                sb.Append(hkName & CR)
            Next
            Clipboard.SetText(sb.ToString)
            Return hkStrings
        Catch ex As Exception
            ' Rethrown unchanged, so the caller decides how to report a read failure.
            Throw
        End Try

    End Function
    ''' <summary>
    ''' Loads the property blocks from the path AutoLoad recorded and fills one object of each
    ''' settings type from them through LoadPropertiesInto. Stop then pauses in an attached debugger
    ''' so the filled objects can be inspected. Errors go to the log.
    ''' </summary>
    Public Sub PropTest(ByVal FileToLoad As String)
        Try
            Dim hk As New AWP.HotKeys
            Dim p As New AWP.PlayerAssist
            Dim cc As New AWP.CarCrews
            Dim st As New AWP.StreetThugs
            Dim may As New AWP.Mayhem
            Dim per As New AWP.Performance
            Dim pl As New AWP.PropertyLoader
            Dim blocks As List(Of AWP.PropertyBlock) = pl.LoadPropertyBlocks(fileUsedWhenLoaded)

            ' Set before loading, so any value the loader assigns to this key replaces 123.
            hk.AccelerateVehicle.KeyCode = 123
            pl.LoadPropertiesInto(blocks, hk)
            pl.LoadPropertiesInto(blocks, p)
            pl.LoadPropertiesInto(blocks, cc)
            pl.LoadPropertiesInto(blocks, st)
            pl.LoadPropertiesInto(blocks, may)
            pl.LoadPropertiesInto(blocks, per)

            Stop
        Catch ex As Exception
            Log(ex)
        End Try
    End Sub

 
    ''' <summary>
    ''' Disables Load and Save while running so the two cannot overlap, then clears the log, tree
    ''' and editor. Next it picks the file path, parses it into LoadedBlocks and mirrors each block
    ''' and setting as tree nodes. Finally it selects the first root node. The buttons are
    ''' re-enabled in Finally whether or not loading succeeded.
    ''' </summary>
    Public Sub AutoLoad()
        Try
            cmdLoadConfig.Enabled = False : cmdSaveConfig.Enabled = False
            txtLog.Clear()
            tvBlocks.Nodes.Clear()
            txtSetting.Text = ""
            ' A command-line path replaces the default and stays in Filenames.ConfigFile for later
            ' reloads and for GetHotKeyReference.
            If filepathArgument <> "" Then
                Filenames.ConfigFile = filepathArgument
            End If
            If My.Computer.FileSystem.FileExists(Filenames.ConfigFile) Then
                fileUsedWhenLoaded = Filenames.ConfigFile
            ElseIf My.Computer.FileSystem.FileExists(filepathArgument) Then
                fileUsedWhenLoaded = filepathArgument
            Else
                ' Close and Application.Exit do not stop this method at once. They request
                ' shutdown, which takes effect after control returns to the message loop.
                MessageBox.Show("App will simply close because didn't find the file: " & Filenames.ConfigFile, "Where is AW2010Config.Temp.Cfg ?", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                Me.Close()
                Application.Exit()
            End If
            Log("Loading file: " & fileUsedWhenLoaded)
            Dim pl As New AWP.PropertyLoader
            ' Replaces the list rather than merging into it, so objects from the previous load are
            ' no longer referenced by the save path.
            LoadedBlocks = pl.LoadPropertyBlocks(fileUsedWhenLoaded)
            Dim tnBlock As TreeNode = Nothing
            Dim tnSetting As TreeNode = Nothing
            For Each b As AWP.PropertyBlock In LoadedBlocks
                Log("Block: " & b.Name)
                tnBlock = New TreeNode(b.Name)
                ' Blocks are linked both ways: node.Tag points to the block and block.Tag points
                ' to the node. Setting nodes only carry their setting in Tag.
                tnBlock.Tag = b
                b.Tag = tnBlock
                Me.tvBlocks.Nodes.Add(tnBlock)
                For Each s As AWP.PropertyBlockSetting In b.Settings
                    Log("    Setting: " & s.Name & "=" & s.Value)
                    tnSetting = New TreeNode(s.Name)
                    tnSetting.Tag = s
                    tnBlock.Nodes.Add(tnSetting)
                Next
            Next
            If Me.tvBlocks.Nodes.Count > 0 Then
                ' Sort orders root and child nodes alphabetically by text. The tree can therefore
                ' list items in a different order from the file, while AutoSave keeps file order
                ' because it walks LoadedBlocks.
                Me.tvBlocks.Sort()
                Me.tvBlocks.FullRowSelect = True
                Me.tvBlocks.Focus()
                Dim firstRoot As TreeNode = Me.tvBlocks.Nodes(0)
                If firstRoot IsNot Nothing Then
                    ' Assigning SelectedNode raises AfterSelect, which clears the editor because a
                    ' block node is selected.
                    Me.tvBlocks.SelectedNode = firstRoot
                End If
            End If
            Log("Loaded file " & fileUsedWhenLoaded)
        Catch ex As Exception
            ' Goes through the string overload, so the message is prefixed with a newline.
            Log(ex.Message)
        Finally
            cmdLoadConfig.Enabled = True : cmdSaveConfig.Enabled = True
        End Try
    End Sub

    ''' <summary>
    ''' First detaches the editor by clearing txtSetting.Tag and LastNode. If the new node carries
    ''' neither a block nor a setting, KeyUp then writes nothing. For a block node the editor fields
    ''' are emptied. For a setting node they show its name, value, end-of-line comment and the
    ''' comment lines under it, and txtSetting.Tag is pointed at the setting. Exceptions are
    ''' swallowed, so a bad node leaves the editor blank rather than raising an error.
    ''' </summary>
    Private Sub tvBlocks_AfterSelect(ByVal sender As Object, ByVal e As System.Windows.Forms.TreeViewEventArgs) Handles tvBlocks.AfterSelect
        Try
            txtSetting.Tag = Nothing
            LastNode = Nothing
            If tvBlocks.SelectedNode IsNot Nothing Then
                Dim tn As TreeNode = tvBlocks.SelectedNode
                If tn IsNot Nothing AndAlso tn.Tag IsNot Nothing Then
                    If TypeOf (tn.Tag) Is AWP.PropertyBlock Then
                        lblSettingName.Text = ""
                        txtSetting.Text = ""
                        txtValueComment.Text = ""
                        txtValueCommentsUnder.Text = ""
                        txtSetting.Tag = Nothing
                        LastNode = tn
                    ElseIf TypeOf (tn.Tag) Is AWP.PropertyBlockSetting Then
                        Dim pbs As AWP.PropertyBlockSetting = CType((tn.Tag), AWP.PropertyBlockSetting)
                        lblSettingName.Text = pbs.Name
                        txtSetting.Text = pbs.Value
                        txtValueComment.Text = ""
                        If pbs.Comment <> "" Then
                            txtValueComment.Text = pbs.Comment
                        End If
                        txtValueCommentsUnder.Text = ""
                        If pbs.CommentsUnder.Count > 0 Then
                            For Each c As String In pbs.CommentsUnder
                                ' Each stored comment line is followed by a newline, so the box
                                ' ends with an empty line.
                                txtValueCommentsUnder.AppendText(c & CR)
                            Next
                        End If

                        ' Tag is set only after Text is filled. Setting Text from code does not
                        ' raise KeyUp, so the value is not written back while loading the editor.
                        txtSetting.Tag = pbs
                        Log(pbs.Name & " = " & pbs.Value)
                        LastNode = tn
                    End If
                End If
            End If
        Catch ex As Exception
            'DO NOTHING
        End Try
    End Sub

    Private Sub txtSetting_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtSetting.KeyDown
        ' Enter is consumed, so no newline or beep occurs, and focus goes back to the tree. The
        ' value was already stored on each KeyUp.
        If e.KeyCode = Keys.Enter Then
            e.Handled = True : e.SuppressKeyPress = True
            tvBlocks.Focus()
        End If
    End Sub

    ''' <summary>
    ''' Runs on every key release, arrow keys included, and copies the whole text into the setting's
    ''' Value as typed, with no check on its content. Each release also writes a log line. When Tag
    ''' was cleared by AfterSelect, nothing is stored.
    ''' </summary>
    Private Sub txtSetting_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtSetting.KeyUp
        Try
            If txtSetting.Tag IsNot Nothing AndAlso TypeOf (txtSetting.Tag) Is AWP.PropertyBlockSetting Then
                Dim pbs As AWP.PropertyBlockSetting = CType((txtSetting.Tag), AWP.PropertyBlockSetting)
                pbs.Value = txtSetting.Text
                Log("Setting " & pbs.Name & " = " & pbs.Value)
            End If
        Catch ex As Exception
            Log(ex.Message)
        End Try
    End Sub

    Private Sub tvBlocks_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles tvBlocks.DoubleClick
        Try
            ' Blank editor text means a block is selected or the setting's value is blank. In
            ' either case focus stays on the tree.
            If txtSetting.Text.Trim <> "" Then
                txtSetting.Focus()
                ' SelectAll lets the first keystroke replace the current value.
                txtSetting.SelectAll()
            End If
        Catch ex As Exception
            Log(ex)
        End Try
    End Sub

    Protected Overrides Sub OnKeyDown(ByVal e As System.Windows.Forms.KeyEventArgs)
        ' Only defers to the base class, so form key handling is the same as without the override.
        MyBase.OnKeyDown(e)
    End Sub
    Private Sub tvBlocks_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles tvBlocks.KeyDown
        Try
            ' Enter in the tree does the same as a double-click. It is suppressed so the tree does
            ' not handle the key itself.
            If e.KeyCode = Keys.Enter Then
                e.Handled = True : e.SuppressKeyPress = True
                If txtSetting.Text.Trim <> "" Then
                    txtSetting.Focus()
                    txtSetting.SelectAll()
                End If
            End If
        Catch ex As Exception
            Log(ex)
        End Try
    End Sub

    Private Sub tvBlocks_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles tvBlocks.KeyUp

    End Sub

    Friend Function IsDevMachine() As Boolean

        ' A case-insensitive substring match of the machine name against a fixed marker. Its only
        ' use shown here is deciding whether the GUID button is visible.
        Return My.Computer.Name.ToUpper.Contains("DEVBOX.EXAMPLE")


    End Function

    Private Sub form_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        Try
            ' In a single-line If, every statement after Then, colon-separated ones included,
            ' depends on the condition, so both the Enabled and Visible changes are skipped on a
            ' matching machine.
            If Not IsDevMachine() Then btnDev.Enabled = False : btnDev.Visible = False

            If System.Environment.CommandLine.Trim <> "" Then
                ' CommandLine includes the program path. Split is case-sensitive, and the text
                ' after the first "-file" is taken trimmed of spaces and quotes:
                ' app.exe -file "my.cfg" gives "my.cfg". Text after a second "-file" is dropped.
                Dim parts() As String = Split(System.Environment.CommandLine, "-file")
                If parts.Length > 1 Then
                    filepathArgument = parts(1).Trim.Trim(""""c)
                End If
            End If
            ' The file is loaded before the preset list is filled, and Ready is set only at the
            ' end, so no preset can run against an empty LoadedBlocks.
            AutoLoad()

            ' battle presets
            With cboWarPresets
                ' Each item must begin with its preset number followed by " - ". The preset
                ' handler parses the text before the first "-" into the Select Case id, so item
                ' text and Case numbers must stay in step.
                .Items.Add(" 0 - No Change")
                .Items.Add(" 1 - Unrest")
                .Items.Add(" 2 - Ambient")
                .Items.Add(" 3 - Chaos")
                .Items.Add(" 4 - Wars")
                .Items.Add(" 5 - Rebellion")
                .Items.Add(" 6 - Armageddon")
                ' Raises SelectedIndexChanged while Ready is still False, so the handler exits
                ' without doing anything.
                .SelectedIndex = 0
            End With

            Ready = True

        Catch ex As Exception
            Log(ex)
        Finally
          
        End Try
    End Sub

    Private Sub cmdSaveConfig_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSaveConfig.Click
        Try
            AutoSave()
        Catch ex As Exception
            Log(ex)
        End Try
    End Sub

    Private Sub AutoSave()
        Try
            Dim configData As String = ""
            cmdLoadConfig.Enabled = False : cmdSaveConfig.Enabled = False
            Log(" ")
            fileUsedWhenSaved = fileUsedWhenLoaded
            ' FileMode.Create empties an existing file as soon as it is opened, before any content
            ' is written.
            Dim fs As New IO.FileStream(fileUsedWhenSaved, IO.FileMode.Create, IO.FileAccess.Write, IO.FileShare.ReadWrite)
            Dim sw As New IO.StreamWriter(fs)
            Dim timeStamp As String = ""
            Dim current As String = ""
            Dim ms As Integer = Now.Millisecond
            Dim comment As String = ""
            ' The "hh" specifier gives a 12-hour clock with no AM/PM marker, and milliseconds are
            ' padded to three digits. For 14:05:09.007 the time part is "02:05:09:007", and the
            ' date in front of it is formatted by VB's named short-date format.
            timeStamp = Format(System.DateTime.Now, "hh:mm:ss:") & Format(ms, "000")
            current = Format(Now(), "short date")
            timeStamp = current & " " & timeStamp
            ' Ends with its own newline inside the header, which is why the header lines are
            ' appended to a StringBuilder rather than written one by one.
            Dim lastFileSaveLine As String = "// Last generated by AW.Config.2010.Exe: " & timeStamp & CR
            Dim sb As New System.Text.StringBuilder
            With sb
                .Append("// ***********************************************************************************************************" & CR)
                .Append(lastFileSaveLine)
                .Append("// " & CR)
                .Append("// This file is loaded and regenerated by AW.Config.2010.Exe and should not be manually edited unless emergency." & CR)
                .Append("// " & CR)
                .Append("// All comments that are not at the end of a value, or within a value comment block under a setting, will be lost on regeneration." & CR)
                .Append("// There is also less strict format checking due to the fact it is now edited from an interface so manually" & CR)
                .Append("// editing this file could easily break the tools ability to read it correctly." & CR)
                .Append("// " & CR)
                .Append("// You have been warned." & CR)
                .Append("// " & CR)
                .Append("// - Casey (aka CaseyCoder / CaseyTools)" & CR)
                .Append("// ***********************************************************************************************************" & CR)
            End With
            ' WriteLine adds a newline after the header's own trailing one, leaving a blank line
            ' before the first block.
            sw.WriteLine(sb.ToString)
            For Each pb As AWP.PropertyBlock In LoadedBlocks
                If pb IsNot Nothing Then
                    sw.WriteLine(pb.Name)
                    For Each pbs As AWP.PropertyBlockSetting In pb.Settings
                        If pbs IsNot Nothing Then
                            ' Every setting line gets a tab and "// " even with no comment. For
                            ' example, prefix P, name Rate, value 3 and comment "per tick" give
                            ' "P.Rate=3<TAB>// per tick", and with no comment the line ends in "//
                            ' ".
                            comment = vbTab & "// "
                            If pbs.Comment.Trim <> "" Then
                                comment = vbTab & "// " & pbs.Comment
                            End If
                            Try
                                sw.WriteLine(pbs.NamePrefix & "." & pbs.Name & "=" & pbs.Value & comment)
                                If pbs.CommentsUnder.Count > 0 Then
                                    sw.WriteLine("/*")
                                    For Each c As String In pbs.CommentsUnder
                                        ' Each comment line is trimmed, so any leading indentation
                                        ' inside the block is not kept across a save.
                                        sw.WriteLine(c.Trim)
                                    Next
                                    sw.WriteLine("*/")
                                End If
                            Catch ex As Exception
                                Log(ex)
                            End Try
                        End If
                    Next
                    Try
                        ' WriteLine of a newline emits two line breaks, so each block is followed
                        ' by two empty lines.
                        sw.WriteLine(Environment.NewLine)
                    Catch ex As Exception
                        Log(ex)
                    End Try
                End If
            Next
            sw.Flush()
            ' Closing the writer flushes it and closes the underlying FileStream. The fs calls
            ' after it repeat that on an already closed stream.
            sw.Close()
            sw.Dispose()
            fs.Close()
            fs.Dispose()
            ' Logs fileUsedWhenLoaded, which equals fileUsedWhenSaved here.
            Log("Saved configuration to " & fileUsedWhenLoaded)
        Catch ex As Exception
            Log(ex)
        Finally
            cmdLoadConfig.Enabled = True : cmdSaveConfig.Enabled = True
        End Try
    End Sub

    Private Sub cmdHotKeyPoller_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdHotKeyPoller.Click
        LoadHotkeysPoller()

    End Sub
    ''' <summary>
    ''' Shows the hotkey dialog modally and disposes it once it closes. Then it reselects LastNode
    ''' so the editor shows the same block or setting again. Errors while reselecting are ignored.
    ''' </summary>
    Public Sub LoadHotkeysPoller()
        Try

            Dim f As New frmHotkeysPoller
            f.ShowDialog()
            f.Dispose()
            If LastNode IsNot Nothing Then
                Try
                    tvBlocks.Focus()
                    tvBlocks.SelectedNode = LastNode
                Catch ex As Exception

                End Try
            End If
        Catch ex As Exception
            Log(ex)
        End Try

    End Sub

    ''' <summary>
    ''' For every root node that carries a block, it finds the first child setting named ENABLED
    ''' (compared without regard to case) and sets it to "True". The tree is walked instead of
    ''' LoadedBlocks, but the Tags are the same objects, so the change reaches the saved data. A
    ''' block without such a setting is left as it is.
    ''' </summary>
    Private Sub CoresToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CoresToolStripMenuItem.Click
        Try
            For Each rootNode As TreeNode In tvBlocks.Nodes
                If rootNode.Tag IsNot Nothing AndAlso TypeOf rootNode.Tag Is AWP.PropertyBlock Then
                    Dim rootItem As AWP.PropertyBlock = CType(rootNode.Tag, AWP.PropertyBlock)
                    For Each childNode As TreeNode In rootNode.Nodes
                        If childNode IsNot Nothing AndAlso childNode.Tag IsNot Nothing AndAlso TypeOf childNode.Tag Is AWP.PropertyBlockSetting Then
                            Dim childItem As AWP.PropertyBlockSetting = CType(childNode.Tag, AWP.PropertyBlockSetting)
                            If childItem.Name.ToUpper = "ENABLED" Then
                                childItem.Value = "True"
                                Log(rootItem.Name & " : " & childItem.Name & " = " & childItem.Value)
                                Exit For
                            End If
                        End If
                    Next
                End If

            Next
            ' Re-runs selection so the editor shows the changed value if the selected setting was
            ' touched.
            RefreshSelectedNode()
        Catch ex As Exception
            Log(ex)
        End Try

    End Sub

    ''' <summary>
    ''' Same walk as the ENABLED menu, but it sets the first setting named CREATEBLIPS in each block
    ''' to "True".
    ''' </summary>
    Private Sub AllBlipsToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AllBlipsToolStripMenuItem.Click
        Try
            For Each rootNode As TreeNode In tvBlocks.Nodes
                If rootNode.Tag IsNot Nothing AndAlso TypeOf rootNode.Tag Is AWP.PropertyBlock Then
                    Dim rootItem As AWP.PropertyBlock = CType(rootNode.Tag, AWP.PropertyBlock)
                    For Each childNode As TreeNode In rootNode.Nodes
                        If childNode IsNot Nothing AndAlso childNode.Tag IsNot Nothing AndAlso TypeOf childNode.Tag Is AWP.PropertyBlockSetting Then
                            Dim childItem As AWP.PropertyBlockSetting = CType(childNode.Tag, AWP.PropertyBlockSetting)
                            If childItem.Name.ToUpper = "CREATEBLIPS" Then
                                childItem.Value = "True"
                                Log(rootItem.Name & " : " & childItem.Name & " = " & childItem.Value)
                                Exit For
                            End If
                        End If
                    Next
                End If

            Next
            RefreshSelectedNode()
        Catch ex As Exception
            Log(ex)
        End Try

    End Sub
    ''' <summary>
    ''' First sets ENABLED to "True" in every block, then sets it back to "False" in each block the
    ''' loop reaches. When the Player Assist checkbox is ticked, blocks whose name contains "Assist"
    ''' (case-sensitive) are skipped, so they end up "True" and every other block ends up "False".
    ''' </summary>
    Private Sub EverythingToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles EverythingToolStripMenuItem.Click
        Try
            CoresToolStripMenuItem_Click(Nothing, Nothing)
            Dim isPlayerAssistOnAlways As Boolean = chkPlayerAssistAlwaysOn.Checked
            For Each rootNode As TreeNode In tvBlocks.Nodes
                If rootNode.Tag IsNot Nothing AndAlso TypeOf rootNode.Tag Is AWP.PropertyBlock Then
                    Dim rootItem As AWP.PropertyBlock = CType(rootNode.Tag, AWP.PropertyBlock)
                    ' The checkbox is read once before the loop, so ticking it during the loop has
                    ' no effect.
                    If rootItem.Name.Contains("Assist") AndAlso isPlayerAssistOnAlways Then
                        Continue For
                    End If
                    For Each childNode As TreeNode In rootNode.Nodes
                        If childNode IsNot Nothing AndAlso childNode.Tag IsNot Nothing AndAlso TypeOf childNode.Tag Is AWP.PropertyBlockSetting Then
                            Dim childItem As AWP.PropertyBlockSetting = CType(childNode.Tag, AWP.PropertyBlockSetting)
                            If childItem.Name.ToUpper = "ENABLED" Then
                                childItem.Value = "False"
                                Log(rootItem.Name & " : " & childItem.Name & " = " & childItem.Value)
                                Exit For
                            End If
                        End If
                    Next
                End If

            Next
            RefreshSelectedNode()
        Catch ex As Exception
            Log(ex)
        End Try
    End Sub


    ''' <summary>
    ''' Same steps as the ENABLED-off menu, but blocks whose name contains "Crews" are also skipped,
    ''' so they keep the "True" set by the first call.
    ''' </summary>
    Private Sub ExceptCarCrewsToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ExceptCarCrewsToolStripMenuItem.Click
        Try
            CoresToolStripMenuItem_Click(Nothing, Nothing)
            Dim isPlayerAssistOnAlways As Boolean = chkPlayerAssistAlwaysOn.Checked
            For Each rootNode As TreeNode In tvBlocks.Nodes
                If rootNode.Tag IsNot Nothing AndAlso TypeOf rootNode.Tag Is AWP.PropertyBlock Then
                    Dim rootItem As AWP.PropertyBlock = CType(rootNode.Tag, AWP.PropertyBlock)
                    If rootItem.Name.Contains("Assist") AndAlso isPlayerAssistOnAlways Then
                        Continue For
                    End If
                    If rootItem.Name.Contains("Crews") Then Continue For
                    For Each childNode As TreeNode In rootNode.Nodes
                        If childNode IsNot Nothing AndAlso childNode.Tag IsNot Nothing AndAlso TypeOf childNode.Tag Is AWP.PropertyBlockSetting Then
                            Dim childItem As AWP.PropertyBlockSetting = CType(childNode.Tag, AWP.PropertyBlockSetting)
                            If childItem.Name.ToUpper = "ENABLED" Then
                                childItem.Value = "False"
                                Log(rootItem.Name & " : " & childItem.Name & " = " & childItem.Value)
                                Exit For
                            End If
                        End If
                    Next
                End If

            Next
            RefreshSelectedNode()
        Catch ex As Exception
            Log(ex)
        End Try
    End Sub

    ''' <summary>
    ''' Same steps as the ENABLED-off menu, but blocks whose name contains "Street" keep the "True"
    ''' set by the first call.
    ''' </summary>
    Private Sub ExceptStreetThugsToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ExceptStreetThugsToolStripMenuItem.Click
        Try
            CoresToolStripMenuItem_Click(Nothing, Nothing)
            Dim isPlayerAssistOnAlways As Boolean = chkPlayerAssistAlwaysOn.Checked
            For Each rootNode As TreeNode In tvBlocks.Nodes
                If rootNode.Tag IsNot Nothing AndAlso TypeOf rootNode.Tag Is AWP.PropertyBlock Then
                    Dim rootItem As AWP.PropertyBlock = CType(rootNode.Tag, AWP.PropertyBlock)
                    If rootItem.Name.Contains("Assist") AndAlso isPlayerAssistOnAlways Then
                        Continue For
                    End If
                    If rootItem.Name.Contains("Street") Then Continue For
                    For Each childNode As TreeNode In rootNode.Nodes
                        If childNode IsNot Nothing AndAlso childNode.Tag IsNot Nothing AndAlso TypeOf childNode.Tag Is AWP.PropertyBlockSetting Then
                            Dim childItem As AWP.PropertyBlockSetting = CType(childNode.Tag, AWP.PropertyBlockSetting)
                            If childItem.Name.ToUpper = "ENABLED" Then
                                childItem.Value = "False"
                                Log(rootItem.Name & " : " & childItem.Name & " = " & childItem.Value)
                                Exit For
                            End If
                        End If
                    Next
                End If

            Next
            RefreshSelectedNode()
        Catch ex As Exception
            Log(ex)
        End Try
    End Sub

    ''' <summary>
    ''' Same steps as the ENABLED-off menu, but blocks whose name contains "Mayhem" keep the "True"
    ''' set by the first call.
    ''' </summary>
    Private Sub ExceptMayhemToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ExceptMayhemToolStripMenuItem.Click
        Try
            CoresToolStripMenuItem_Click(Nothing, Nothing)
            Dim isPlayerAssistOnAlways As Boolean = chkPlayerAssistAlwaysOn.Checked
            For Each rootNode As TreeNode In tvBlocks.Nodes
                If rootNode.Tag IsNot Nothing AndAlso TypeOf rootNode.Tag Is AWP.PropertyBlock Then
                    Dim rootItem As AWP.PropertyBlock = CType(rootNode.Tag, AWP.PropertyBlock)
                    If rootItem.Name.Contains("Assist") AndAlso isPlayerAssistOnAlways Then
                        Continue For
                    End If
                    If rootItem.Name.Contains("Mayhem") Then Continue For
                    For Each childNode As TreeNode In rootNode.Nodes
                        If childNode IsNot Nothing AndAlso childNode.Tag IsNot Nothing AndAlso TypeOf childNode.Tag Is AWP.PropertyBlockSetting Then
                            Dim childItem As AWP.PropertyBlockSetting = CType(childNode.Tag, AWP.PropertyBlockSetting)
                            If childItem.Name.ToUpper = "ENABLED" Then
                                childItem.Value = "False"
                                Log(rootItem.Name & " : " & childItem.Name & " = " & childItem.Value)
                                Exit For
                            End If
                        End If
                    Next
                End If

            Next
            RefreshSelectedNode()
        Catch ex As Exception
            Log(ex)
        End Try
    End Sub

    ''' <summary>
    ''' Clears the selection and then restores it. Assigning the already selected node again would
    ''' not raise AfterSelect, and AfterSelect is what reloads the editor fields from the setting
    ''' objects. Errors are ignored.
    ''' </summary>
    Friend Sub RefreshSelectedNode()
        Try
            If tvBlocks.SelectedNode IsNot Nothing Then
                Dim node As TreeNode = tvBlocks.SelectedNode
                tvBlocks.SelectedNode = Nothing
                tvBlocks.SelectedNode = node
            End If
        Catch ex As Exception

        End Try

    End Sub
    ''' <summary>
    ''' First sets CREATEBLIPS to "True" everywhere, then sets it to "False" in every block, so
    ''' every block's CREATEBLIPS ends up "False". Unlike the ENABLED menus, the Player Assist
    ''' checkbox is not consulted.
    ''' </summary>
    Private Sub EverythingToolStripMenuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles EverythingToolStripMenuItem1.Click
        Try
            AllBlipsToolStripMenuItem_Click(Nothing, Nothing)
            For Each rootNode As TreeNode In tvBlocks.Nodes
                If rootNode.Tag IsNot Nothing AndAlso TypeOf rootNode.Tag Is AWP.PropertyBlock Then
                    Dim rootItem As AWP.PropertyBlock = CType(rootNode.Tag, AWP.PropertyBlock)
                    For Each childNode As TreeNode In rootNode.Nodes
                        If childNode IsNot Nothing AndAlso childNode.Tag IsNot Nothing AndAlso TypeOf childNode.Tag Is AWP.PropertyBlockSetting Then
                            Dim childItem As AWP.PropertyBlockSetting = CType(childNode.Tag, AWP.PropertyBlockSetting)
                            If childItem.Name.ToUpper = "CREATEBLIPS" Then
                                childItem.Value = "False"
                                Log(rootItem.Name & " : " & childItem.Name & " = " & childItem.Value)
                                Exit For
                            End If
                        End If
                    Next
                End If

            Next
            RefreshSelectedNode()
        Catch ex As Exception
            Log(ex)
        End Try
    End Sub

    ''' <summary>
    ''' Sets CREATEBLIPS to "True" everywhere, then to "False" in every block whose name does not
    ''' contain "Crews", so only crew blocks keep blips on.
    ''' </summary>
    Private Sub ExceptCarCrewsToolStripMenuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ExceptCarCrewsToolStripMenuItem1.Click
        Try
            AllBlipsToolStripMenuItem_Click(Nothing, Nothing)
            For Each rootNode As TreeNode In tvBlocks.Nodes
                If rootNode.Tag IsNot Nothing AndAlso TypeOf rootNode.Tag Is AWP.PropertyBlock Then
                    Dim rootItem As AWP.PropertyBlock = CType(rootNode.Tag, AWP.PropertyBlock)
                    If rootItem.Name.Contains("Crews") Then Continue For
                    For Each childNode As TreeNode In rootNode.Nodes
                        If childNode IsNot Nothing AndAlso childNode.Tag IsNot Nothing AndAlso TypeOf childNode.Tag Is AWP.PropertyBlockSetting Then
                            Dim childItem As AWP.PropertyBlockSetting = CType(childNode.Tag, AWP.PropertyBlockSetting)
                            If childItem.Name.ToUpper = "CREATEBLIPS" Then
                                childItem.Value = "False"
                                Log(rootItem.Name & " : " & childItem.Name & " = " & childItem.Value)
                                Exit For
                            End If
                        End If
                    Next
                End If

            Next
            RefreshSelectedNode()
        Catch ex As Exception
            Log(ex)
        End Try
    End Sub

    ''' <summary>
    ''' Sets CREATEBLIPS to "True" everywhere, then to "False" except in blocks whose name contains
    ''' "Street".
    ''' </summary>
    Private Sub ExceptStreetThugsToolStripMenuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ExceptStreetThugsToolStripMenuItem1.Click
        Try
            AllBlipsToolStripMenuItem_Click(Nothing, Nothing)
            For Each rootNode As TreeNode In tvBlocks.Nodes
                If rootNode.Tag IsNot Nothing AndAlso TypeOf rootNode.Tag Is AWP.PropertyBlock Then
                    Dim rootItem As AWP.PropertyBlock = CType(rootNode.Tag, AWP.PropertyBlock)
                    If rootItem.Name.Contains("Street") Then Continue For
                    For Each childNode As TreeNode In rootNode.Nodes
                        If childNode IsNot Nothing AndAlso childNode.Tag IsNot Nothing AndAlso TypeOf childNode.Tag Is AWP.PropertyBlockSetting Then
                            Dim childItem As AWP.PropertyBlockSetting = CType(childNode.Tag, AWP.PropertyBlockSetting)
                            If childItem.Name.ToUpper = "CREATEBLIPS" Then
                                childItem.Value = "False"
                                Log(rootItem.Name & " : " & childItem.Name & " = " & childItem.Value)
                                Exit For
                            End If
                        End If
                    Next
                End If

            Next
            RefreshSelectedNode()
        Catch ex As Exception
            Log(ex)
        End Try
    End Sub

    ''' <summary>
    ''' Sets CREATEBLIPS to "True" everywhere, then to "False" except in blocks whose name contains
    ''' "Mayhem".
    ''' </summary>
    Private Sub ExceptMayhemToolStripMenuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ExceptMayhemToolStripMenuItem1.Click
        Try
            AllBlipsToolStripMenuItem_Click(Nothing, Nothing)
            For Each rootNode As TreeNode In tvBlocks.Nodes
                If rootNode.Tag IsNot Nothing AndAlso TypeOf rootNode.Tag Is AWP.PropertyBlock Then
                    Dim rootItem As AWP.PropertyBlock = CType(rootNode.Tag, AWP.PropertyBlock)
                    If rootItem.Name.Contains("Mayhem") Then Continue For
                    For Each childNode As TreeNode In rootNode.Nodes
                        If childNode IsNot Nothing AndAlso childNode.Tag IsNot Nothing AndAlso TypeOf childNode.Tag Is AWP.PropertyBlockSetting Then
                            Dim childItem As AWP.PropertyBlockSetting = CType(childNode.Tag, AWP.PropertyBlockSetting)
                            If childItem.Name.ToUpper = "CREATEBLIPS" Then
                                childItem.Value = "False"
                                Log(rootItem.Name & " : " & childItem.Name & " = " & childItem.Value)
                                Exit For
                            End If
                        End If
                    Next
                End If

            Next
            RefreshSelectedNode()
        Catch ex As Exception
            Log(ex)
        End Try
    End Sub

    ''' <summary>
    ''' Choose some war preset options quick.
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub cboWarPresets_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboWarPresets.SelectedIndexChanged
        ' Applies a fixed set of numbers for the chosen preset to five blocks in LoadedBlocks:
        ' Assist, Crews, Street thugs, Mayhem and Thug Types. It locates each block by a fragment
        ' of its name, fills settings objects from the loaded data, overwrites the preset's fields
        ' and copies those fields into the matching settings by exact name. Changes stay in memory
        ' until Save.
        Try
            ' Skips the event raised while form_Load is still filling the list.
            If Not Ready Then Exit Sub
            If cboWarPresets.SelectedIndex > -1 Then
                Dim text As String = CStr(cboWarPresets.SelectedItem)
                Dim data As String() = Split(text, "-")
                ' The item text is split on "-" and the first part parsed. For example, " 4 -
                ' Wars" gives " 4 ", which parses to 4.
                Dim presetId As Integer = Integer.Parse(data(0).Trim)
                Dim rootAssist As AWP.PropertyBlock = Nothing
                Dim rootCrews As AWP.PropertyBlock = Nothing
                Dim rootThugs As AWP.PropertyBlock = Nothing
                Dim rootMayhem As AWP.PropertyBlock = Nothing
                Dim rootThugTypes As AWP.PropertyBlock = Nothing
                ' Name tests are case-sensitive Contains checks, and a later matching block
                ' replaces an earlier one. A block whose name fits several fragments is assigned
                ' to each of them. If no block matches a fragment, its variable stays Nothing and
                ' the write-back stops at that block with a NullReferenceException. The error is
                ' logged, and settings changed before that point keep their new values.
                For Each r As AWP.PropertyBlock In LoadedBlocks
                    If r.Name.Contains("Assist") Then rootAssist = r
                    If r.Name.Contains("Crew") Then rootCrews = r
                    If r.Name.Contains("Street") Then rootThugs = r
                    If r.Name.Contains("Mayhem") Then rootMayhem = r
                    If r.Name.Contains("Thug Types") Then rootThugTypes = r
                Next
                Dim l As New AWP.PropertyLoader
                Dim pa As New AWP.PlayerAssist
                Dim cc As New AWP.CarCrews
                Dim st As New AWP.StreetThugs
                Dim my As New AWP.Mayhem
                Dim at As New AWP.AllThugs
                ' The objects start from the loaded values. Only the fields named in the
                ' write-back loops below are copied into settings, so other fields are read but
                ' never written.
                l.LoadPropertiesInto(LoadedBlocks, pa)
                l.LoadPropertiesInto(LoadedBlocks, cc)
                l.LoadPropertiesInto(LoadedBlocks, st)
                l.LoadPropertiesInto(LoadedBlocks, my)
                l.LoadPropertiesInto(LoadedBlocks, at)
                Select Case presetId
                    Case 0
                        Log("")
                        ' Preset 0 changes nothing, and the write-back below is skipped for it.
                        Log("No change applied. Whatever the last preset selection or changes made by you or by loading are in memory.")
                    Case 1
                        With pa
                            .PedDensityBoost = 2
                        End With
                        With st
                            .MaxStreetThugCanExist = 1
                            .MaxStreetThugPerTick = 1
                            .MaxChanceStreetThugCreated = 1
                        End With
                        With cc
                            .MaxCarCrews = 1
                            .MaxCarCrewsPerTick = 1
                            .MaxChanceCarCrewCreated = 1
                            .MaxChanceCrewMemberHasDriveByWeapon = 1
                            .PedScooperMaxRadius = 120
                        End With
                        With my
                            .MaxMayhemTotalActiveAllowed = 2
                            .MaxMayhemPerTick = 3
                            .MaxChanceExtraMayhem = 1
                        End With
                        With at
                            .MaxChanceHatesPayer = 4
                            .MaxChanceWantedByPolice = 2
                        End With

                    Case 2
                        With pa
                            .PedDensityBoost = 4
                        End With
                        With st
                            .MaxStreetThugCanExist = 3
                            .MaxStreetThugPerTick = 3
                            .MaxChanceStreetThugCreated = 1
                        End With
                        With cc
                            ' VB's / gives a Double, so the value is floored and then converted.
                            ' With 3 street thugs this preset gets Floor(1.5) = 1 car crew, and
                            ' the per-tick limit below copies that value.
                            .MaxCarCrews = CInt(Math.Floor(st.MaxStreetThugCanExist / 2))
                            .MaxCarCrewsPerTick = .MaxCarCrews
                            .MaxChanceCarCrewCreated = 1
                            .MaxChanceCrewMemberHasDriveByWeapon = 1
                            .PedScooperMaxRadius = 120
                        End With
                        With my
                            .MaxMayhemTotalActiveAllowed = 2
                            .MaxMayhemPerTick = 2
                            .MaxChanceExtraMayhem = 1
                        End With
                        With at
                            .MaxChanceHatesPayer = 3
                            .MaxChanceWantedByPolice = 6
                        End With

                    Case 3
                        With pa
                            .PedDensityBoost = 6
                        End With
                        With st
                            .MaxStreetThugCanExist = 5
                            .MaxStreetThugPerTick = 5
                            .MaxChanceStreetThugCreated = 1
                        End With
                        With cc
                            ' With 5 street thugs, Floor(2.5) = 2 car crews.
                            .MaxCarCrews = CInt(Math.Floor(st.MaxStreetThugCanExist / 2))
                            .MaxCarCrewsPerTick = .MaxCarCrews
                            .MaxChanceCarCrewCreated = 1
                            .MaxChanceCrewMemberHasDriveByWeapon = 1
                            .PedScooperMaxRadius = 120
                        End With
                        With my
                            .MaxMayhemTotalActiveAllowed = 3
                            .MaxMayhemPerTick = 3
                            .MaxChanceExtraMayhem = 1
                        End With
                        With at
                            .MaxChanceHatesPayer = 2
                            .MaxChanceWantedByPolice = 8
                        End With

                    Case 4
                        With pa
                            .PedDensityBoost = 8
                        End With
                        With st
                            .MaxStreetThugCanExist = 8
                            .MaxStreetThugPerTick = 8
                            .MaxChanceStreetThugCreated = 1
                        End With
                        With cc
                            ' With 8 street thugs, 8 / 2 = 4 car crews.
                            .MaxCarCrews = CInt(Math.Floor(st.MaxStreetThugCanExist / 2))
                            .MaxCarCrewsPerTick = .MaxCarCrews
                            .MaxChanceCarCrewCreated = 1
                            .MaxChanceCrewMemberHasDriveByWeapon = 1
                            .PedScooperMaxRadius = 120
                        End With
                        With my
                            .MaxMayhemTotalActiveAllowed = 4
                            .MaxMayhemPerTick = 4
                            .MaxChanceExtraMayhem = 1
                        End With
                        With at
                            .MaxChanceHatesPayer = 2
                            .MaxChanceWantedByPolice = 12
                        End With

                    Case 5
                        With pa
                            .PedDensityBoost = 10
                        End With
                        With st
                            .MaxStreetThugCanExist = 12
                            .MaxStreetThugPerTick = 12
                            .MaxChanceStreetThugCreated = 1
                        End With
                        With cc
                            ' From this preset on, the divisor is 3: with 12 street thugs, 12 / 3
                            ' = 4 car crews.
                            .MaxCarCrews = CInt(Math.Floor(st.MaxStreetThugCanExist / 3))
                            .MaxCarCrewsPerTick = .MaxCarCrews
                            .MaxChanceCarCrewCreated = 1
                            .MaxChanceCrewMemberHasDriveByWeapon = 1
                            .PedScooperMaxRadius = 120
                        End With
                        With my
                            .MaxMayhemTotalActiveAllowed = 5
                            .MaxMayhemPerTick = 5
                            .MaxChanceExtraMayhem = 1
                        End With
                        With at
                            .MaxChanceHatesPayer = 2
                            .MaxChanceWantedByPolice = 16
                        End With

                    Case 6
                        With pa
                            .PedDensityBoost = 16
                        End With
                        With st
                            .MaxStreetThugCanExist = 16
                            .MaxStreetThugPerTick = 16
                            .MaxChanceStreetThugCreated = 1
                        End With
                        With cc
                            ' With 16 street thugs, Floor(16 / 3) = Floor(5.33) = 5 car crews.
                            .MaxCarCrews = CInt(Math.Floor(st.MaxStreetThugCanExist / 3))
                            .MaxCarCrewsPerTick = .MaxCarCrews
                            .MaxChanceCarCrewCreated = 1
                            .MaxChanceCrewMemberHasDriveByWeapon = 1
                            .PedScooperMaxRadius = 120
                        End With
                        With my
                            .MaxMayhemTotalActiveAllowed = 6
                            .MaxMayhemPerTick = 6
                            .MaxChanceExtraMayhem = 1
                        End With
                        With at
                            .MaxChanceHatesPayer = 2
                            .MaxChanceWantedByPolice = 16
                        End With
                End Select
                If presetId <> 0 Then
                    Log("")
                    Log("************************************************************")
                    Log("Configuring War Preset: " & text)
                    For Each s As AWP.PropertyBlockSetting In rootAssist.Settings
                        ' Names are matched exactly and case-sensitively. The number is assigned
                        ' to Value and so reaches the file as its text, for example 4 becomes "4".
                        ' In this single-line If, the Log after the colon runs only when the name
                        ' matched.
                        If s.Name = "PedDensityBoost" Then s.Value = pa.PedDensityBoost : Log(s.Name & " = " & s.Value)
                    Next
                    For Each s As AWP.PropertyBlockSetting In rootCrews.Settings
                        If s.Name = "MaxCarCrews" Then s.Value = cc.MaxCarCrews : Log(s.Name & " = " & s.Value)
                        If s.Name = "MaxCarCrewsPerTick" Then s.Value = cc.MaxCarCrewsPerTick : Log(s.Name & " = " & s.Value)
                        If s.Name = "MaxChanceCarCrewCreated" Then s.Value = cc.MaxChanceCarCrewCreated : Log(s.Name & " = " & s.Value)
                        If s.Name = "MaxChanceCrewMemberHasDriveByWeapon" Then s.Value = cc.MaxChanceCrewMemberHasDriveByWeapon : Log(s.Name & " = " & s.Value)
                        If s.Name = "PedScooperMaxRadius" Then s.Value = cc.PedScooperMaxRadius : Log(s.Name & " = " & s.Value)
                    Next
                    For Each s As AWP.PropertyBlockSetting In rootThugs.Settings
                        If s.Name = "MaxStreetThugCanExist" Then s.Value = st.MaxStreetThugCanExist : Log(s.Name & " = " & s.Value)
                        If s.Name = "MaxStreetThugPerTick" Then s.Value = st.MaxStreetThugPerTick : Log(s.Name & " = " & s.Value)
                        If s.Name = "MaxChanceStreetThugCreated" Then s.Value = st.MaxChanceStreetThugCreated : Log(s.Name & " = " & s.Value)
                    Next
                    For Each s As AWP.PropertyBlockSetting In rootMayhem.Settings
                        If s.Name = "MaxMayhemTotalActiveAllowed" Then s.Value = my.MaxMayhemTotalActiveAllowed : Log(s.Name & " = " & s.Value)
                        If s.Name = "MaxMayhemPerTick" Then s.Value = my.MaxMayhemPerTick : Log(s.Name & " = " & s.Value)
                        If s.Name = "MaxChanceExtraMayhem" Then s.Value = my.MaxChanceExtraMayhem : Log(s.Name & " = " & s.Value)
                    Next
                    For Each s As AWP.PropertyBlockSetting In rootThugTypes.Settings
                        If s.Name = "MaxChanceHatesPayer" Then s.Value = at.MaxChanceHatesPayer : Log(s.Name & " = " & s.Value)
                        If s.Name = "MaxChanceWantedByPolice" Then s.Value = at.MaxChanceWantedByPolice : Log(s.Name & " = " & s.Value)
                    Next
                    Log("************************************************************")
                    ' Only the in-memory settings change here. The file is untouched until Save
                    ' writes LoadedBlocks.
                    Log(text & " Applied. Press Save to update the file.")
                End If

            End If
        Catch ex As Exception
            Log(ex)
        End Try
    End Sub

    ''' <summary>
    ''' Finds the last block whose name contains "Thug Types" and overwrites fifteen weapon chance
    ''' settings in it with fixed values. Most get 5, grenades and Uzi get 15, and the rocket
    ''' launcher gets 20. Each setting is matched by exact name, and names not present in the block
    ''' are skipped. If no such block exists, the loop throws after the "Applying" message and the
    ''' error is logged.
    ''' </summary>
    Private Sub DefaultWeaponChancesToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DefaultWeaponChancesToolStripMenuItem.Click
        Try
            Dim thugTypesBlock As AWP.PropertyBlock = Nothing
            Dim l As New AWP.PropertyLoader
            Dim at As New AWP.AllThugs
            For Each r As AWP.PropertyBlock In LoadedBlocks
                If r.Name.Contains("Thug Types") Then thugTypesBlock = r
            Next
            ' Filling from the loaded data leaves every other AllThugs field as read. Only the
            ' weapon fields set below are copied back.
            l.LoadPropertiesInto(LoadedBlocks, at)
            With at
                .WeaponMaxChanceAssaultRifle_AK47 = 5
                .WeaponMaxChanceAssaultRifle_M4 = 5
                .WeaponMaxChanceBarettaShotgun = 5
                .WeaponMaxChanceBaseballBat = 5
                .WeaponMaxChanceBasicShotgun = 5
                .WeaponMaxChanceBasicSniperRifle = 5
                .WeaponMaxChanceDesertEagle = 5
                .WeaponMaxChanceGlock = 5
                .WeaponMaxChanceGrenades = 15
                .WeaponMaxChanceKnife = 5
                .WeaponMaxChanceMolotovCocktails = 5
                .WeaponMaxChanceMP5 = 5
                .WeaponMaxChanceRocketLauncher = 20
                .WeaponMaxChanceSniperRifle_M40A1 = 5
                .WeaponMaxChanceUzi = 15
            End With

            Log("")
            Log("Applying default weapon chances.")

            For Each s As AWP.PropertyBlockSetting In thugTypesBlock.Settings
                If s.Name = "WeaponMaxChanceAssaultRifle_AK47" Then s.Value = at.WeaponMaxChanceAssaultRifle_AK47 : Log(s.Name & " = " & s.Value)
                If s.Name = "WeaponMaxChanceAssaultRifle_M4" Then s.Value = at.WeaponMaxChanceAssaultRifle_M4 : Log(s.Name & " = " & s.Value)
                If s.Name = "WeaponMaxChanceBarettaShotgun" Then s.Value = at.WeaponMaxChanceBarettaShotgun : Log(s.Name & " = " & s.Value)
                If s.Name = "WeaponMaxChanceBaseballBat" Then s.Value = at.WeaponMaxChanceBaseballBat : Log(s.Name & " = " & s.Value)
                If s.Name = "WeaponMaxChanceBasicShotgun" Then s.Value = at.WeaponMaxChanceBasicShotgun : Log(s.Name & " = " & s.Value)
                If s.Name = "WeaponMaxChanceBasicSniperRifle" Then s.Value = at.WeaponMaxChanceBasicSniperRifle : Log(s.Name & " = " & s.Value)
                If s.Name = "WeaponMaxChanceDesertEagle" Then s.Value = at.WeaponMaxChanceDesertEagle : Log(s.Name & " = " & s.Value)
                If s.Name = "WeaponMaxChanceGlock" Then s.Value = at.WeaponMaxChanceGlock : Log(s.Name & " = " & s.Value)
                If s.Name = "WeaponMaxChanceGrenades" Then s.Value = at.WeaponMaxChanceGrenades : Log(s.Name & " = " & s.Value)
                If s.Name = "WeaponMaxChanceKnife" Then s.Value = at.WeaponMaxChanceKnife : Log(s.Name & " = " & s.Value)
                If s.Name = "WeaponMaxChanceMolotovCocktails" Then s.Value = at.WeaponMaxChanceMolotovCocktails : Log(s.Name & " = " & s.Value)
                If s.Name = "WeaponMaxChanceMP5" Then s.Value = at.WeaponMaxChanceMP5 : Log(s.Name & " = " & s.Value)
                If s.Name = "WeaponMaxChanceRocketLauncher" Then s.Value = at.WeaponMaxChanceRocketLauncher : Log(s.Name & " = " & s.Value)
                If s.Name = "WeaponMaxChanceSniperRifle_M40A1" Then s.Value = at.WeaponMaxChanceSniperRifle_M40A1 : Log(s.Name & " = " & s.Value)
                If s.Name = "WeaponMaxChanceUzi" Then s.Value = at.WeaponMaxChanceUzi : Log(s.Name & " = " & s.Value)
            Next


            Log("Default weapon chances applied.")

        Catch ex As Exception
            Log(ex)
        End Try
    End Sub

    ''' <summary>
    ''' Creates seven new random GUIDs and writes each as a VB Const declaration with the GUID
    ''' upper-cased in its default hyphenated form inside quotes. The whole text goes to the
    ''' clipboard, one declaration per line. form_Load makes this button visible only on a matching
    ''' machine name.
    ''' </summary>
    Private Sub btnDev_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDev.Click
        Try
            Dim sb As New System.Text.StringBuilder
            Dim gPlayer As Guid = Guid.NewGuid()
            ' ControlChars.Quote supplies the double-quote character, so the generated lines carry
            ' the quotes a string literal needs.
            Dim q As String = ControlChars.Quote
            sb.Append("Const GUID_Player As String = " & q & gPlayer.ToString.ToUpper & q & CR)

            Dim gCarCrews As Guid = Guid.NewGuid()
            sb.Append("Const GUID_CarCrews As String = " & q & gCarCrews.ToString.ToUpper & q & CR)

            Dim gStreetThugs As Guid = Guid.NewGuid()
            sb.Append("Const GUID_StreetThugs As String = " & q & gStreetThugs.ToString.ToUpper & q & CR)

            Dim gMayhem As Guid = Guid.NewGuid()
            sb.Append("Const GUID_Mayhem As String = " & q & gMayhem.ToString.ToUpper & q & CR)

            Dim gCarSelector As Guid = Guid.NewGuid()
            sb.Append("Const GUID_CarSelector As String = " & q & gCarSelector.ToString.ToUpper & q & CR)

            Dim gTogSync As Guid = Guid.NewGuid()
            sb.Append("Const GUID_TogSync As String = " & q & gTogSync.ToString.ToUpper & q & CR)

            Dim gCommon As Guid = Guid.NewGuid()
            sb.Append("Const GUID_Common As String = " & q & gCommon.ToString.ToUpper & q & CR)

            Clipboard.SetText(sb.ToString)
        Catch ex As Exception
            Log(ex)
        End Try

    End Sub

End Class
