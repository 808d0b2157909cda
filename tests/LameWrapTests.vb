''' <summary>
''' One test a job, through the program's own classes; the WAV input is written here and the MP3 is
''' made by the real /usr/bin/lame, under the X display that the README's test command starts.
''' </summary>
Public Class LameWrapTests

    Private Shared Function NewFolder() As String
        Dim dir = IO.Path.Combine(IO.Path.GetTempPath(), IO.Path.GetRandomFileName()) & IO.Path.DirectorySeparatorChar
        IO.Directory.CreateDirectory(dir)
        Return dir
    End Function

    ' A quarter second of a 16-bit mono 44.1 kHz sine.
    Private Shared Sub WriteWav(path As String)
        ' 11025 samples at 44100 Hz last a quarter second and take 22050 bytes, so the RIFF size
        ' is 36 + 22050 = 22086.
        Dim samples = 11025
        Using w As New IO.BinaryWriter(IO.File.Create(path))
            w.Write(Text.Encoding.ASCII.GetBytes("RIFF")) : w.Write(36 + samples * 2)
            w.Write(Text.Encoding.ASCII.GetBytes("WAVEfmt ")) : w.Write(16)
            ' The PCM tag is 1, with one channel at 44100 Hz, a byte rate of 44100 × 2 = 88200, a
            ' block align of 2 and 16 bits per sample.
            w.Write(CShort(1)) : w.Write(CShort(1)) : w.Write(44100) : w.Write(88200) : w.Write(CShort(2)) : w.Write(CShort(16))
            w.Write(Text.Encoding.ASCII.GetBytes("data")) : w.Write(samples * 2)
            For i = 0 To samples - 1
                ' An amplitude of 8000 stays well inside Int16, and one period of sin(i/20) is
                ' about 126 samples, near 350 Hz.
                w.Write(CShort(8000 * Math.Sin(i / 20.0)))
            Next
        End Using
    End Sub

    ' Starts LameWrap.exe the way a user does, from a folder that holds its Lame_wrap.dat.
    Private Shared Function RunProgram(dir As String, args As String) As Process
        ' Lame_wrap.dat holds three lines per preset: name, lame path and options. It is rewritten
        ' before every run.
        IO.File.WriteAllLines(dir & "Lame_wrap.dat", {"128kbps", "/usr/bin/lame", "-b 128"})
        Dim info As New ProcessStartInfo("mono", """" & GetType(frmMain).Assembly.Location & """ " & args)
        info.WorkingDirectory = dir
        info.UseShellExecute = False
        Return Process.Start(info)
    End Function

    ' The first four bytes of the MP3, once lame has written its first frame header.
    Private Shared Function FrameHeader(path As String) As Byte()
        ' Polls every 200 ms for up to 60 seconds, since the file can exist before lame has
        ' written four bytes.
        Dim limit = DateTime.Now.AddSeconds(60)
        Do While Not (IO.File.Exists(path) AndAlso New IO.FileInfo(path).Length >= 4)
            Assert.True(DateTime.Now < limit, path & " was not written")
            Threading.Thread.Sleep(200)
        Loop
        Dim data = IO.File.ReadAllBytes(path)
        ' An MPEG frame starts with 11 set sync bits: all of the first byte and the top three bits
        ' of the second.
        Assert.True(data(0) = &HFF AndAlso (data(1) And &HE0) = &HE0, path & " is not MP3 data")
        Return data.Take(4).ToArray()
    End Function

    ''' <summary>
    ''' Fills the three parallel lists with one preset and selects it, which the tests show copies
    ''' its options into txtOpt.
    ''' </summary>
    Private Shared Function OptionForm(presetOptions As String) As frmMain
        Dim f As New frmMain
        f.stPreset = New ArrayList From {"p"}
        f.stLamePath = New ArrayList From {"/usr/bin/lame"}
        f.stOption = New ArrayList From {presetOptions}
        f.cmbPreset.Items.Add("p")
        f.cmbPreset.SelectedIndex = 0
        Return f
    End Function

    <Fact>
    Public Sub PresetFileReadsBackInItsSlots()
        Dim dir = NewFolder()
        Dim lc As New common
        Dim p As New ArrayList, l As New ArrayList, o As New ArrayList
        ' The non-ASCII name checks the Shift_JIS encoding asserted below, and the empty strings
        ' check that blank slots survive a round trip.
        lc.WriteData(dir, New ArrayList From {"高音質", "b"}, New ArrayList From {"/usr/bin/lame", ""}, New ArrayList From {"", "-V 2"})
        lc.ReadData(dir, p, l, o)
        Assert.Equal(New Object() {"高音質", "b"}, p.ToArray())
        Assert.Equal(New Object() {"/usr/bin/lame", ""}, l.ToArray())
        Assert.Equal(New Object() {"", "-V 2"}, o.ToArray())
        Assert.Equal("高音質", IO.File.ReadAllLines(dir & "Lame_wrap.dat", Text.Encoding.GetEncoding("Shift_JIS"))(0))

        ' Lines go to name, path and option by position, so a fourth line starts a second preset.
        ' The counts 2, 1, 1 also show ReadData clears the lists, which already held two items
        ' each.
        IO.File.WriteAllLines(dir & "Lame_wrap.dat", {"a", "/usr/bin/lame", "-b 128", "b"})
        lc.ReadData(dir, p, l, o)
        Assert.Equal({2, 1, 1}, {p.Count, l.Count, o.Count})
    End Sub

    <Fact>
    Public Sub OptionLineFollowsCopyrightAndId3Fields()
        Dim f = OptionForm("-b 128")
        Assert.Equal("-b 128", f.txtOpt.Text)
        ' Title, year and track are typed in, but they show in the options only once chkID3 is
        ' checked.
        f.chkCopyRight.Checked = True
        f.txtTitle.Text = "Say ""Hi"""
        f.txtYear.Text = "2024"
        f.txtTrack.Text = "3"
        Assert.Equal("-b 128 -c", f.txtOpt.Text)
        f.chkID3.Checked = True
        ' Inner quotes are escaped as \" and the title is quoted as a whole, while year and track
        ' stay bare.
        Assert.Equal("-b 128 -c --tt ""Say \""Hi\"""" --ty 2024 --tn 3", f.txtOpt.Text)

        Dim bare = OptionForm("")
        bare.chkCopyRight.Checked = True
        ' With empty preset options, the switch appears with no leading space.
        Assert.Equal("-c", bare.txtOpt.Text)
    End Sub

    <Fact>
    Public Sub PickedGenreGivesItsNumberAndTypedGenreIsQuoted()
        Dim picked = OptionForm("-b 128")
        picked.chkID3.Checked = True
        ' A listed genre such as "014-R&B" becomes its number without leading zeros.
        picked.cmbGenre.SelectedIndex = picked.cmbGenre.Items.IndexOf("014-R&B")
        Assert.Equal("-b 128 --tg 14", picked.txtOpt.Text)

        Dim typed = OptionForm("-b 128")
        typed.chkID3.Checked = True
        typed.cmbGenre.Text = "2000s Pop"
        Assert.Equal("-b 128 --tg ""2000s Pop""", typed.txtOpt.Text)
    End Sub

    <Fact>
    Public Sub SeveralWavFilesEachBecomeAnMp3()
        Dim dir = NewFolder()
        WriteWav(dir & "a.wav")
        WriteWav(dir & "b.wav")
        ' The test doesn't wait for exit; FrameHeader polls for each output instead.
        RunProgram(dir, """" & dir & "a.wav"" """ & dir & "b.wav""")
        FrameHeader(dir & "a.mp3")
        FrameHeader(dir & "b.mp3")
    End Sub

    <Fact>
    Public Sub SwitchesConvertWithTheCopyrightBit()
        Dim dir = NewFolder()
        WriteWav(dir & "c.wav")
        Assert.True(RunProgram(dir, "/I:" & dir & "c.wav /O:%O /C:yes /ND").WaitForExit(60000))
        Assert.True((FrameHeader(dir & "c.mp3")(3) And 8) <> 0, "copyright bit not set")

        ' /O: names the output and /T: alone brings in the ID3 tags.
        Assert.True(RunProgram(dir, "/I:" & dir & "c.wav /O:" & dir & "named.mp3 /T:Song /ND").WaitForExit(60000))
        ' Decoding the whole file as ASCII is enough to find the plain tag text.
        Assert.Contains("Song", Text.Encoding.ASCII.GetString(IO.File.ReadAllBytes(dir & "named.mp3")))
    End Sub

    <Fact>
    Public Sub PresetDialogRegistersAndMovesPresets()
        Dim dir = NewFolder()
        IO.File.WriteAllLines(dir & "Lame_wrap.dat", {"A", "/usr/bin/lame", "-b 128", "B", "", "-V 2"})
        ' frmPref works on the default frmMain instance, so that instance gets the test folder and
        ' freshly read lists.
        Dim main = Lame_Wrap.My.MyProject.Forms.frmMain
        main.mAppPath = dir
        main.stPreset = New ArrayList : main.stLamePath = New ArrayList : main.stOption = New ArrayList
        Call New common().ReadData(dir, main.stPreset, main.stLamePath, main.stOption)

        Dim pref As New frmPref
        pref.Show()
        Windows.Forms.Application.DoEvents()
        ' The *New Preset* row is selected when the dialog is shown.
        pref.txtPreset.Text = "C" : pref.txtLamePath.Text = "/usr/bin/lame" : pref.txtOpt.Text = "-b 64"
        pref.btnUpd.PerformClick()
        ' Preset B had an empty lame path, and this fills it in.
        pref.lstPreset.SelectedIndex = 1
        pref.txtLamePath.Text = "/usr/bin/lame"
        pref.btnUpd.PerformClick()
        ' C was added last (A, B, C). Moving it up gives A, C, B, and moving A down then gives C,
        ' A, B.
        pref.lstPreset.SelectedIndex = 2
        pref.btnUp.PerformClick()
        pref.lstPreset.SelectedIndex = 0
        pref.btnDown.PerformClick()
        pref.Close()

        ' The dialog saves the new order and the updated path back to the file.
        Assert.Equal({"C", "/usr/bin/lame", "-b 64", "A", "/usr/bin/lame", "-b 128", "B", "/usr/bin/lame", "-V 2"},
                     IO.File.ReadAllLines(dir & "Lame_wrap.dat"))
        Assert.Equal(New Object() {"C", "A", "B"}, main.stPreset.ToArray())
        Assert.Equal(New Object() {"-b 64", "-b 128", "-V 2"}, main.stOption.ToArray())
    End Sub

End Class
