Imports System.IO
Imports System.Reflection
Imports System.Reflection.Metadata
Imports System.Reflection.PortableExecutable
Imports System.Resources
Imports System.Text.RegularExpressions
Imports System.Xml.Linq
Imports Xunit

''' <summary>
''' WPF does not run here, so these read the program's XAML, code and build output, and fail where
''' a job would break at run time though the build passes.
''' </summary>
Public Class ProjectFilesTests
    ''' <summary>
    ''' Both paths come from assembly metadata, so the tests read the sources and the build output
    ''' wherever the build put them; they are read once, when the class is first used.
    ''' </summary>
    Shared ReadOnly Src As String = Meta("SourceDir")
    Shared ReadOnly Output As String = Meta("OutputDir")

    ''' <summary>
    ''' What a code-behind calls Resources on, other than itself, and the XAML that declares them.
    ''' </summary>
    Shared ReadOnly ResourceOwners As New Dictionary(Of String, String) From {
        {"Camera", "usrCtrlCamera.xaml"},
        {"Application.Current", "Application.xaml"},
        {"wndFullscreenAnimation1", "wndFullscreenAnimation.xaml"}}

    ''' <summary>
    ''' First throws when no attribute has the key, so a missing SourceDir or OutputDir stops every
    ''' test while the shared fields are being set up.
    ''' </summary>
    Shared Function Meta(key As String) As String
        Return GetType(ProjectFilesTests).Assembly.GetCustomAttributes(Of AssemblyMetadataAttribute)().First(Function(a) a.Key = key).Value
    End Function

    ''' <summary>
    ''' Only the top level of Src is searched, and the full paths come back, each ending in
    ''' .xaml.vb.
    ''' </summary>
    Shared Function CodeBehinds() As String()
        Return Directory.GetFiles(Src, "*.xaml.vb")
    End Function

    ''' <summary>
    ''' Callers pass the code-behind's name without its last extension, so pgeGame.xaml.vb leads
    ''' here to pgeGame.xaml.
    ''' </summary>
    Shared Function Xaml(file As String) As XDocument
        Return XDocument.Load(Path.Combine(Src, file))
    End Function

    ''' <summary>
    ''' Matching on the local name lets x:Key and x:Name count as Key and Name, whatever namespace
    ''' prefix the XAML uses.
    ''' </summary>
    Shared Function AttributeValues(doc As XDocument, localName As String) As IEnumerable(Of String)
        Return doc.Descendants().Attributes().Where(Function(a) a.Name.LocalName = localName).Select(Function(a) a.Value)
    End Function

    ''' <summary>
    ''' The names in one .resources file that the built program embeds.
    ''' </summary>
    Shared Function EmbeddedNames(resourcesName As String) As HashSet(Of String)
        ' An empty set comes back when the executable has no resource of that name.
        Dim names As New HashSet(Of String)
        Using pe As New PEReader(File.OpenRead(Path.Combine(Output, "FNAW.exe")))
            Dim md = pe.GetMetadataReader()
            For Each handle In md.ManifestResources
                Dim res = md.GetManifestResource(handle)
                If md.GetString(res.Name) <> resourcesName Then Continue For
                ' Each manifest resource's Offset counts from the start of the CLI header's
                ' resources directory, where a 4-byte length is followed by that many bytes of the
                ' .resources file.
                Dim blob = pe.GetSectionData(pe.PEHeaders.CorHeader.ResourcesDirectory.RelativeVirtualAddress).GetReader()
                blob.Offset = CInt(res.Offset)
                Using reader As New ResourceReader(New MemoryStream(blob.ReadBytes(blob.ReadInt32())))
                    Dim entries = reader.GetEnumerator()
                    While entries.MoveNext()
                        names.Add(CStr(entries.Key))
                    End While
                End Using
            Next
        End Using
        Return names
    End Function

    <Fact>
    Sub Resources_begun_stopped_or_merged_by_key_are_declared_where_the_class_loads_them()
        Dim missing As New List(Of String)
        For Each file In CodeBehinds()
            Dim own = Path.GetFileNameWithoutExtension(file)
            ' Group 1 is an optional owner such as Camera or Application.Current, group 2 the key,
            ' and groups 3 and 4 the bounds of a random suffix.
            For Each m As Match In Regex.Matches(IO.File.ReadAllText(file), "(?:(\w+(?:\.Current)?)\.)?Resources\(""(\w+)""\)(?:\s*&\s*New Random\(\)\.Next\((\d+),\s*(\d+)\))?")
                ' With no owner the key belongs to the class's own XAML; an owner prefix that
                ' ResourceOwners lacks makes the indexer throw and fails the test.
                Dim owner = If(m.Groups(1).Success, ResourceOwners(m.Groups(1).Value), own)
                Dim keys = AttributeValues(Xaml(owner), "Key").ToHashSet()
                ' Random.Next excludes its upper bound, so a key Jump joined to New
                ' Random().Next(1, 4) asks for Jump1, Jump2 and Jump3, which is what Range(1, 3)
                ' builds.
                Dim wanted = If(m.Groups(3).Success,
                    Enumerable.Range(CInt(m.Groups(3).Value), CInt(m.Groups(4).Value) - CInt(m.Groups(3).Value)).Select(Function(i) m.Groups(2).Value & i),
                    {m.Groups(2).Value})
                missing.AddRange(wanted.Where(Function(k) Not keys.Contains(k)).Select(Function(k) owner & ": " & k))
            Next
        Next
        Assert.Empty(missing)
    End Sub

    <Fact>
    Sub Mute_dictionary_mutes_every_MediaElement()
        ' Single throws unless exactly one element has the key Mute, and only one of its child
        ' Styles may target MediaElement, named as plain text rather than through x:Type.
        Dim mute = Xaml("Application.xaml").Descendants().Single(Function(e) e.Attributes().Any(Function(a) a.Name.LocalName = "Key" AndAlso a.Value = "Mute"))
        Dim style = mute.Elements().Single(Function(e) e.Name.LocalName = "Style" AndAlso CStr(e.Attribute("TargetType")) = "MediaElement")
        Assert.Contains(style.Elements(), Function(s) CStr(s.Attribute("Property")) = "IsMuted" AndAlso CStr(s.Attribute("Value")) = "True")
    End Sub

    <Fact>
    Sub Handlers_that_no_code_joins_are_wired_in_their_xaml_and_the_others_are_not()
        Dim faults As New List(Of String)
        For Each file In CodeBehinds()
            Dim code = IO.File.ReadAllText(file)
            Dim page = Path.GetFileNameWithoutExtension(file)
            ' Every attribute value in the page's XAML counts as wiring, so a handler name that
            ' appears as any value is taken as joined there.
            Dim wired = Xaml(page).Descendants().Attributes().Select(Function(a) a.Value).ToHashSet()
            ' Group 2 takes the rest of the declaration line, where a Handles clause would sit.
            For Each m As Match In Regex.Matches(code, "Sub (\w+)\((?:ByVal )?sender As [\w.]+, (?:ByVal )?e As [\w.()]+\)(.*)")
                Dim name = m.Groups(1).Value
                Dim joined = m.Groups(2).Value.Contains("Handles ") OrElse code.Contains("AddressOf " & name)
                If page = "pgeGame.xaml" AndAlso name = "Button_Click" Then Continue For
                ' A fault is recorded when both sides agree: joined in code and wired in XAML
                ' means the handler runs twice, and neither means it never runs.
                If joined = wired.Contains(name) Then faults.Add(page & ": " & name & If(joined, " is joined twice", " is joined to nothing"))
            Next
        Next
        Assert.Empty(faults)
    End Sub

    <Fact>
    Sub Timers_given_a_tick_handler_are_started()
        ' Each file is checked on its own, so a timer whose Tick is added in one file needs a
        ' Start() call in that same file's text.
        For Each file In Directory.GetFiles(Src, "*.vb")
            Dim code = IO.File.ReadAllText(file)
            For Each m As Match In Regex.Matches(code, "AddHandler (\w+)\.Tick")
                Assert.True(code.Contains(m.Groups(1).Value & ".Start()"), Path.GetFileName(file) & ": " & m.Groups(1).Value & " is never started")
            Next
        Next
    End Sub

    <Fact>
    Sub Pages_that_take_keys_focus_an_element_of_their_own()
        For Each file In CodeBehinds()
            Dim root = Xaml(Path.GetFileNameWithoutExtension(file)).Root
            ' Only Page roots with a PreviewKeyDown handler are checked; their code-behind must
            ' call Focus() on some element, so that keyboard input is routed through the page.
            If root.Name.LocalName <> "Page" OrElse root.Attribute("PreviewKeyDown") Is Nothing Then Continue For
            Assert.Matches("\w+\.Focus\(\)", IO.File.ReadAllText(file))
        Next
    End Sub

    <Fact>
    Sub Game_page_starts_with_the_camera_closed_the_angels_away_and_the_loading_screen_up()
        ' ToDictionary throws if two elements share a name, and attr gives Nothing when the
        ' attribute is absent, since CStr of a missing XAttribute is Nothing.
        Dim byName = Xaml("pgeGame.xaml").Descendants().Where(Function(e) e.Attributes().Any(Function(a) a.Name.LocalName = "Name")).
            ToDictionary(Function(e) e.Attributes().First(Function(a) a.Name.LocalName = "Name").Value)
        Dim attr = Function(name As String, attribute As String) CStr(byName(name).Attribute(attribute))
        Assert.Equal("0", attr("Camera", "Opacity"))
        Assert.Equal("False", attr("Camera", "IsHitTestVisible"))
        For Each hidden In {"imgLeftWindowAngel", "imgRightWindowAngel", "imgAngelLeft", "imgAngelRight", "imgAngryAngelLeft", "imgAngryAngelRight", "imgJumpscareAngelLeft", "grdDebugPanel"}
            Assert.Equal("Hidden", attr(hidden, "Visibility"))
        Next
        ' grdLoading must carry no Visibility, so it shows at its default; txtStats needs a Text
        ' attribute that is present and empty, as Nothing would not equal the empty string.
        Assert.Null(attr("grdLoading", "Visibility"))
        Assert.Equal("", attr("txtStats", "Text"))
        Assert.Equal("True", attr("btnEsc", "IsCancel"))
    End Sub

    <Fact>
    Sub Storyboards_leave_alone_the_visibility_the_game_code_sets()
        Dim code = IO.File.ReadAllText(Path.Combine(Src, "pgeGame.xaml.vb"))
        ' Code and storyboards are compared as Name.Property strings, such as
        ' imgAngelLeft.Visibility from both sides.
        Dim codeSets = Regex.Matches(code, "(\w+)\.(Visibility|IsEnabled) = ").Select(Function(m) m.Groups(1).Value & "." & m.Groups(2).Value).ToHashSet()
        Dim animated = Xaml("pgeGame.xaml").Descendants().Where(Function(e) e.Attribute("Storyboard.TargetName") IsNot Nothing).
            Select(Function(e) CStr(e.Attribute("Storyboard.TargetName")) & "." & CStr(e.Attribute("Storyboard.TargetProperty")))
        ' An animated value takes precedence over a local value, so any overlap here would
        ' override what the code sets.
        Assert.Empty(animated.Where(Function(a) codeSets.Contains(a)))
    End Sub

    <Fact>
    Sub Files_the_code_loads_ship_beside_the_program()
        Dim missing As New List(Of String)
        For Each file In Directory.GetFiles(Src, "*.vb")
            ' Group 1 leaves out any leading backslash, which keeps Path.Combine from treating the
            ' path as rooted and ignoring Output; groups 2 to 4 catch a random number between a
            ' prefix and a suffix.
            For Each m As Match In Regex.Matches(IO.File.ReadAllText(file), """\\?(Assets(?:[\\/][^""]*)?)""(?:\s*&\s*New Random\(\)\.Next\((\d+),\s*(\d+)\)\s*&\s*""([^""]*)"")?")
                Dim relative = m.Groups(1).Value.Replace("\", "/")
                If m.Groups(2).Success Then
                    ' The loop stops one below the upper bound as Random.Next does, so a prefix
                    ' step joined to New Random().Next(1, 3) and the suffix .wav checks step1.wav
                    ' and step2.wav.
                    For i = CInt(m.Groups(2).Value) To CInt(m.Groups(3).Value) - 1
                        If Not IO.File.Exists(Path.Combine(Output, relative & i & m.Groups(4).Value)) Then missing.Add(relative & i & m.Groups(4).Value)
                    Next
                ElseIf Path.HasExtension(relative) Then
                    ' A path with an extension names one file; without one it names a folder that
                    ' must hold at least one file at its top level.
                    If Not IO.File.Exists(Path.Combine(Output, relative)) Then missing.Add(relative)
                ElseIf Not Directory.Exists(Path.Combine(Output, relative)) OrElse Not Directory.EnumerateFiles(Path.Combine(Output, relative)).Any() Then
                    ' The loading screen waits for the files of each folder it counts.
                    missing.Add(relative & "/ (no files)")
                End If
            Next
        Next
        Assert.Empty(missing)
    End Sub

    <Fact>
    Sub Xaml_sources_are_where_the_program_finds_them()
        ' The WPF build embeds compiled XAML and Resource items in FNAW.g.resources.
        Dim embedded = EmbeddedNames("FNAW.g.resources")
        Dim missing As New List(Of String)
        For Each file In Directory.GetFiles(Src, "*.xaml")
            Dim doc = XDocument.Load(file)
            ' Without a code-behind the code text is empty, so only storyboard targets count as
            ' use.
            Dim code = If(IO.File.Exists(file & ".vb"), IO.File.ReadAllText(file & ".vb"), "")
            Dim animated = AttributeValues(doc, "Storyboard.TargetName").ToHashSet()
            ' An Image or MediaElement that is played or animated needs a Source, in its XAML or set by the code.
            For Each element In doc.Descendants().Where(Function(e) (e.Name.LocalName = "Image" OrElse e.Name.LocalName = "MediaElement") AndAlso e.Attribute("Source") Is Nothing)
                Dim name = element.Attributes().FirstOrDefault(Function(a) a.Name.LocalName = "Name")?.Value
                ' Elements without a Name are skipped, since neither the code nor a storyboard can
                ' reach them.
                If name IsNot Nothing AndAlso (code.Contains(name & ".Play()") OrElse animated.Contains(name)) AndAlso Not code.Contains(name & ".Source = ") Then missing.Add(Path.GetFileName(file) & ": " & name & " has no Source")
            Next
            For Each element In doc.Descendants().Where(Function(e) e.Attribute("Source") IsNot Nothing)
                ' Image sources are looked up in lowercase and without a leading slash, as the
                ' embedded names are compared; MediaElement sources are taken relative to the
                ' output folder.
                Dim source = CStr(element.Attribute("Source"))
                ' A MediaElement plays a file beside the program; an Image shows a picture embedded in it.
                Dim found = If(element.Name.LocalName = "MediaElement",
                    IO.File.Exists(Path.Combine(Output, source)),
                    embedded.Contains(source.TrimStart("/"c).ToLowerInvariant()))
                If Not found Then missing.Add(Path.GetFileName(file) & ": " & source)
            Next
        Next
        Assert.Empty(missing)
    End Sub

    <Fact>
    Sub Settings_dialog_finds_the_texts_its_designer_reads()
        Dim designer = IO.File.ReadAllText(Path.Combine(Src, "frmSettings.Designer.vb"))
        Dim embedded = EmbeddedNames("FNAW.frmSettings.resources")
        ' Each key the designer reads through GetString must be in the form's embedded .resources,
        ' or the lookup returns Nothing.
        For Each m As Match In Regex.Matches(designer, "resources\.GetString\(""([^""]+)""\)")
            Assert.Contains(m.Groups(1).Value, embedded)
        Next
    End Sub
End Class
