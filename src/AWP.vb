' Reads a settings text file made of bracketed sections holding "Prefix.Name = Value" lines, then
' copies those values onto the settings objects nested in AWP. LoadPropertyBlocks must run first,
' because the block list it returns is the input to LoadPropertiesInto. LoadPropertiesInto picks
' the target's section by a fixed substring of the block name. It then writes each public String,
' Integer, Boolean or Single field whose exact name appears as a key in that section. Hot keys
' instead go through HotKeyPackage, which turns a "code|A|C|S" string into a key code and modifier
' flags. On every call, the section whose name contains TYPES is read into a fresh AllThugs, and
' that instance is handed to the CarCrews, StreetThugs and Mayhem targets.
Imports System.Text
Imports System.IO
Imports System.ComponentModel
Imports System.Windows.Forms

''' <summary>
''' Outer container for the loader, the block and setting records, and every settings class the
''' loader knows how to fill.
''' </summary>
Public Class AWP

    ''' <summary>
    ''' Convenience entry point that parses the file and fills a new HotKeys, so its keys start from
    ''' blank packages (key code 0, no modifiers) until the file overwrites them.
    ''' </summary>
    Public Function GetHotKeys(ByVal FileToLoad As String) As HotKeys

        Try

            Dim _HotKeys As New HotKeys
            Dim _Loader As New PropertyLoader
            ' Parsing must finish before population, since LoadPropertiesInto rejects a null or
            ' empty block list; a missing file therefore surfaces as the exception raised in
            ' LoadPropertyBlocks.
            _Loader.LoadPropertiesInto(_Loader.LoadPropertyBlocks(FileToLoad), _HotKeys)

            Return _HotKeys

        Catch ex As Exception

            ' A bare Throw rethrows with the original stack trace, so callers see where the parse
            ' or conversion actually failed.
            Throw

        End Try

    End Function

    ''' <summary>
    ''' One bracketed section of the settings file, with its settings in the order they were read.
    ''' </summary>
    Public Class PropertyBlock

        ''' <summary>
        ''' Holds the header line exactly as read, brackets included, for example "[Mayhem]"; the
        ''' loader matches on substrings of this text, and SortBlocks strips the brackets only for
        ''' comparison.
        ''' </summary>
        Public Name As String
        Public Settings As New List(Of PropertyBlockSetting)
        Public Comment As String = ""
        Public Tag As Object = Nothing

        ''' <summary>
        ''' Works only on the Blocks argument, not on this instance. It builds a copy, sorts the
        ''' copy by name and points the caller's variable at it, so the list object the caller
        ''' passed in is left in its old order.
        ''' </summary>
        Public Sub SortBlocks(ByRef Blocks As List(Of PropertyBlock))

            Try

                If Not Blocks Is Nothing Then

                    If Blocks.Count > 0 Then

                        ' Sorting a copy keeps the caller's original list untouched if a
                        ' comparison throws partway through.
                        Dim _Blocks As New List(Of PropertyBlock)

                        For Each _Block As PropertyBlock In Blocks

                            _Blocks.Add(_Block)

                        Next

                        Dim CurrentName As String = ""
                        Dim NextName As String = ""

                        ' Bubble sort: each outer pass carries the largest remaining name to
                        ' position index, so the sorted tail grows by one each time. For n blocks
                        ' this is n(n-1)/2 comparisons, for example 10 for five blocks.
                        For index = _Blocks.Count - 1 To 0 Step -1

                            For index2 As Integer = 0 To index - 1

                                Dim Block As PropertyBlock = _Blocks(index2)

                                ' Brackets and surrounding spaces are removed so that "[ HUB ]"
                                ' and "[HUB]" both compare as "HUB".
                                CurrentName = Block.Name.Replace("[", "").Replace("]", "").Trim()
                                NextName = _Blocks(index2 + 1).Name.Replace("[", "").Replace("]", "").Trim()

                                ' The comparison is strict, so blocks with equal names never swap
                                ' and keep their file order. For example, "Mayhem" versus "HUB"
                                ' swaps, because H sorts before M.
                                If CurrentName > NextName Then

                                    Dim temp As PropertyBlock = _Blocks(index2)
                                    _Blocks(index2) = _Blocks(index2 + 1)
                                    _Blocks(index2 + 1) = temp

                                End If

                            Next

                        Next

                        ' Because the parameter is ByRef, the caller's variable now refers to the
                        ' new sorted list.
                        Blocks = _Blocks

                    End If

                End If

            Catch ex As Exception

                Throw

            End Try

        End Sub

        ''' <summary>
        ''' Sorts this block's Settings by Name with the same copy-then-bubble-sort approach as
        ''' SortBlocks, then replaces the Settings field with the sorted copy.
        ''' </summary>
        Public Sub Sort()

            Try

                If Not Settings Is Nothing Then

                    If Settings.Count > 0 Then

                        Dim _Settings As New List(Of PropertyBlockSetting)

                        For Each _Setting As PropertyBlockSetting In Settings

                            _Settings.Add(_Setting)

                        Next

                        For index = _Settings.Count - 1 To 0 Step -1

                            For index2 As Integer = 0 To index - 1

                                Dim Setting As PropertyBlockSetting = _Settings(index2)

                                ' Unlike SortBlocks, names are compared as stored, with no
                                ' trimming. The strict comparison keeps duplicate names in their
                                ' original relative order.
                                If Setting.Name > _Settings(index2 + 1).Name Then

                                    Dim temp As PropertyBlockSetting = _Settings(index2)
                                    _Settings(index2) = _Settings(index2 + 1)
                                    _Settings(index2 + 1) = temp

                                End If

                            Next

                        Next

                        ' Any other reference still held to the old Settings list keeps the
                        ' unsorted order.
                        Settings = _Settings

                    End If

                End If

            Catch ex As Exception

                Throw ex

            End Try

        End Sub

    End Class

    ''' <summary>
    ''' One "Prefix.Name = Value // comment" line from the file, as produced by LoadPropertyBlocks.
    ''' </summary>
    Public Class PropertyBlockSetting

        Public NamePrefix As String = ""
        Public Name As String = ""
        Public Value As String = ""
        Public Comment As String = ""
        Public CommentsUnder As New List(Of String)

    End Class

    Public Class PropertyLoader

        Public Sub PopulateInheritedAllThugs(ByRef ObjectOfAllThugs As AllThugs, ByRef PopulatedAllThugs As AllThugs)

            Try

            Catch ex As Exception

            End Try

        End Sub

        ''' <summary>
        ''' Fills ObjectToPopulate in place through reflection and returns True when its runtime
        ''' type is one of the nine handled settings classes; any other type leaves it untouched and
        ''' returns False. Setting keys must match field names exactly, including case, because the
        ''' lookup uses the PropertyCollection hashtable's default case-sensitive string keys.
        ''' </summary>
        Public Function LoadPropertiesInto(ByVal LoadedBlocks As List(Of PropertyBlock), ByRef ObjectToPopulate As Object) As Boolean

            Dim Success As Boolean = False

            ' PropertyCollection is a Hashtable, so a missing key reads back as Nothing. Adding a
            ' key twice throws, which means a section that repeats a setting name fails the whole
            ' load.
            Dim _Fields As System.Data.PropertyCollection = New System.Data.PropertyCollection

            Try

                ' Three preconditions are checked up front: a non-null target, a non-null block
                ' list and at least one block. Each failure raises a plain Exception with a
                ' message, which the outer Catch rethrows.
                If ObjectToPopulate Is Nothing Then
                    Throw New Exception("ObjectToPopulate is null. It must be a valid reference for AWP to populate it.")
                End If

                If LoadedBlocks Is Nothing Then
                    Throw New Exception("LoadedBlocks object is null. It must contain valid blocks to work with.")
                End If

                If LoadedBlocks.Count < 1 Then
                    Throw New Exception("LoadedBlocks is an empty collection. It must contain at-least 1 valid block to work with.")
                End If

                ' A fresh AllThugs is built on every call, whatever the target type, and only the
                ' CarCrews, StreetThugs and Mayhem branches attach it.
                Dim _AllThugs As New AllThugs

