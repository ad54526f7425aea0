Imports System.IO
Imports NAudio.Midi

<Collection("App")>
Public Class StartTests
    Private ReadOnly fixture As AppFixture

    Public Sub New(ByVal fixture As AppFixture)
        Me.fixture = fixture
    End Sub

    <Fact>
    Public Sub FirstStartAsksTheLanguageAndLoadsTheStyles()
        Assert.True(fixture.LanguageAsked)
        Assert.Equal("Neu", fixture.CaptionAtStart)
        Assert.Equal("de", fixture.LangAtStart)
        Run(Sub()
                Assert.Equal({"basic"}, App.cbo_styles.Items.Cast(Of String))
                Assert.Equal({"Drums", "Bass", "Piano"}, App.Styles(0).Instruments.Select(Function(i) i.Name))
                Assert.Equal("1", App.lbl_anzahlstyles.Text)
            End Sub)
    End Sub

    <Fact>
    Public Sub ExportWritesTheChordsOfTheStyleAsMidi()
        Dim midi As String = Nothing
        Run(Sub()
                App.SaveChanges = False
                CallPrivate(App, "NeuToolStripButton_Click", Nothing, EventArgs.Empty)
                App.chk_precount.Checked = False
                App.TaktFelder(0).lbl_substyle.Text = "Style A"
                App.TaktFelder(0).txt_chord.Text = "C"
                App.TaktFelder(1).txt_chord.Text = "F G7"
                midi = CallPrivate(App, "PrePareMIDI", False)
            End Sub)
        Dim file As New MidiFile(midi, False)
        Assert.Equal(3, file.Tracks)
        Assert.Equal(160, file.DeltaTicksPerQuarterNote)
        Dim notes = Function(track As Integer) file.Events(track).OfType(Of NoteOnEvent).Where(Function(n) n.Velocity > 0).Select(Function(n) (n.AbsoluteTime, n.NoteNumber)).ToList()
        Assert.Equal(33, file.Events(1).OfType(Of PatchChangeEvent).Single().Patch)
        Assert.Equal(0, file.Events(2).OfType(Of PatchChangeEvent).Single().Patch)
        Assert.Empty(file.Events(0).OfType(Of PatchChangeEvent))
        ' Piano: C major for the whole first bar, then F and G7 on the half notes of the second.
        Assert.Equal({(0L, 55), (0L, 60), (0L, 64), (640L, 57), (640L, 60), (640L, 65), (960L, 55), (960L, 59), (960L, 62), (960L, 65)},
                     notes(2).OrderBy(Function(n) n.AbsoluteTime).ThenBy(Function(n) n.NoteNumber))
        Assert.Equal({(0L, 36), (640L, 41), (960L, 43)}, notes(1))
        Assert.True(notes(0).All(Function(n) file.Events(0).OfType(Of NoteOnEvent).First().Channel = 10))
        Assert.Equal(8, notes(0).Where(Function(n) n.NoteNumber = 42).Count)
    End Sub
End Class
