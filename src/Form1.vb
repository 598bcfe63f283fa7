' Renames MIDI-based style files so that each name starts with the time signature and tempo read
' from the file, and lets the user scale the form in size steps. The user picks either several
' files or one folder, which sets gomode. The go button then asks for a save folder and hands each
' file to insertTandT, either directly or through the list that listfiles builds. insertTandT
' parses the file with the Midi library, builds the new name, and copies the file into the save
' folder, deleting the source unless CheckBox1 is ticked. The chosen size step is kept in an ini
' file under the user's application data folder and restored on load.
Imports Toub.Sound.Midi
Imports System.IO
Imports System.Reflection

Public Class Form1

    ''' <summary>
    ''' listfiles descends into subfolders only when this is True.
    ''' </summary>
    Private subdirs As Boolean
    ''' <summary>
    ''' gomode is "" until a pick succeeds, then "single" or "folder". sFolder is the source root
    ''' that insertTandT replaces with saveFolder in each output path.
    ''' </summary>
    Private gomode, gofile, sFolder, saveFolder As String
    Private multifiles() As String

    ''' <summary>
    ''' Paths collected by listfiles for a folder run; runfolder clears it before each run.
    ''' </summary>
    Private fillist As New ArrayList
    ''' <summary>
    ''' Current absolute scale of the form against its designed size: 1.0 for normal, and step_f
    ''' raised to n for size step n.
    ''' </summary>
    Private f As Single = 1.0

    Private step_f As Single

    ''' <summary>
    ''' Designed size, recorded before any scaling, so that mainScale can turn an absolute factor
    ''' into a relative one.
    ''' </summary>
    Private me_width, me_height As Integer

    Private userFileFolder As String = _
        System.Environment.GetFolderPath(Environment.SpecialFolder.ApplicationData) & _
        "\selverix"
    ''' <summary>
    ''' Holds the size step, an integer from 0 to 5, written by mainScale.
    ''' </summary>
    Private userFileName As String
    Private userFile As FileInfo

    Private hp As String = "http://www.selverix.example/yamaha/software/ttinname"
    Private mail As String = "mailto:info@selverix.example"
    Private copyright As String
    Private tech As String = "http://www.selverix.example/yamaha/articles/software_4.htm"

    Private Sub formLoad(ByVal sender As System.Object, ByVal e As _
System.EventArgs) Handles MyBase.Load
        me_width = Me.Width
        me_height = Me.Height
        Dim f1, f2 As Single
        ' step_f is the fifth root of how many times the form fits into the working area, using
        ' the smaller of the two ratios, so five steps at most fill the screen. For example,
        ' 1920/600 = 3.2 gives about 1.26 and 1040/500 = 2.08 gives about 1.16, so step_f is about
        ' 1.16 before the cap.
        f1 = Math.Pow(Screen.PrimaryScreen.WorkingArea.Width / Me.Width, 0.2)
        f2 = Math.Pow(Screen.PrimaryScreen.WorkingArea.Height / Me.Height, 0.2)
        If f1 > f2 Then
            step_f = f2
        Else
            step_f = f1
        End If
        ' The cap limits each step to about 14.8 percent growth, even on large screens.
        If step_f > 1.148 Then step_f = 1.148
        ' The folder must exist before mainScale writes the ini file into it.
        Dim di As DirectoryInfo = New DirectoryInfo(userFileFolder)
        If Not di.Exists Then
            di.Create()
        End If
        userFileName = userFileFolder & "\StyleTimeAndTempoInNameUI.ini"
        userFile = New FileInfo(userFileName)
        Dim tmpFileName As String = _
            System.Environment.GetFolderPath(Environment.SpecialFolder.ApplicationData) & _
            "\MusicFinderFileManagerData.ini"
        Dim tmpFile As FileInfo = New FileInfo(tmpFileName)
        ' A settings file found at the older location is moved to userFileName before it is read,
        ' unless a current one is already there.
        If tmpFile.Exists And Not File.Exists(userFileName) Then
            tmpFile.MoveTo(userFileName)
        End If
        If userFile.Exists Then
            Dim OpenFile As StreamReader = New StreamReader(userFileName, True)
            Dim l As String
            Dim sze As Integer
            ' Each line is read as a size step and the last one wins, with f set to step_f raised
            ' to it. With an empty file, sze stays 0 and f stays 1.0.
            Do While OpenFile.Peek <> -1
                l = OpenFile.ReadLine
                sze = CInt(l)
                f = CSng(Math.Pow(step_f, sze))
            Loop
            OpenFile.Close()
            ' mainScale writes the same step back and applies the scale.
            mainScale(f, sze)
        End If
        Dim copyrightAttributes() As Object = Assembly.GetExecutingAssembly.GetCustomAttributes(GetType(AssemblyCopyrightAttribute), False)
        If copyrightAttributes.Length = 0 Then
            copyright = "© Peter Holm"
        Else
            copyright = CType(copyrightAttributes(0), AssemblyCopyrightAttribute).Copyright
        End If
        Label1.Text = "1. Select a single style file; more style files or a folder containing style files." & vbCrLf & _
            "2. Press the 'Select Save Folder'-button. Renamed style goes automatically here!" & vbCrLf & vbCrLf & _
            "Time Signature and Tempo values are added to the style file name(s)."

    End Sub

    Private Sub ExitToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click, ExitToolStripMenuItem.Click
        Me.Dispose()
    End Sub

    Private Sub OpenFileToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OpenFileToolStripMenuItem.Click
        ' Resetting gomode means a cancelled dialog leaves no stale mode, so goButton then reports
        ' that no file was selected.
        gomode = ""
        OpenFileDialog1.Multiselect = True
        OpenFileDialog1.Filter = YamahaCommon.validStyleExtensions
        OpenFileDialog1.Title = "Open Style File(s)"

        If OpenFileDialog1.ShowDialog() = DialogResult.OK Then
            gomode = "single"
            multifiles = OpenFileDialog1.FileNames
            ' Clearing sFolder makes insertTandT take the source root from the first file's
            ' folder.
            sFolder = Nothing
        End If
        Button2.Enabled = True
    End Sub

    Private Sub OpenFolderToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OpenFolderToolStripMenuItem.Click
        gomode = ""
        subdirs = False

        ' The ShowNewFolderButton setting below takes effect the next time the dialog is shown.
        Dim chosen As DialogResult = FolderBrowserDialog1.ShowDialog()
        FolderBrowserDialog1.ShowNewFolderButton = False
        If chosen <> DialogResult.OK Then Return
        sFolder = FolderBrowserDialog1.SelectedPath
        If sFolder <> "" Then
            gomode = "folder"
            gofile = sFolder
            Button2.Enabled = True
        End If
    End Sub

    Private Sub goButton(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        ' The same folder dialog is reused to choose the destination. Cancelling keeps the picked
        ' files or folder for another try.
        Dim chosen As DialogResult = FolderBrowserDialog1.ShowDialog()
        FolderBrowserDialog1.ShowNewFolderButton = True
        If chosen <> DialogResult.OK Then Return
        saveFolder = FolderBrowserDialog1.SelectedPath
        If gomode = "single" Then
            Dim f As String
            For Each f In multifiles
                runsingle(f)
            Next
        ElseIf gomode = "folder" Then
            runfolder(gofile)
        Else
            MessageBox.Show("No File Selected", "Error")
            Return
        End If
    End Sub

    Private Sub runsingle(ByVal fname As String)
        ' Button2 stays disabled while the file is renamed.
        Button2.Enabled = False
        insertTandT(fname)
        Button2.Enabled = True

    End Sub

    Private Sub runfolder(ByVal sfolder As String)
        ' fillist is shared and listfiles only appends to it, so it must be emptied first.
        fillist.Clear()
        Button2.Enabled = False

        listfiles(sfolder)

        Dim f As Integer
        For f = 0 To fillist.Count - 1
            insertTandT(CStr(fillist.Item(f)))
        Next

        Button2.Enabled = True
    End Sub

    Private Sub listfiles(ByVal sfolder As String)
        Try
            Dim f As String
            For Each f In Directory.GetFiles(sfolder)
                ' The extension is the lowercased text after the last dot, e.g. "C:\a\Pop.STY"
                ' gives "sty", and it must be one of YamahaCommon.exts. A name without a dot
                ' yields the whole lowercased path.
                If CType(YamahaCommon.exts, IList).Contains(f.ToLower.Substring(f.LastIndexOf(".") + 1)) Then fillist.Add(f)
            Next
            If subdirs Then
                Dim s As String() = Directory.GetDirectories(sfolder)
                Dim f1 As Integer
                For f1 = 0 To s.Length - 1
                    ' Each subfolder path is rebuilt from the parent plus the subfolder's last
                    ' segment with its leading backslash, e.g. "C:\s" and "\Pop".
                    listfiles(sfolder & s(f1).Substring(s(f1).LastIndexOf("\")))
                Next
            End If
        Catch ex As Exception
            MessageBox.Show("Folder " & sfolder & " could not be read." & vbCrLf & ex.Message, "Folder error")
        End Try
    End Sub

    Private Sub insertTandT(ByVal fil As String)

        Dim bpmText As String
        Dim t1, bpm As Integer
        Dim tsFound, tempoFound As Boolean
        ' The defaults are 500000 microseconds per quarter note (120 bpm), numerator 4 and
        ' denominator exponent 2, i.e. 4/4.
        Dim myTempo As Integer = 500000
        Dim myNum As Integer = 4
        Dim myDenom As Integer = 2

        Dim seq As MidiSequence

        Dim outFile, outFolder As String

        Try 'to read the file as a midi sequence
            ' An unreadable file is reported and skipped, while the remaining files of the run
            ' continue.
            seq = MidiSequence.Import(fil)
        Catch
            MessageBox.Show("File " & fil & " contains invalid MIDI data." & vbCrLf & "Renaming this file is terminated.", "File error")
            Return
        End Try

        Dim trk0 As MidiTrack
        trk0 = seq.GetTracks()(0)

        ' Only track 0 is searched. The first TimeSignature and the first Tempo found are kept,
        ' and later changes are ignored.
        For t1 = 0 To trk0.Events.Count - 1
            Dim e As MidiEvent = trk0.Events.Item(t1)
            If TypeOf e Is TimeSignature Then
                If Not tsFound Then
                    Dim ts As TimeSignature = CType(e, TimeSignature)
                    myNum = ts.Numerator
                    myDenom = ts.Denominator
                    tsFound = True
                End If
            ElseIf TypeOf e Is Tempo Then
                If Not tempoFound Then
                    myTempo = CType(e, Tempo).Value
                    tempoFound = True
                End If
            End If
        Next t1

        ' Converts microseconds per quarter note to beats per minute, with CInt rounding: 500000
        ' gives 120, and 666667 gives 89.99, then 90, then "090". Tempos from 10 to 99 thus get
        ' three digits.
        bpm = CInt(60000000 / myTempo)
        bpmText = CStr(bpm)
        If bpm < 100 Then bpmText = "0" & bpm

        ' sFolder is set from the first file's folder, anew for each set of opened files.
        If sFolder Is Nothing Then
            ' sFolder is taken without its trailing separator.
            sFolder = fil.Substring(0, fil.LastIndexOf(Path.DirectorySeparatorChar))
        End If

        If saveFolder = "" Then
            saveFolder = sFolder
        End If

        ' Swapping the source root for saveFolder keeps any subfolder part. For example,
        ' "C:\in\a.sty" with saveFolder "D:\out" gives "D:\out\a.sty" and outFolder "D:\out\".
        outFile = fil.Replace(sFolder, saveFolder)
        outFolder = outFile.Substring(0, outFile.LastIndexOf(Path.DirectorySeparatorChar) + 1)

        ' The denominator is treated as a power-of-two exponent: 3/4 is stored as 3 and 2, giving
        ' "3-4 120 name.sty". Without a time signature, myDenom's default 2 gives 4/4.
        outFile = outFolder & myNum & "-" & Math.Pow(2, myDenom) & " " & bpmText & " " & outFile.Substring(outFile.LastIndexOf(Path.DirectorySeparatorChar) + 1)

        ' When saveFolder ends in a separator, as the drive root "D:\" does, the replace yields a
        ' doubled separator, which this collapses.
        outFile = outFile.Replace(Path.DirectorySeparatorChar & Path.DirectorySeparatorChar, Path.DirectorySeparatorChar)

        Dim outF As FileInfo = New FileInfo(outFile)
        ' CopyTo without overwrite throws when the target exists, so any old target is deleted
        ' first.
        If outF.Exists Then outF.Delete()

        Dim inF As FileInfo = New FileInfo(fil)
        inF.CopyTo(outFile)

        ' With CheckBox1 unticked, the source is deleted, so the copy acts as a move.
        If Not CheckBox1.Checked Then inF.Delete()

    End Sub

    Private Sub OnlineHelpToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OnlineHelpToolStripMenuItem.Click
        Process.Start(hp & "/help.htm")
    End Sub

    Private Sub HelpContentsToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles HelpContentsToolStripMenuItem.Click
        Help.ShowHelp(Me, HelpProvider1.HelpNamespace)

    End Sub

    Private Sub HelpSearchToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles HelpSearchToolStripMenuItem.Click
        Help.ShowHelp(Me, HelpProvider1.HelpNamespace, HelpNavigator.Find, "")

    End Sub

    Private Sub TechnicalHelpToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TechnicalHelpToolStripMenuItem.Click
        Process.Start(tech)
    End Sub

    Private Sub CheckForNewVersionToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckForNewVersionToolStripMenuItem.Click
        ' The running product version is passed as the URL fragment.
        Process.Start(hp & "/index.htm#" & Application.ProductVersion)
    End Sub

    Private Sub RegistrationToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RegistrationToolStripMenuItem.Click
        ' The current scale factor is passed so the dialog can match the form's size.
        Dim reg As New Regis(f)
        reg.ShowDialog(Me)
    End Sub

    Private Sub AboutToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AboutToolStripMenuItem.Click
        Dim ab As New About(Application.ProductVersion, copyright, mail, hp, f)
        ab.ShowDialog(Me)
    End Sub

    Private Sub NormalToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NormalToolStripMenuItem.Click
        ' Each size item sets f to step_f raised to its step number and passes that number, so
        ' mainScale can save it.
        f = 1.0
        mainScale(f, 0)

    End Sub

    Private Sub LargeToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles LargeToolStripMenuItem.Click
        f = 1.0 * step_f
        mainScale(f, 1)

    End Sub

    Private Sub LargerToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles LargerToolStripMenuItem.Click
        f = 1.0 * step_f * step_f
        mainScale(f, 2)

    End Sub

    Private Sub LargestToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles LargestToolStripMenuItem.Click
        f = 1.0 * step_f * step_f * step_f
        mainScale(f, 3)

    End Sub

    Private Sub EvenLargerToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles EvenLargerToolStripMenuItem.Click
        f = 1.0 * step_f * step_f * step_f * step_f
        mainScale(f, 4)

    End Sub

    Private Sub SuperLargeToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SuperLargeToolStripMenuItem.Click
        f = 1.0 * step_f * step_f * step_f * step_f * step_f
        mainScale(f, 5)

    End Sub

    Private Sub mainScale(ByVal f As Single, ByVal sze As Integer)
        ' The ini file is overwritten with the step number, which formLoad restores on the next
        ' start.
        Dim wr As StreamWriter = New StreamWriter(userFileName, False)
        wr.Write(sze)
        wr.Close()

        ' Me.Scale works relative to the current size, so the target is divided by the
        ' current-to-design ratio. With a design width of 600, a current width of 690 and a target
        ' of 1.0, s is about 0.87, which brings the width back to 600.
        Dim s As Single = f * me_width / Me.Width

        Me.Scale(New SizeF(s, s))
        ScaleUI(s)
    End Sub

    Private Sub ScaleUI(ByVal f As Single)
        Dim c As Control

        ' Me.Scale resizes and moves controls, and fonts here grow by the same relative factor.
        ' Only direct children of the form are visited, and bold is the only style carried over.
        For Each c In Me.Controls
            Dim fontName As String = c.Font.Name
            Dim fontSize As Single = c.Font.Size
            If c.Font.Bold Then
                c.Font = New Font(fontName, f * fontSize, FontStyle.Bold)
            Else
                c.Font = New Font(fontName, f * fontSize)
            End If

        Next
        ' Recentres the resized form in the primary screen's working area.
        Me.Left = CInt((Screen.PrimaryScreen.WorkingArea.Width - Me.Width) / 2)
        Me.Top = CInt((Screen.PrimaryScreen.WorkingArea.Height - Me.Height) / 2)
        Me.Refresh()
    End Sub
End Class