#Region "LOAD AllThugs FIELDS"

                _Fields = New System.Data.PropertyCollection
                ' The shared thug settings come from the first block whose upper-cased header
                ' contains TYPES; brackets are still part of the header here.
                For Each Block As PropertyBlock In LoadedBlocks

                    If Block.Name.ToUpper.Contains("TYPES") Then

                        For Each Setting As PropertyBlockSetting In Block.Settings

                            _Fields.Add(Setting.Name, Setting.Value)

                        Next

                        ' Only the first matching block is used, so a later section whose name
                        ' also contains the same text is ignored.
                        Exit For

                    End If

                Next

                '_Fields now contains the data

                If _Fields.Count > 0 Then

                    Dim _AllThugsType As Type = GetType(AllThugs)
                    ' GetFields with no flags returns public instance fields only. Properties such
                    ' as Name and AllThugs, and Friend fields such as _AllThugs, are therefore
                    ' never written from the file.
                    For Each _Field As System.Reflection.FieldInfo In _AllThugsType.GetFields()

                        Try

                            ' Fields with no matching key keep the defaults declared in their
                            ' class.
                            If _Fields.Contains(_Field.Name) Then

                                ' Only these four field types are converted. List fields such as
                                ' ThugModels are skipped even when a key with their name exists.
                                If _Field.FieldType Is GetType(String) Then
                                    _AllThugs.GetType.GetField(_Field.Name).SetValue(_AllThugs, _Fields(_Field.Name))
                                ElseIf _Field.FieldType Is GetType(Int32) Then
                                    ' Int32.Parse, Boolean.Parse and Single.Parse throw on text
                                    ' they cannot read; for example, "yes" is not a valid Boolean,
                                    ' whereas "True" and "false" are.
                                    _AllThugs.GetType.GetField(_Field.Name).SetValue(_AllThugs, Int32.Parse(_Fields(_Field.Name)))
                                ElseIf _Field.FieldType Is GetType(Boolean) Then
                                    _AllThugs.GetType.GetField(_Field.Name).SetValue(_AllThugs, Boolean.Parse(_Fields(_Field.Name)))
                                ElseIf _Field.FieldType Is GetType(Single) Then
                                    ' Single.Parse follows the current culture, so a value like
                                    ' "0.5" is read according to that culture's decimal separator.
                                    _AllThugs.GetType.GetField(_Field.Name).SetValue(_AllThugs, Single.Parse(_Fields(_Field.Name)))
                                End If

                            End If

                        Catch ex As Exception

                            ' The conversion error is wrapped with the field name so that the
                            ' message points at the offending setting, and the original error is
                            ' kept as the inner exception.
                            Throw New Exception("Failed on property enumeration: " & _Field.Name & " from the file.", ex)

                        End Try

                    Next

                End If

#End Region

                ' The branches are tested in order against the runtime type of the target, and
                ' exactly one branch runs for a handled type.
                If TypeOf ObjectToPopulate Is HotKeys Then

                    'INFO: Loading HotKeys
                    Dim _HotKeyObject As HotKeys = ObjectToPopulate

#Region "LOAD HotKeys FIELD data"

                    'Load data from file into HotKeys type specifically

                    _Fields = New System.Data.PropertyCollection
                    For Each Block As PropertyBlock In LoadedBlocks

                        ' HotKeys.Name returns "HotKeys", so this matches the first header
                        ' containing HOTKEYS.
                        If Block.Name.ToUpper.Contains(_HotKeyObject.Name.ToUpper) Then

                            For Each Setting As PropertyBlockSetting In Block.Settings

                                _Fields.Add(Setting.Name, Setting.Value)

                            Next

                            Exit For

                        End If

                    Next

                    '_Fields now contains the data

                    If _Fields.Count > 0 Then

                        ' This instance only serves to call ConvertToPackage, which returns a new
                        ' package each time.
                        Dim _HotKeyPackage As New HotKeyPackage
                        With _HotKeyObject

                            ' Each key is looked up by its exact name and replaced by a new
                            ' package. ConvertToPackage must parse an integer key code from the
                            ' value, so a non-numeric code raises an exception out of this method.
                            .AccelerateVehicle = _HotKeyPackage.ConvertToPackage(_Fields("AccelerateVehicle"))
                            ' FriendlyName is set after conversion because ConvertToPackage
                            ' returns a package whose FriendlyName is empty.
                            .AccelerateVehicle.FriendlyName = "AccelerateVehicle"

                            .ShowCarSpawner = _HotKeyPackage.ConvertToPackage(_Fields("ShowCarSpawner"))
                            .ShowCarSpawner.FriendlyName = "ShowCarSpawner"

                            .ShowSaveMenu = _HotKeyPackage.ConvertToPackage(_Fields("ShowSaveMenu"))
                            .ShowSaveMenu.FriendlyName = "ShowSaveMenu"

                            .ToggleAmbientWars = _HotKeyPackage.ConvertToPackage(_Fields("ToggleAmbientWars"))
                            .ToggleAmbientWars.FriendlyName = "ToggleAmbientWars"

                            .DumpVector = _HotKeyPackage.ConvertToPackage(_Fields("DumpVector"))
                            .DumpVector.FriendlyName = "DumpVector"

                            .UnlockAllIslands = _HotKeyPackage.ConvertToPackage(_Fields("UnlockAllIslands"))
                            .UnlockAllIslands.FriendlyName = "UnlockAllIslands"

                            .TogglePlayerAssist = _HotKeyPackage.ConvertToPackage(_Fields("TogglePlayerAssist"))
                            .TogglePlayerAssist.FriendlyName = "TogglePlayerAssist"

                            .InGameEditor = _HotKeyPackage.ConvertToPackage(_Fields("InGameEditor"))
                            .InGameEditor.FriendlyName = "InGameEditor"

                            .RecruitNearbyPed = _HotKeyPackage.ConvertToPackage(_Fields("RecruitNearbyPed"))
                            .RecruitNearbyPed.FriendlyName = "RecruitNearbyPed"

                            .RecruitsDispose = _HotKeyPackage.ConvertToPackage(_Fields("RecruitsDispose"))
                            .RecruitsDispose.FriendlyName = "RecruitsDispose"

                        End With

                    End If

#End Region

                    ' Success is set at the end of each type's path, so a type with no path returns
                    ' False.
                    Success = True

                ElseIf TypeOf ObjectToPopulate Is PlayerAssist Then

                    'INFO: Loading PlayerAssist

                    Dim _PlayerAssistObject As PlayerAssist = ObjectToPopulate

