''' <summary>
''' Drives the real Form1, shown so that its Load runs. Its private members are
''' reached by reflection, so that the form's code stays as written.
''' </summary>
<TestFixture>
Public Class Form1Tests

    ''' <summary>
    ''' work is a fresh folder under the temp path for each test, and settings is its config
    ''' subfolder, which the form's settings land under through XDG_CONFIG_HOME.
    ''' </summary>
    Private work, settings As String
    ''' <summary>
    ''' Holds every form made by Started, so TearDown can dispose each one, including forms whose
    ''' only use is to read their width after a second start.
    ''' </summary>
    Private forms As New List(Of Form1)

    <SetUp>
    Public Sub SetUp()
        ' GetRandomFileName gives each test its own folder, so files written by one test never
        ' appear in another's.
        work = Path.Combine(Path.GetTempPath(), Path.GetRandomFileName())
        settings = Path.Combine(work, "config")
        Directory.CreateDirectory(settings)
        ' Mono takes ApplicationData from XDG_CONFIG_HOME.
        Environment.SetEnvironmentVariable("XDG_CONFIG_HOME", settings)
    End Sub

    <TearDown>
    Public Sub TearDown()
        ' The forms are disposed before the folder goes; Directory.Delete with True then removes
        ' work and everything under it.
        For Each form As Form1 In forms
            form.Dispose()
        Next
        forms.Clear()
        Directory.Delete(work, True)
    End Sub

    Private Function Started() As Form1
        Dim form As New Form1
        forms.Add(form)
        form.Show()
        Return form
    End Function

    ' A designer control (a property in Visual Basic) or a private field of form.
    Private Shared Function Member(ByVal form As Form1, ByVal name As String) As Object
        Dim flags As BindingFlags = BindingFlags.NonPublic Or BindingFlags.Instance
        ' A designer control declared WithEvents is a property in Visual Basic, so the property is
        ' tried first and a plain field second; a name matching neither makes GetField return
        ' Nothing and the call fail with a NullReferenceException.
        Dim p As PropertyInfo = GetType(Form1).GetProperty(name, flags)
        If p IsNot Nothing Then Return p.GetValue(form)
        Return GetType(Form1).GetField(name, flags).GetValue(form)
    End Function

    Private Shared Sub Run(ByVal form As Form1, ByVal method As String, ByVal ParamArray args() As Object)
        ' The ParamArray is passed on as Invoke's argument array, so runsingle receives the file
        ' path as its one argument.
        GetType(Form1).GetMethod(method, BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(form, args)
    End Sub

    ' Clicks form's named menu item or button. Each modal window that opens is answered with its
    ' button press, or closed when it has none. Returns their captions.
    Private Shared Function Clicked(ByVal form As Form1, ByVal name As String, ByVal press As String) As List(Of String)
        Dim seen As New List(Of String)
        ' A Windows Forms timer ticks on the UI thread's message loop, so it still fires while
        ' PerformClick is blocked inside a modal window's loop, and that is how the window gets
        ' answered.
        Dim closer As New Timer With {.Interval = 300}
        AddHandler closer.Tick, Sub()
                                    ' The list is copied first because closing or answering a
                                    ' window changes OpenForms during the loop.
                                    For Each open As Form In Application.OpenForms.Cast(Of Form).ToList()
                                        If open Is form Then Continue For
                                        seen.Add(open.Text)
                                        ' The first button whose text equals press exactly, such
                                        ' as "OK" or "Cancel"; a window with no such button is
                                        ' closed instead.
                                        Dim answer As Button = open.Controls.OfType(Of Button).FirstOrDefault(Function(b) b.Text = press)
                                        If answer Is Nothing Then open.Close() Else answer.PerformClick()
                                    Next
                                End Sub
        closer.Start()
        Try
            Member(form, name).PerformClick()
        Finally
            ' The timer is disposed once the click returns, so it cannot answer windows opened by
            ' a later click.
            closer.Dispose()
        End Try
        Return seen
    End Function

    ' Clicks form's named menu item or button and answers its folder dialog with folder.
    Private Shared Function ChoseFolder(ByVal form As Form1, ByVal name As String, ByVal folder As String) As List(Of String)
        ' The dialog is preset, so the OK press from Clicked returns folder as the chosen path.
        Member(form, "FolderBrowserDialog1").SelectedPath = folder
        Return Clicked(form, name, "OK")
    End Function

    ' A format 0 style: one track with the given events and an end of track, then a CASM chunk.
    Private Function Style(ByVal folder As String, ByVal name As String, ByVal ParamArray events() As Byte) As String
        Dim data As New List(Of Byte)(Text.Encoding.ASCII.GetBytes("MThd"))
        ' Header length 6, format 0, one track, and &H01E0 (480) ticks per quarter note.
        data.AddRange(New Byte() {0, 0, 0, 6, 0, 0, 0, 1, 1, &HE0})
        data.AddRange(Text.Encoding.ASCII.GetBytes("MTrk"))
        ' The length byte counts the events plus the 4 bytes of end of track, so a style holds at
        ' most 251 event bytes.
        data.AddRange(New Byte() {0, 0, 0, CByte(events.Length + 4)})
        data.AddRange(events)
        data.AddRange(New Byte() {0, &HFF, &H2F, 0})
        data.AddRange(Text.Encoding.ASCII.GetBytes("CASM"))
        ' A CASM chunk of length 2 after the track, which MidiSequence.Import does not read.
        data.AddRange(New Byte() {0, 0, 0, 2, 0, 0})
        Directory.CreateDirectory(folder)
        Dim file As String = Path.Combine(folder, name)
        IO.File.WriteAllBytes(file, data.ToArray())
        Return file
    End Function

    ''' <summary>
    ''' The tests expect these events to give the name prefix "3-4 096".
    ''' </summary>
    Private Shared ReadOnly ThreeFour96 As Byte() = {0, &HFF, &H58, 4, 3, 2, 24, 8, 0, &HFF, &H51, 3, &H9, &H89, &H68}

    <Test>
    Public Sub StartShowsTheInstructionsAndMenus()
        Dim form As Form1 = Started()
        Assert.AreEqual("Style Time and Tempo in Name ", form.Text)
        Assert.AreEqual({"File", "View", "Help"}, CType(Member(form, "MenuStrip1"), MenuStrip).Items.Cast(Of ToolStripItem).Select(Function(i) i.Text).ToArray())
        StringAssert.StartsWith("1. Select a single style file", Member(form, "Label1").Text)
        Assert.IsTrue(Member(form, "CheckBox1").Checked)
    End Sub

    <Test>
    Public Sub ChosenStylesAreCopiedUnderTheirTimeAndTempo()
        Dim form As Form1 = Started()
        Dim file As String = Style(Path.Combine(work, "in"), "name.sty", ThreeFour96)
        Dim out As String = Directory.CreateDirectory(Path.Combine(work, "out")).FullName
        Member(form, "OpenFileDialog1").FileName = file
        ' CheckBox1 starts checked, as the first test shows, so the style is copied: the original
        ' is still there afterwards.
        Clicked(form, "OpenFileToolStripMenuItem", "Open")
        ChoseFolder(form, "Button2", out)
        Assert.IsTrue(IO.File.Exists(Path.Combine(out, "3-4 096 name.sty")))
        Assert.IsTrue(IO.File.Exists(file))
        ' A file from another folder: the save folder dialog cancelled, then answered.
        Member(form, "OpenFileDialog1").FileName = Style(Path.Combine(work, "more"), "other.sty", ThreeFour96)
        Clicked(form, "OpenFileToolStripMenuItem", "Open")
        ' A cancelled save folder dialog writes nothing.
        Clicked(form, "Button2", "Cancel")
        Assert.IsFalse(IO.File.Exists(Path.Combine(out, "3-4 096 other.sty")))
        Clicked(form, "Button2", "OK")
        Assert.IsTrue(IO.File.Exists(Path.Combine(out, "3-4 096 other.sty")))
    End Sub

    <Test>
    Public Sub StyleWithoutMetaEventsIsNamedFourFour120()
        Dim form As Form1 = Started()
        ' Only a note on and a note off, with no time signature or tempo events, so the name falls
        ' back to 4-4 120.
        Dim file As String = Style(work, "plain.sty", 0, &H90, 60, 64, 96, &H80, 60, 64)
        Run(form, "runsingle", file)
        Assert.IsTrue(IO.File.Exists(Path.Combine(work, "4-4 120 plain.sty")))
    End Sub

    <Test>
    Public Sub FolderStylesAreMovedAndOtherFilesLeft()
        Dim form As Form1 = Started()
        Dim folder As String = Path.Combine(work, "in")
        Style(folder, "a.sty", ThreeFour96)
        ' The upper-case extension is still taken, because the extensions are compared lowercased,
        ' and the new name keeps its case.
        Style(folder, "b.PRS", ThreeFour96)
        Dim txt As String = Path.Combine(folder, "c.txt")
        IO.File.WriteAllText(txt, "text")
        ' Unchecked, the styles are moved rather than copied, so only c.txt stays in the folder.
        Member(form, "CheckBox1").Checked = False
        Dim out As String = Directory.CreateDirectory(Path.Combine(work, "out")).FullName
        ChoseFolder(form, "OpenFolderToolStripMenuItem", folder)
        ChoseFolder(form, "Button2", out)
        ' The lambda reads the folder again on each call and sorts the names, so the two checks
        ' compare in a fixed order.
        Dim names = Function() Directory.GetFiles(out).Select(AddressOf Path.GetFileName).OrderBy(Function(n) n).ToArray()
        Assert.AreEqual({"3-4 096 a.sty", "3-4 096 b.PRS"}, names())
        Assert.AreEqual({txt}, Directory.GetFiles(folder))
        ' Open Folder cancelled: the save folder, still in the dialog, is not taken in its place.
        Clicked(form, "OpenFolderToolStripMenuItem", "Cancel")
        ' Button2 is answered with OK, and the last window it raises is an Error box.
        Assert.AreEqual("Error", Clicked(form, "Button2", "OK").Last())
        Assert.AreEqual({"3-4 096 a.sty", "3-4 096 b.PRS"}, names())
    End Sub

    <Test>
    Public Sub InvalidStyleIsReportedAndLeftWhileOthersAreRenamed()
        Dim form As Form1 = Started()
        Dim folder As String = Path.Combine(work, "in")
        Style(folder, "good.sty", ThreeFour96)
        Dim bad As String = Path.Combine(folder, "bad.sty")
        IO.File.WriteAllText(bad, "not a MIDI file")
        ChoseFolder(form, "OpenFolderToolStripMenuItem", folder)
        ' The save folder dialog still holds folder from the previous pick, so the good style is
        ' renamed in place; the bad file raises a File error box and the run goes on.
        Assert.AreEqual({"Browse For Folder", "File error"}, Clicked(form, "Button2", "OK"))
        Assert.IsTrue(IO.File.Exists(Path.Combine(folder, "3-4 096 good.sty")))
        Assert.IsFalse(IO.File.Exists(Path.Combine(folder, "4-4 120 bad.sty")))
        Assert.AreEqual("not a MIDI file", IO.File.ReadAllText(bad))
    End Sub

    <Test>
    Public Sub SaveFolderWithNothingOpenedSaysNoFileSelected()
        Dim form As Form1 = Started()
        ' With nothing opened, answering the folder dialog is followed by an Error box.
        Assert.AreEqual("Error", ChoseFolder(form, "Button2", work).Last())
    End Sub

    <Test>
    Public Sub LargeViewIsSavedAndRestoredAtTheNextStart()
        Dim form As Form1 = Started()
        Dim normal As Integer = form.Width
        Member(form, "LargeToolStripMenuItem").PerformClick()
        Assert.Greater(form.Width, normal)
        ' The view step is written under a selverix folder in the settings folder, "1" for Large.
        Assert.AreEqual("1", IO.File.ReadAllText(Path.Combine(settings, "selverix", "StyleTimeAndTempoInNameUI.ini")))
        ' A second start reads that step back and opens at the same width.
        Assert.AreEqual(form.Width, Started().Width)
    End Sub

    <Test>
    Public Sub OlderSettingsFileIsMovedAndItsStepApplied()
        Dim normal As Integer = Started().Width
        Dim older As String = Path.Combine(settings, "MusicFinderFileManagerData.ini")
        ' A settings file from an older location at the settings root, holding step "2".
        IO.File.WriteAllText(older, "2")
        Dim form As Form1 = Started()
        Assert.IsFalse(IO.File.Exists(older))
        Assert.AreEqual("2", IO.File.ReadAllText(Path.Combine(settings, "selverix", "StyleTimeAndTempoInNameUI.ini")))
        Assert.Greater(form.Width, normal)
        ' An older file beside the current one: the program starts at the current step.
        IO.File.WriteAllText(older, "0")
        Assert.AreEqual(form.Width, Started().Width)
    End Sub

    <Test>
    Public Sub HelpFileLiesBesideTheProgram()
        Dim form As Form1 = Started()
        Dim chm As String = Path.Combine(Path.GetDirectoryName(GetType(Form1).Assembly.Location), Member(form, "HelpProvider1").HelpNamespace)
        ' A compiled HTML Help file begins with the signature "ITSF".
        Assert.AreEqual("ITSF", Text.Encoding.ASCII.GetString(IO.File.ReadAllBytes(chm), 0, 4))
    End Sub

    <Test>
    Public Sub ExitEndsTheProgram()
        Dim form As Form1 = Started()
        ' Button1 closes the form, and closing a shown, non-modal form disposes it.
        Member(form, "Button1").PerformClick()
        Assert.IsTrue(form.IsDisposed)
    End Sub
End Class
