Imports System.IO
Imports NAudio.Midi

<Collection("App")>
Public Class StartTests
    Private ReadOnly fixture As AppFixture

    ''' <summary>
    ''' The test framework passes in the fixture; the first two tests only read the values it holds.
    ''' </summary>
    Public Sub New(ByVal fixture As AppFixture)
        Me.fixture = fixture
    End Sub

    <Fact>
    Public Sub FirstStartAsksTheLanguageAndLoadsTheStyles()
        Assert.True(fixture.LanguageAsked)
        Assert.Equal("Neu", fixture.CaptionAtStart)
        Assert.Equal("de", fixture.LangAtStart)
        Run(Sub()
                Assert.Equal({"basic", "duo"}, App.cbo_styles.Items.Cast(Of String).OrderBy(Function(n) n))
                Assert.Equal({"Drums", "Bass", "Piano"}, App.Styles.Single(Function(st) st.Name = "basic").Instruments.Select(Function(i) i.Name))
                Assert.Equal("2", App.lbl_anzahlstyles.Text)
                Assert.Equal(App.TaktFelder, App.pnl_main.Controls.Cast(Of IxbeRa.ctl_eingabefeld))
            End Sub)
    End Sub

    <Fact>
    Public Sub TheCommandLineArgumentIsOpenedAtStart()
        ' The expected string follows Describe: name, tempo, count-in, swing and style, then each
        ' bar as chord|substyle|time, the repeats, the input/output/playback keys, and each
        ' instrument as ID|name|volume.
        Assert.Equal("Start ; 100 ; False ; True ; basic ; C Am|Style A|4/4,G7||,F|Style B|3/4,C|| ; 1 - 2 / Times: 2 ; -3/-3/2 ; 0|Drums|100,40|Bass|70,5|Piano|90", fixture.Loaded)
    End Sub

    <Fact>
    Public Sub SaveMidiWritesTheChordsOfTheStyle()
        Dim midi, counted As MidiFile
        Run(Sub()
                NewArrangement("C", "F G7")
                midi = ExportMidi()
                App.chk_precount.Checked = True
                ' The count-in is switched on and bar 1 is set to 3/4 before the second export.
                MenuClick(1, "3/4")
                counted = ExportMidi()
            End Sub)
        ' Track 0 has no patch change and all of its notes are on channel 10, while tracks 1 and 2
        ' each set one patch; the tests below read bass notes from track 1 and piano chords from
        ' track 2.
        Assert.Equal(3, midi.Tracks)
        ' At 160 ticks per quarter, a 4/4 bar lasts 640 ticks and a half note 320, so the second
        ' bar's F starts at 640 and its G7 at 960.
        Assert.Equal(160, midi.DeltaTicksPerQuarterNote)
        Assert.Empty(midi.Events(0).OfType(Of PatchChangeEvent))
        Assert.Equal(33, midi.Events(1).OfType(Of PatchChangeEvent).Single().Patch)
        Assert.Equal(0, midi.Events(2).OfType(Of PatchChangeEvent).Single().Patch)
        ' Piano: C major for the whole first bar, then F and G7 on the half notes of the second.
        Assert.Equal({(0L, 55), (0L, 60), (0L, 64), (640L, 57), (640L, 60), (640L, 65), (960L, 55), (960L, 59), (960L, 62), (960L, 65)}, Notes(midi, 2))
        Assert.Equal({(0L, 36), (640L, 41), (960L, 43)}, Notes(midi, 1))
        Assert.True(midi.Events(0).OfType(Of NoteOnEvent).All(Function(n) n.Channel = 10))
        Assert.Equal(8, Notes(midi, 0).Where(Function(n) n.Item2 = 42).Count)
        ' The count-in follows the first bar's time: three side-stick clicks for 3/4.
        Assert.Equal({0L, 160L, 320L}, Notes(counted, 0).Where(Function(n) n.Item2 = 37).Select(Function(n) n.Item1))
        ' The three count-in quarters take 3 × 160 = 480 ticks, so the piano's first chord moves
        ' to tick 480.
        Assert.Equal(480L, Notes(counted, 2).First().Item1)
    End Sub

    <Fact>
    Public Sub TheExportSpellsTheChordTonesAndNeedsOnlyTheStylesInUse()
        Dim diminished, lower, afterwards As MidiFile
        Dim duo As String = Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "Styles", "duo.b2p")
        Run(Sub()
                NewArrangement("Cdim7")
                diminished = ExportMidi()
                ' duo plays a 3/4 bar in playmode.lower, which keeps Abm's C flat in octave 0.
                App.cbo_styles.SelectedItem = "duo"
                App.TaktFelder(0).lbl_substyle.Text = "Style A"
                App.TaktFelder(0).txt_chord.Text = "Abm"
                MenuClick(1, "3/4")
                lower = ExportMidi()
                ' A style that an earlier export used may leave the folder.
                File.Move(duo, duo & ".away")
                Try
                    App.cbo_styles.SelectedItem = "basic"
                    App.TaktFelder(0).lbl_substyle.Text = "Style A"
                    afterwards = ExportMidi()
                Finally
                    File.Move(duo & ".away", duo)
                End Try
            End Sub)
        ' C, E flat, G flat and B double flat (A).
        Assert.Equal({0, 3, 6, 9}, Notes(diminished, 2).Select(Function(n) n.Item2 Mod 12).Distinct().OrderBy(Function(n) n))
        Assert.Equal({(0L, 59), (0L, 63), (0L, 68)}, Notes(lower, 0))
        ' With duo.b2p moved away, the export still succeeds with three tracks, since only basic
        ' is in use now.
        Assert.Equal(3, afterwards.Tracks)
    End Sub
End Class