#Region "LOAD PlayerAssist FIELD data"

                    'Load data from file into PlayerAssist type specifically

                    _Fields = New System.Data.PropertyCollection
                    For Each Block As PropertyBlock In LoadedBlocks

                        ' PlayerAssist settings come from the first header containing ASSIST.
                        If Block.Name.ToUpper.Contains("ASSIST") Then

                            For Each Setting As PropertyBlockSetting In Block.Settings

                                _Fields.Add(Setting.Name, Setting.Value)

                            Next

                            Exit For

                        End If

                    Next

                    '_Fields now contains the data

                    If _Fields.Count > 0 Then

                        Dim _PlayerAssistType As Type = GetType(PlayerAssist)
                        ' This is the same reflection copy used for AllThugs, applied to the
                        ' public fields of PlayerAssist.
                        For Each _Field As System.Reflection.FieldInfo In _PlayerAssistType.GetFields()

                            Try

                                If _Fields.Contains(_Field.Name) Then

                                    If _Field.FieldType Is GetType(String) Then
                                        _PlayerAssistObject.GetType.GetField(_Field.Name).SetValue(_PlayerAssistObject, _Fields(_Field.Name))
                                    ElseIf _Field.FieldType Is GetType(Int32) Then
                                        _PlayerAssistObject.GetType.GetField(_Field.Name).SetValue(_PlayerAssistObject, Int32.Parse(_Fields(_Field.Name)))
                                    ElseIf _Field.FieldType Is GetType(Boolean) Then
                                        _PlayerAssistObject.GetType.GetField(_Field.Name).SetValue(_PlayerAssistObject, Boolean.Parse(_Fields(_Field.Name)))
                                    ElseIf _Field.FieldType Is GetType(Single) Then
                                        _PlayerAssistObject.GetType.GetField(_Field.Name).SetValue(_PlayerAssistObject, Single.Parse(_Fields(_Field.Name)))
                                    End If

                                End If

                            Catch ex As Exception

                                Throw New Exception("Failed on property enumeration: " & _Field.Name & " from the file.", ex)

                            End Try

                        Next

                    End If

#End Region

                    Success = True

                ElseIf TypeOf ObjectToPopulate Is CarCrews Then

                    'INFO: Loading CarCrews

#Region "LOAD CarCrews FIELDS"

                    Dim _CarCrewsObject As CarCrews = ObjectToPopulate

                    'Load data from file into CarCrews type specifically

                    _Fields = New System.Data.PropertyCollection
                    For Each Block As PropertyBlock In LoadedBlocks

                        ' CarCrews settings come from the first header containing CREWS.
                        If Block.Name.ToUpper.Contains("CREWS") Then

                            For Each Setting As PropertyBlockSetting In Block.Settings

                                _Fields.Add(Setting.Name, Setting.Value)

                            Next

                            Exit For

                        End If

                    Next

                    '_Fields now contains the data

                    If _Fields.Count > 0 Then

                        Dim _CarCrewsType As Type = GetType(CarCrews)
                        For Each _Field As System.Reflection.FieldInfo In _CarCrewsType.GetFields()

                            Try

                                If _Fields.Contains(_Field.Name) Then

                                    If _Field.FieldType Is GetType(String) Then
                                        _CarCrewsObject.GetType.GetField(_Field.Name).SetValue(_CarCrewsObject, _Fields(_Field.Name))
                                    ElseIf _Field.FieldType Is GetType(Int32) Then
                                        _CarCrewsObject.GetType.GetField(_Field.Name).SetValue(_CarCrewsObject, Int32.Parse(_Fields(_Field.Name)))
                                    ElseIf _Field.FieldType Is GetType(Boolean) Then
                                        _CarCrewsObject.GetType.GetField(_Field.Name).SetValue(_CarCrewsObject, Boolean.Parse(_Fields(_Field.Name)))
                                    ElseIf _Field.FieldType Is GetType(Single) Then
                                        _CarCrewsObject.GetType.GetField(_Field.Name).SetValue(_CarCrewsObject, Single.Parse(_Fields(_Field.Name)))
                                    End If

                                End If

                            Catch ex As Exception

                                Throw New Exception("Failed on property enumeration: " & _Field.Name & " from the file.", ex)

                            End Try

                        Next

                    End If

                    ' The thug settings read from the TYPES section replace the default AllThugs
                    ' that CarCrews creates for itself.
                    _CarCrewsObject.AllThugs = _AllThugs

#End Region

                    Success = True

                ElseIf TypeOf ObjectToPopulate Is StreetThugs Then

                    'INFO: Loading StreetThugs

#Region "LOAD StreetThugs FIELDS"

                    Dim _StreetThugsObject As StreetThugs = ObjectToPopulate

                    'Load data from file into StreetThugs type specifically

                    _Fields = New System.Data.PropertyCollection
                    For Each Block As PropertyBlock In LoadedBlocks

                        ' StreetThugs settings come from the first header containing STREET.
                        If Block.Name.ToUpper.Contains("STREET") Then

                            For Each Setting As PropertyBlockSetting In Block.Settings

                                _Fields.Add(Setting.Name, Setting.Value)

                            Next

                            Exit For

                        End If

                    Next

                    '_Fields now contains the data

                    If _Fields.Count > 0 Then

                        Dim _StreetThugsType As Type = GetType(StreetThugs)
                        For Each _Field As System.Reflection.FieldInfo In _StreetThugsType.GetFields()

                            Try

                                If _Fields.Contains(_Field.Name) Then

                                    If _Field.FieldType Is GetType(String) Then
                                        _StreetThugsObject.GetType.GetField(_Field.Name).SetValue(_StreetThugsObject, _Fields(_Field.Name))
                                    ElseIf _Field.FieldType Is GetType(Int32) Then
                                        _StreetThugsObject.GetType.GetField(_Field.Name).SetValue(_StreetThugsObject, Int32.Parse(_Fields(_Field.Name)))
                                    ElseIf _Field.FieldType Is GetType(Boolean) Then
                                        _StreetThugsObject.GetType.GetField(_Field.Name).SetValue(_StreetThugsObject, Boolean.Parse(_Fields(_Field.Name)))
                                    ElseIf _Field.FieldType Is GetType(Single) Then
                                        _StreetThugsObject.GetType.GetField(_Field.Name).SetValue(_StreetThugsObject, Single.Parse(_Fields(_Field.Name)))
                                    End If

                                End If

                            Catch ex As Exception

                                Throw New Exception("Failed on property enumeration: " & _Field.Name & " from the file.", ex)

                            End Try

                        Next

                    End If

                    ' Within one call, the same AllThugs instance is used for every target;
                    ' separate calls produce separate instances.
                    _StreetThugsObject.AllThugs = _AllThugs

#End Region

                    Success = True

                ElseIf TypeOf ObjectToPopulate Is Mayhem Then

                    'INFO: Loading Mayhem

#Region "LOAD Mayhem FIELDS"

                    Dim _MayhemObject As Mayhem = ObjectToPopulate

                    'Load data from file into Mayhem type specifically

                    _Fields = New System.Data.PropertyCollection
                    For Each Block As PropertyBlock In LoadedBlocks

                        ' Mayhem settings come from the first header containing MAYHEM.
                        If Block.Name.ToUpper.Contains("MAYHEM") Then

                            For Each Setting As PropertyBlockSetting In Block.Settings

                                _Fields.Add(Setting.Name, Setting.Value)

                            Next

                            Exit For

                        End If

                    Next

                    '_Fields now contains the data

                    If _Fields.Count > 0 Then

                        Dim _MayhemType As Type = GetType(Mayhem)
                        For Each _Field As Reflection.FieldInfo In _MayhemType.GetFields()

                            Try

                                If _Fields.Contains(_Field.Name) Then

                                    If _Field.FieldType Is GetType(String) Then
                                        _MayhemObject.GetType.GetField(_Field.Name).SetValue(_MayhemObject, _Fields(_Field.Name))
                                    ElseIf _Field.FieldType Is GetType(Int32) Then
                                        _MayhemObject.GetType.GetField(_Field.Name).SetValue(_MayhemObject, Int32.Parse(_Fields(_Field.Name)))
                                    ElseIf _Field.FieldType Is GetType(Boolean) Then
                                        _MayhemObject.GetType.GetField(_Field.Name).SetValue(_MayhemObject, Boolean.Parse(_Fields(_Field.Name)))
                                    ElseIf _Field.FieldType Is GetType(Single) Then
                                        _MayhemObject.GetType.GetField(_Field.Name).SetValue(_MayhemObject, Single.Parse(_Fields(_Field.Name)))
                                    End If

                                End If

                            Catch ex As Exception

                                Throw New Exception("Failed on property enumeration: " & _Field.Name & " from the file.", ex)

                            End Try

                        Next

                    End If

                    ' Mayhem receives the AllThugs read in this call, as CarCrews and StreetThugs
                    ' do.
                    _MayhemObject.AllThugs = _AllThugs

#End Region

                    Success = True

                ElseIf TypeOf ObjectToPopulate Is CarSpawner Then

                    'INFO: Loading CarSpawner

#Region "LOAD CarSpawner FIELDS"

                    Dim _CarSpawnerObject As CarSpawner = ObjectToPopulate

                    'Load data from file into CarSpawner type specifically

                    _Fields = New System.Data.PropertyCollection
                    For Each Block As PropertyBlock In LoadedBlocks

                        ' CarSpawner settings come from the first header containing SPAWNER.
                        If Block.Name.ToUpper.Contains("SPAWNER") Then

                            For Each Setting As PropertyBlockSetting In Block.Settings

                                _Fields.Add(Setting.Name, Setting.Value)

                            Next

                            Exit For

                        End If

                    Next

                    '_Fields now contains the data

                    If _Fields.Count > 0 Then

                        Dim _CarSpawnerType As Type = GetType(CarSpawner)
                        For Each _Field As System.Reflection.FieldInfo In _CarSpawnerType.GetFields()

                            Try

                                If _Fields.Contains(_Field.Name) Then

                                    If _Field.FieldType Is GetType(String) Then
                                        _CarSpawnerObject.GetType.GetField(_Field.Name).SetValue(_CarSpawnerObject, _Fields(_Field.Name))
                                    ElseIf _Field.FieldType Is GetType(Int32) Then
                                        _CarSpawnerObject.GetType.GetField(_Field.Name).SetValue(_CarSpawnerObject, Int32.Parse(_Fields(_Field.Name)))
                                    ElseIf _Field.FieldType Is GetType(Boolean) Then
                                        _CarSpawnerObject.GetType.GetField(_Field.Name).SetValue(_CarSpawnerObject, Boolean.Parse(_Fields(_Field.Name)))
                                    ElseIf _Field.FieldType Is GetType(Single) Then
                                        _CarSpawnerObject.GetType.GetField(_Field.Name).SetValue(_CarSpawnerObject, Single.Parse(_Fields(_Field.Name)))
                                    End If

                                End If

                            Catch ex As Exception

                                Throw New Exception("Failed on property enumeration: " & _Field.Name & " from the file.", ex)

                            End Try

                        Next

                    End If

#End Region

                    Success = True

                ElseIf TypeOf ObjectToPopulate Is Performance Then

                    'INFO: Loading Performance

#Region "LOAD Performance FIELDS"

                    Dim _PerformanceObject As Performance = ObjectToPopulate

                    'Load data from file into Performance type specifically

                    _Fields = New System.Data.PropertyCollection
                    For Each Block As PropertyBlock In LoadedBlocks

                        ' Performance settings come from the first header containing PERFORMANCE.
                        If Block.Name.ToUpper.Contains("PERFORMANCE") Then

                            For Each Setting As PropertyBlockSetting In Block.Settings

                                _Fields.Add(Setting.Name, Setting.Value)

                            Next

                            Exit For

                        End If

                    Next

                    '_Fields now contains the data

                    If _Fields.Count > 0 Then

                        Dim _PerformanceType As Type = GetType(Performance)
                        For Each _Field As System.Reflection.FieldInfo In _PerformanceType.GetFields()

                            Try

                                If _Fields.Contains(_Field.Name) Then

                                    If _Field.FieldType Is GetType(String) Then
                                        _PerformanceObject.GetType.GetField(_Field.Name).SetValue(_PerformanceObject, _Fields(_Field.Name))
                                    ElseIf _Field.FieldType Is GetType(Int32) Then
                                        _PerformanceObject.GetType.GetField(_Field.Name).SetValue(_PerformanceObject, Int32.Parse(_Fields(_Field.Name)))
                                    ElseIf _Field.FieldType Is GetType(Boolean) Then
                                        _PerformanceObject.GetType.GetField(_Field.Name).SetValue(_PerformanceObject, Boolean.Parse(_Fields(_Field.Name)))
                                    ElseIf _Field.FieldType Is GetType(Single) Then
                                        _PerformanceObject.GetType.GetField(_Field.Name).SetValue(_PerformanceObject, Single.Parse(_Fields(_Field.Name)))
                                    End If

                                End If

                            Catch ex As Exception

                                Throw New Exception("Failed on property enumeration: " & _Field.Name & " from the file.", ex)

                            End Try

                        Next

                    End If

#End Region

                    Success = True

                ElseIf TypeOf ObjectToPopulate Is Police Then

                    'INFO: Loading Police

#Region "LOAD Police FIELDS"

                    Dim _PoliceObject As Police = ObjectToPopulate

                    'Load data from file into Police type specifically

                    _Fields = New System.Data.PropertyCollection
                    For Each Block As PropertyBlock In LoadedBlocks

                        ' Police settings come from the first header containing POLICE.
                        If Block.Name.ToUpper.Contains("POLICE") Then

                            For Each Setting As PropertyBlockSetting In Block.Settings

                                _Fields.Add(Setting.Name, Setting.Value)

                            Next

                            Exit For

                        End If

                    Next

                    '_Fields now contains the data

                    If _Fields.Count > 0 Then

                        Dim _PoliceType As Type = GetType(Police)
                        For Each _Field As System.Reflection.FieldInfo In _PoliceType.GetFields()

                            Try

                                If _Fields.Contains(_Field.Name) Then

                                    If _Field.FieldType Is GetType(String) Then
                                        _PoliceObject.GetType.GetField(_Field.Name).SetValue(_PoliceObject, _Fields(_Field.Name))
                                    ElseIf _Field.FieldType Is GetType(Int32) Then
                                        _PoliceObject.GetType.GetField(_Field.Name).SetValue(_PoliceObject, Int32.Parse(_Fields(_Field.Name)))
                                    ElseIf _Field.FieldType Is GetType(Boolean) Then
                                        _PoliceObject.GetType.GetField(_Field.Name).SetValue(_PoliceObject, Boolean.Parse(_Fields(_Field.Name)))
                                    ElseIf _Field.FieldType Is GetType(Single) Then
                                        _PoliceObject.GetType.GetField(_Field.Name).SetValue(_PoliceObject, Single.Parse(_Fields(_Field.Name)))
                                    End If

                                End If

                            Catch ex As Exception

                                Throw New Exception("Failed on property enumeration: " & _Field.Name & " from the file.", ex)

                            End Try

                        Next

                    End If

#End Region

                    Success = True

                ElseIf TypeOf ObjectToPopulate Is Debug Then

                    'INFO: Loading Debug

#Region "LOAD Debug FIELDS"

                    Dim _DebugObject As Debug = ObjectToPopulate

                    'Load data from file into Debug type specifically

                    _Fields = New System.Data.PropertyCollection
                    For Each Block As PropertyBlock In LoadedBlocks

                        ' Debug settings come from the first header containing DEBUG.
                        If Block.Name.ToUpper.Contains("DEBUG") Then

                            For Each Setting As PropertyBlockSetting In Block.Settings

                                _Fields.Add(Setting.Name, Setting.Value)

                            Next

                            Exit For

                        End If

                    Next

                    '_Fields now contains the data

                    If _Fields.Count > 0 Then

                        Dim _DebugType As Type = GetType(Debug)
                        For Each _Field As System.Reflection.FieldInfo In _DebugType.GetFields()

                            Try

                                If _Fields.Contains(_Field.Name) Then

                                    If _Field.FieldType Is GetType(String) Then
                                        _DebugObject.GetType.GetField(_Field.Name).SetValue(_DebugObject, _Fields(_Field.Name))
                                    ElseIf _Field.FieldType Is GetType(Int32) Then
                                        _DebugObject.GetType.GetField(_Field.Name).SetValue(_DebugObject, Int32.Parse(_Fields(_Field.Name)))
                                    ElseIf _Field.FieldType Is GetType(Boolean) Then
                                        _DebugObject.GetType.GetField(_Field.Name).SetValue(_DebugObject, Boolean.Parse(_Fields(_Field.Name)))
                                    ElseIf _Field.FieldType Is GetType(Single) Then
                                        _DebugObject.GetType.GetField(_Field.Name).SetValue(_DebugObject, Single.Parse(_Fields(_Field.Name)))
                                    End If

                                End If

                            Catch ex As Exception

                                Throw New Exception("Failed on property enumeration: " & _Field.Name & " from the file.", ex)

                            End Try

                        Next

                    End If

#End Region

                    Success = True

                ElseIf TypeOf ObjectToPopulate Is HUB Then

                    'INFO: Loading HUB

#Region "LOAD HUB FIELDS"

                    Dim _HUBObject As HUB = ObjectToPopulate

                    'Load data from file into HUB type specifically

                    _Fields = New System.Data.PropertyCollection
                    For Each Block As PropertyBlock In LoadedBlocks

                        ' HUB settings come from the first header containing HUB, so the first
                        ' section whose name includes those three letters anywhere is the one
                        ' used.
                        If Block.Name.ToUpper.Contains("HUB") Then

                            For Each Setting As PropertyBlockSetting In Block.Settings

                                _Fields.Add(Setting.Name, Setting.Value)

                            Next

                            Exit For

                        End If

                    Next

                    '_Fields now contains the data

                    If _Fields.Count > 0 Then

                        Dim _HUBType As Type = GetType(HUB)
                        For Each _Field As System.Reflection.FieldInfo In _HUBType.GetFields()

                            Try

                                If _Fields.Contains(_Field.Name) Then

                                    If _Field.FieldType Is GetType(String) Then
                                        _HUBObject.GetType.GetField(_Field.Name).SetValue(_HUBObject, _Fields(_Field.Name))
                                    ElseIf _Field.FieldType Is GetType(Int32) Then
                                        _HUBObject.GetType.GetField(_Field.Name).SetValue(_HUBObject, Int32.Parse(_Fields(_Field.Name)))
                                    ElseIf _Field.FieldType Is GetType(Boolean) Then
                                        _HUBObject.GetType.GetField(_Field.Name).SetValue(_HUBObject, Boolean.Parse(_Fields(_Field.Name)))
                                    ElseIf _Field.FieldType Is GetType(Single) Then
                                        _HUBObject.GetType.GetField(_Field.Name).SetValue(_HUBObject, Single.Parse(_Fields(_Field.Name)))
                                    End If

                                End If

                            Catch ex As Exception

                                Throw New Exception("Failed on property enumeration: " & _Field.Name & " from the file.", ex)

                            End Try

                        Next

                    End If

#End Region

                    Success = True

                End If

            Catch ex As Exception

                ' Every error from the checks and conversions leaves through here as an exception,
                ' so the False result only ever means the target type was not handled.
                Throw ex

            End Try

            ' This line is reached only when nothing threw.
            Return Success

        End Function


        Public Function LoadPropertyBlocks(ByVal FileToLoad As String) As List(Of PropertyBlock)

            'Define a return type for the blocks
            'so they can be easily enumerated
            Dim _Blocks As New List(Of PropertyBlock)

            ' Both readers are declared outside the Try so that the Finally block can close
            ' whichever of them was opened.
            Dim FS As System.IO.FileStream = Nothing
            Dim SR As System.IO.StreamReader = Nothing

            Try

                'INFO: Verify the file exists
                If Not My.Computer.FileSystem.FileExists(FileToLoad) Then
                    ' Checking first turns a missing path into a message that names the file. The
                    ' stream is then opened read-only, and other readers may share the file.
                    Throw New Exception("Failed to locate the settings file: " & FileToLoad)
                End If

                'INFO: Create FileStream object around the file
                FS = New System.IO.FileStream(FileToLoad, System.IO.FileMode.Open, System.IO.FileAccess.Read, System.IO.FileShare.Read)

                'INFO: Create StreamReader for this FileStream
                SR = New System.IO.StreamReader(FS)

                ' This starting block is never added to the result, so any settings that appear
                ' before the first "[" header are read and then dropped.
                Dim Block As New PropertyBlock
                Dim Setting As New PropertyBlockSetting
                Dim CurrentLine As String = ""

                While (SR.EndOfStream = False)

                    ' Trimming lets indented headers, settings and comment markers be recognised
                    ' by StartsWith.
                    CurrentLine = SR.ReadLine.Trim()

                    ' Blank lines and whole-line "//" comments are skipped before any other
                    ' parsing.
                    If CurrentLine = "" Then
                        Continue While
                    ElseIf CurrentLine.StartsWith("//") Then
                        Continue While
                    End If


                    If CurrentLine.StartsWith("[") Then '######################################################################################

                        'INFO: We've reached a new block in the file
                        Block = New PropertyBlock
                        ' The full trimmed line, brackets included, becomes the name, and every
                        ' following setting line goes to this block until the next header.
                        Block.Name = CurrentLine

                        'INFO: Local the block in memory
                        _Blocks.Add(Block)

                    Else '########################################################################################################################

                        'INFO: This handles multi-line fields --- going to have to process this stuff at the LoadProperty method level
                        If CurrentLine.StartsWith("/*") OrElse CurrentLine.StartsWith("*/") Then

                        Else

                            'INFO: New setting found
                            Setting = New PropertyBlockSetting
                            With Setting

                                ' Setting lines have the form Prefix.Name = Value // comment.
                                ' NamePrefix is everything before the first "." of the text before
                                ' "=", so "Mayhem.TickRate = 7000 // fast" gives NamePrefix "Mayhem".
                                ' On a key with no ".", the whole key becomes the prefix, and the
                                ' Replace below then finds nothing to strip.
                                .NamePrefix = Split(Split(CurrentLine, "=", , CompareMethod.Binary)(0), ".", , CompareMethod.Binary)(0).Trim.Replace(vbTab, "")
                                ' This removes every occurrence of "Prefix." from the line,
                                ' including any inside the value. For example, "Mayhem.TickRate =
                                ' 7000 // fast" becomes "TickRate = 7000 // fast".
                                CurrentLine = CurrentLine.Replace(.NamePrefix & ".", "")
                                ' The key is the text before the first "=", with tabs removed,
                                ' which gives "TickRate" in the example.
                                .Name = Split(CurrentLine, "=", , CompareMethod.Binary)(0).Trim.Replace(vbTab, "")
                                ' The value is the text between the first "=" and the first "//",
                                ' so the example yields "7000". A setting line without "=" has no
                                ' element 1, and the resulting error ends the whole load.
                                .Value = Split(Split(CurrentLine, "=", , CompareMethod.Binary)(1), "//", , CompareMethod.Binary)(0).Trim.Replace(vbTab, "")
                                .Comment = ""
                                ' The comment is the text between the first and second "//", so
                                ' the example yields "fast".
                                If CurrentLine.Contains("//") Then
                                    .Comment = Split(CurrentLine, "//", , CompareMethod.Binary)(1).Trim.Replace(vbTab, "")
                                End If

                            End With

                            ' Settings are stored in file order; only Sort reorders them.
                            Block.Settings.Add(Setting)

                        End If

                        'INFO: Check for a multi-line comment
                        If CurrentLine.StartsWith("/*") Then

                            ' A comment closed on its opening line reads no further lines.
                            CurrentLine = If(CurrentLine.Substring(2).Contains("*/"), "*/", "")

                            ' A comment left open ends with the file.
                            Do Until CurrentLine.Trim.StartsWith("*/") OrElse SR.EndOfStream

                                'INFO: Get the next line
                                CurrentLine = SR.ReadLine

                                'INFO: If the current line is not the beginning or end of a multi-line comment, then add it
                                If (CurrentLine.Trim.StartsWith("/*") = False) AndAlso (CurrentLine.Trim.StartsWith("*/") = False) Then

                                    'INFO: Made this its own property, just to easily differentiate "group comments" from "this setting's in line comment"
                                    CurrentLine = CurrentLine.Replace("//", "")
                                    ' These lines go to Setting, the last setting parsed, so a
                                    ' comment block describes the setting above it rather than the
                                    ' one below.
                                    Setting.CommentsUnder.Add(CurrentLine)

                                End If

                            Loop

                        End If

                        ' Clearing the line is harmless here, because the loop reads a new line
                        ' before testing it again.
                        CurrentLine = ""

                    End If

                End While

                'INFO: we got the blocks done
                Return _Blocks

            Catch ex As Exception

                Throw

            Finally

                ' The reader is closed before the stream it wraps. Errors during cleanup are
                ' swallowed so that they cannot replace an exception already leaving the Try.
                Try

                    If Not SR Is Nothing Then
                        SR.Close()
                        SR.Dispose()
                        SR = Nothing
                    End If

                    If Not FS Is Nothing Then
                        FS.Close()
                        FS.Dispose()
                        FS = Nothing
                    End If


                Catch ex As Exception


                End Try

            End Try

        End Function

    End Class

#Region "HOTKEYS SETTINGS"

    ''' <summary>
    ''' A key code plus Alt, Ctrl and Shift flags, stored in the file as text such as "65|A|S".
    ''' </summary>
    Public Class HotKeyPackage

        Public FriendlyName As String = String.Empty
        ''' <summary>
        ''' A numeric key code, which KeyCodeFormsKey casts directly to System.Windows.Forms.Keys.
        ''' </summary>
        Public KeyCode As Integer

        Public ReadOnly Property KeyCodeFormsKey() As System.Windows.Forms.Keys
            Get
                Dim ReturnValue As System.Windows.Forms.Keys = Keys.None
                ' Comparing an Integer with Nothing compares it with 0, so a key code of 0 yields
                ' Keys.None and any other number is cast as it is, even when Keys defines no name
                ' for it.
                If KeyCode <> Nothing Then
                    ReturnValue = KeyCode
                End If
                Return ReturnValue
            End Get
        End Property

        Public ALT As Boolean = False
        Public CONTROL As Boolean = False
        Public SHIFT As Boolean = False

        ''' <summary>
        ''' Builds the file form: the key code, then "|A", "|C" and "|S" in that fixed order for
        ''' each flag that is set. For example, KeyCode 65 with ALT and SHIFT gives "65|A|S".
        ''' </summary>
        Public Function GetEntryString() As String

            Try

                Dim Ret As String = KeyCode.ToString

                If ALT = True Then
                    Ret = Ret & "|A"
                End If

                If CONTROL = True Then
                    Ret = Ret & "|C"
                End If

                If SHIFT = True Then
                    Ret = Ret & "|S"
                End If

                Return Ret

            Catch ex As Exception

                Throw

            End Try

        End Function

        ''' <summary>
        ''' Parses the file form back into a new package, leaving this instance unchanged. For
        ''' example, "65|A|S" gives KeyCode 65 with ALT and SHIFT set and CONTROL clear, which is
        ''' the reverse of GetEntryString.
        ''' </summary>
        Public Function ConvertToPackage(ByVal SettingValue As String) As HotKeyPackage

            Try

                ' Only the text before the first "|" is taken as the key code; everything after it
                ' is examined for the modifier letters.
                Dim KeyCodeText As String = Split(SettingValue, "|", , CompareMethod.Binary)(0)

                Dim HK As New HotKeyPackage

                ' Integer.Parse throws on text that is not a whole number, and the Catch below
                ' rethrows that error to the loader.
                HK.KeyCode = Integer.Parse(KeyCodeText)

                ' The letters are searched case-sensitively across the whole string. A numeric
                ' code contains no letters, so only the flag parts can match, and the order of the
                ' flags does not matter.
                If SettingValue.Contains("A") Then
                    HK.ALT = True
                Else
                    HK.ALT = False
                End If

                If SettingValue.Contains("C") Then
                    HK.CONTROL = True
                Else
                    HK.CONTROL = False
                End If

                If SettingValue.Contains("S") Then
                    HK.SHIFT = True
                Else
                    HK.SHIFT = False
                End If

                Return HK

            Catch ex As Exception

                Throw

            End Try

        End Function

        ''' <summary>
        ''' Produces display text with the modifiers in Alt, Ctrl, Shift order followed by the key
        ''' name. For example, KeyCode 65 with ALT and SHIFT gives "ALT+SHIFT+A".
        ''' </summary>
        Public Overrides Function ToString() As String

            Try


                Dim str As New StringBuilder

                If Me.ALT = True Then
                    str.Append("ALT+")
                End If

                If Me.CONTROL = True Then
                    str.Append("CTRL+")
                End If

                If Me.SHIFT = True Then
                    str.Append("SHIFT+")
                End If

                ' For key codes that the Keys enumeration does not name, this shows the number
                ' instead.
                str.Append(Me.KeyCodeFormsKey.ToString())

                Return str.ToString()

            Catch ex As Exception

                ' If formatting fails, this falls back to the default type-name text instead of
                ' throwing.
                Return MyBase.ToString()

            End Try

        End Function

    End Class

#End Region

    ''' <summary>
    ''' Holds ten hot key packages that LoadPropertiesInto fills by name; the reflection copy skips
    ''' them because their field type is HotKeyPackage.
    ''' </summary>
    Public Class HotKeys

        ''' <summary>
        ''' LoadPropertiesInto upper-cases this name to choose the HotKeys section of the file.
        ''' </summary>
        Public ReadOnly Property Name() As String
            Get
                Return "HotKeys"
            End Get
        End Property

        Public ToggleAmbientWars As New HotKeyPackage
        Public ShowCarSpawner As New HotKeyPackage
        Public ShowSaveMenu As New HotKeyPackage
        Public AccelerateVehicle As New HotKeyPackage
        Public DumpVector As New HotKeyPackage
        Public UnlockAllIslands As New HotKeyPackage
        Public TogglePlayerAssist As New HotKeyPackage
        Public InGameEditor As New HotKeyPackage
        Public RecruitNearbyPed As New HotKeyPackage
        Public RecruitsDispose As New HotKeyPackage

    End Class

    ''' <summary>
    ''' Settings filled from the first section whose header contains SPAWNER; the values declared
    ''' here apply when the file omits a key.
    ''' </summary>
    Public Class CarSpawner

        Public ReadOnly Property Name() As String
            Get
                Return "CarSpawner"
            End Get
        End Property

        Public SpawnToGround As Boolean = False
        Public UseHelmets As Boolean = True

    End Class

    ''' <summary>
    ''' Settings filled from the first section whose header contains PERFORMANCE; any key the file
    ''' omits keeps the default declared here.
    ''' </summary>
    Public Class Performance

        Public ReadOnly Property Name() As String
            Get
                Return "Performance"
            End Get
        End Property

        Public UseLowPriorityThreads As Boolean = True
        Public UseBackgroundThreads As Boolean = True

        Public UseThreadWait As Boolean = True
        Public ThreadWait As Integer = 250
        Public UseNativeObjectChecks As Boolean = False


        Public ThreadWaitFine As Integer = 100
        Public UseOnScreenChecks As Boolean = True

    End Class

    ''' <summary>
    ''' Settings filled from the first section whose header contains ASSIST. Each public field is
    ''' matched by exact name, and the defaults declared here stay in place for keys the file omits.
    ''' </summary>
    Public Class PlayerAssist

        Public ReadOnly Property Name() As String
            Get
                Return "PlayerAssist"
            End Get
        End Property

        Public Enabled As Boolean = True
        Public UseFileLog As Boolean = False
        Public UseConsoleLog As Boolean = False

        Public TickRate As Integer = 8000

        Public Invulnerable As Boolean = True
        Public InvulnerableFromBullets As Boolean = True
        Public InvulnerableFromFire As Boolean = True
        Public InvulnerableFromExplosions As Boolean = True
        Public InvulnerableFromFalling As Boolean = True
        Public InvulnerableFromMelee As Boolean = True

        Public InvulnerableCar As Boolean = False
        Public InvulnerableCarFromBullets As Boolean = True
        Public InvulnerableCarFromFire As Boolean = True
        Public InvulnerableCarFromExplosions As Boolean = True
        Public InvulnerableCarFromCollisions As Boolean = True
        Public InvulnerableCarFromMelee As Boolean = True

        Public RefreshArmorOnTick As Boolean = True
        Public RefreshHealthOnTick As Boolean = True
        Public RefreshAmmoOnTick As Boolean = True

        Public HighSpeedRefresh As Boolean = False
        Public HighSpeedRefreshRate As Integer = 50

        Public RefreshArmorAmount As Integer = 10
        Public RefreshHealthAmount As Integer = 20
        Public RefreshAmmoAmount As Integer = 10
        Public RefreshAmmoInClipAmount As Integer = 50

        Public AutoRepairVehicle As Boolean = True
        Public AutoRepairThreshold As Integer = 444
        Public AutoRepairForceIfBurningMotor As Boolean = True
        Public AutoRepairForceIfBurningTank As Boolean = True
        Public ClearWantedLevelOnTick As Boolean = True
        Public MaxWantedLevel As Integer = 6

        ''' <summary>
        ''' This String field receives the file value unchanged, with no parsing.
        ''' </summary>
        Public SpawnableCarsListFile As String = "AW.Models.SpawnableCars.2010.Txt"
        Public SpawnableCarsWarpToDriverSeat As Boolean = True
        Public SpawnableCarsReplaceLast As Boolean = True
        Public SpawnableCarsAutoSortList As Boolean = False

        Public Armor As Integer = 100
        Public Health As Integer = 100

        Public WillFlyThroughWindscreen As Boolean = False
        Public CanBeDraggedOutOfVehicle As Boolean = False

        ''' <summary>
        ''' Single fields are read with Single.Parse and therefore follow the current culture's
        ''' number format.
        ''' </summary>
        Public PedDensityNormal As Single = 1
        Public PedDensityBoost As Single = 5
        Public NeverTired As Boolean = True

        Public RemoveWindowsOnRepair As Boolean = True
        Public AutoRepairBurstTires As Boolean = True

#Region "RECRUITS"

#Region "GANG"

        Public RecruitsMax As Integer = 3
        Public RecruitsGetPlayerBenefits As Boolean = True
        Public RecruitingSkipCops As Boolean = True

        Public RecruitingUseHonk As Boolean = True

#End Region

#Region "SQUAD"

        Public RecruitsMaxBlockTime As Integer = 8000
        Public RecruitSenseRange As Single = 100
        Public RecruitsMatchSeats As Boolean = True

#End Region

#End Region

    End Class

    ''' <summary>
    ''' Shared thug settings read from the TYPES section and attached to CarCrews, StreetThugs and
    ''' Mayhem. Its Integer, Single, Boolean and String fields can be set from the file.
    ''' </summary>
    Public Class AllThugs

        Public ReadOnly Property Name() As String
            Get
                Return "AllThugs"
            End Get
        End Property



        ''' <summary>
        ''' This is a list, so the loader never fills it from the file.
        ''' </summary>
        Public ThugModels As New List(Of String)

        Public MaxArmorMin As Integer = 25
        Public MaxArmorMax As Integer = 75

        Public MaxHealthMin As Integer = 75
        Public MaxHealthMax As Integer = 100

        Public AmmoMin As Integer = 1000
        Public AmmoMax As Integer = 15000



        Public MoneyMin As Integer = 5
        Public MoneyMax As Integer = 125

        Public AccuracyMin As Integer = 2
        Public AccuracyMax As Integer = 70

#Region "WEAPONS"

        Public WeaponMaxChanceAssaultRifle_AK47 As Integer = 6
        Public WeaponMaxChanceAssaultRifle_M4 As Integer = 25
        Public WeaponMaxChanceBarettaShotgun As Integer = 15
        Public WeaponMaxChanceBaseballBat As Integer = 50
        Public WeaponMaxChanceBasicShotgun As Integer = 25
        Public WeaponMaxChanceBasicSniperRifle As Integer = 50
        Public WeaponMaxChanceDesertEagle As Integer = 15
        Public WeaponMaxChanceGlock As Integer = 25
        Public WeaponMaxChanceGrenades As Integer = 25
        Public WeaponMaxChanceKnife As Integer = 50
        Public WeaponMaxChanceMolotovCocktails As Integer = 4
        Public WeaponMaxChanceMP5 As Integer = 15
        Public WeaponMaxChanceRocketLauncher As Integer = 2000
        Public WeaponMaxChanceSniperRifle_M40A1 As Integer = 25
        Public WeaponMaxChanceUzi As Integer = 15

#End Region

        Public BlipScaleCar As Single = 0.5
        Public BlipScaleLeader As Single = 0.25
        Public BlipScaleMember As Single = 0.156

        Public AutoSleepDuringMissions As Boolean = True

        Public MaxChanceHatesPayer As Integer = 3

        Public MaxSenseRange As Single = 120

        Public ThugModelsFile As String = "AW.Models.Thugs.2010.Txt"

        Public MaxChanceWantedByPolice As Integer = 5

        Public NothingButFists As Boolean = False
        Public NothingButMelee As Boolean = False

        Public RageMode As Integer = 1

    End Class

    ''' <summary>
    ''' Settings filled from the first section whose header contains CREWS. The shared AllThugs is
    ''' then assigned through the property, replacing the default instance.
    ''' </summary>
    Public Class CarCrews

        Public ReadOnly Property Name() As String
            Get
                Return "CarCrews"
            End Get
        End Property


        ''' <summary>
        ''' Friend, so GetFields does not return it and the file cannot write it directly; it
        ''' changes only through the AllThugs property.
        ''' </summary>
        Friend _AllThugs As New AWP.AllThugs

        ''' <summary>
        ''' Reading and writing this property goes straight to _AllThugs, so whatever object the
        ''' loader assigns is the one later callers see.
        ''' </summary>
        Public Property AllThugs() As AWP.AllThugs
            Get
                Return _AllThugs
            End Get
            Set(ByVal value As AWP.AllThugs)
                _AllThugs = value
            End Set
        End Property

        ''' <summary>
        ''' These lists are skipped by the reflection copy, so the loader leaves them empty.
        ''' </summary>
        Public CrewCarExclusions As New List(Of String)
        Public CrewCarAcceptableCars As New List(Of String)

        Public Enabled As Boolean = True
        Public UseFileLog As Boolean = False
        Public UseConsoleLog As Boolean = False
        Public CreateBlips As Boolean = False

        Public TickRate As Integer = 6543

        Public CrewCarExclusionsFile As String = "AW.Models.CarCrewsExclusions.2010.Txt"
        Public CrewCarAcceptableCarsFile As String = "AW.Models.SpawnableCars.2010.Txt"

        Public MaxCarCrewRetentionDistance As Integer = 130
        Public MaxChanceCarCrewCreated As Integer = 1
        Public MaxCarCrews As Integer = 6
        Public MaxCarCrewMembers As Integer = 3
        Public MaxCarCrewsPerTick As Integer = 3
        Public MaxCarCrewLeaderTargetPollRadius As Integer = 25
        Public MinCarCrewPollRadius As Integer = 55
        Public MaxCarCrewPollRadius As Integer = 105
        Public MaxChanceCrewMemberHasDriveByWeapon As Integer = 2

        Public MaxChanceOfRogue As Integer = 2
        Public MaxChanceAbandonedCarGasLeak As Integer = 10
        Public MaxChanceAbandonedCarOverHeat As Integer = 4
        Public EngineQualityMin As Integer = 100
        Public EngineQualityMax As Integer = 1000
        Public MaxChanceOldTires As Integer = 4

        Public MaxChanceSoloLeader As Integer = 6

        Public PedScooperFlexible As Boolean = True
        Public PedScooperMaxRadius As Integer = 200
        Public PedScooperMaxCache As Integer = 30

        Public PreferMoreSeats As Boolean = True

        Public MaxCarCrewPollRadiusOptimized As Integer = 35

    End Class

    ''' <summary>
    ''' Settings filled from the first section whose header contains STREET, after which the shared
    ''' AllThugs is assigned.
    ''' </summary>
    Public Class StreetThugs

        Public ReadOnly Property Name() As String
            Get
                Return "StreetThugs"
            End Get
        End Property

        Friend _AllThugs As New AWP.AllThugs

        Public Property AllThugs() As AWP.AllThugs
            Get
                Return _AllThugs
            End Get
            Set(ByVal value As AWP.AllThugs)
                _AllThugs = value
            End Set
        End Property

        Public Enabled As Boolean = True
        Public UseFileLog As Boolean = False
        Public UseConsoleLog As Boolean = False
        Public CreateBlips As Boolean = False

        'Max street thugs that can exist at a given time
        Public MaxStreetThugCanExist As Integer = 16
        Public MaxChanceStreetThugCreated As Integer = 3
        Public MinStreetThugSpawnDistance As Integer = 55
        Public MaxStreetThugSpawnDistance As Integer = 130
        Public MaxStreetThugRetentionDistance As Integer = 150

        Public TickRate As Integer = 5432
        Public MaxStreetThugPerTick As Integer = 3
        Public CustomTaskMinTime As Integer = 5
        Public CustomTaskMaxTime As Integer = 5
        Public CustomTaskMaxChance As Integer = 3
        Public CustomTaskMinHealthDrop As Integer = 20
        'INFO: Chance the ped will try to steal cars for transportation
        Public MaxChanceStealsCars As Integer = 4

        Public MaxStreetThugSpawnDistanceOptimized As Integer = 50

    End Class

    ''' <summary>
    ''' Settings filled from the first section whose header contains MAYHEM, after which the shared
    ''' AllThugs is assigned.
    ''' </summary>
    Public Class Mayhem

        Public ReadOnly Property Name() As String
            Get
                Return "Mayhem"
            End Get
        End Property


        Friend _AllThugs As New AWP.AllThugs

        Public Property AllThugs() As AWP.AllThugs
            Get
                Return _AllThugs
            End Get
            Set(ByVal value As AWP.AllThugs)
                _AllThugs = value
            End Set
        End Property

        ''' <summary>
        ''' As list fields, these are never filled by LoadPropertiesInto.
        ''' </summary>
        Public MayhemCarExclusions As New List(Of String)
        Public MayhemAcceptableCars As New List(Of String)
        Public Enabled As Boolean = True
        Public UseFileLog As Boolean = False
        Public UseConsoleLog As Boolean = False
        Public CreateBlips As Boolean = False

        Public TickRate As Integer = 7000

        Public MaxChanceExtraMayhem As Integer = 1
        Public MaxMayhemPerTick As Integer = 5
        Public MaxMayhemTotalActiveAllowed As Integer = 5
        Public MinDistanceExtraMayhem As Integer = 32
        Public MaxDistanceExtraMayhem As Integer = 155
        Public MayhemMinVerticalForce As Integer = 1
        Public MayhemMaxVerticalForce As Integer = 5
        Public MaxChancePedExplosion As Integer = 3
        Public MayhemCarExclusionsFile As String = "AW.Models.MayhemExclusions.2010.Txt"
        Public MayhemAcceptableCarsFile As String = "AW.Models.SpawnableCars.2010.Txt"

#Region "Vehicle Status"

        Public MaxChanceEngineFire As Integer = 10
        Public MaxChanceGasTankFire As Integer = 20

#End Region

    End Class

    ''' <summary>
    ''' Settings filled from the first section whose header contains POLICE.
    ''' </summary>
    Public Class Police

        Public ReadOnly Property Name() As String
            Get
                Return "Police"
            End Get
        End Property

        Public ClearLCPD As Boolean = False
        Public ClearLCPDRadius As Single = 1000

    End Class


    ''' <summary>
    ''' Settings filled from the first section whose header contains DEBUG. Inside AWP this name
    ''' refers to this class.
    ''' </summary>
    Public Class Debug

        Public ReadOnly Property Name() As String
            Get
                Return "Debug"
            End Get
        End Property

        Public UseTaskSequences As Boolean = True

        Public MonitorReservesCorp As Boolean = False
        Public DumpDebug As Boolean = False


    End Class

    ''' <summary>
    ''' Settings filled from the first section whose header contains HUB, matched anywhere in the
    ''' header text.
    ''' </summary>
    Public Class HUB

        Public ReadOnly Property Name() As String
            Get
                Return "HUB"
            End Get
        End Property

        Public TickRate As Integer = 7000

    End Class

End Class
