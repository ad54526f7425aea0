Imports System.IO
Imports IxbeRa
Imports Microsoft.Win32
Imports NAudio.Midi

<Collection("App")>
Public Class MainWindowTests

    ''' <summary>
    ''' Bar-number label colours in bar order; the sub-style tests compare them to see where one
    ''' sub-style's colour ends and the next begins.
    ''' </summary>
    Private Shared Function BarColours() As Color()
        Return App.TaktFelder.Select(Function(t) t.lbl_barnr.BackColor).ToArray()
    End Function

    ''' <summary>
    ''' Fills the three repeat boxes and presses Add; a refused entry adds a message instead of a
    ''' list item.
    ''' </summary>
    Private Shared Sub AddRepeat(ByVal von As String, ByVal bis As String, ByVal times As String)
        App.txt_from.Text = von
        App.txt_to.Text = bis
        App.txt_times.Text = times
        App.btn_add.PerformClick()
    End Sub

    ''' <summary>
    ''' Runs the steps on the open style manager, then closes it only if the steps left it showing.
    ''' </summary>
    Private Shared Sub OpenStyleManager(ByVal steps As Action(Of frm_stylemanager))
        OnDialog = Sub(f)
                       steps(DirectCast(f, frm_stylemanager))
                       If f.Visible Then f.Close()
                   End Sub
        App.btn_stylemanager.PerformClick()
    End Sub

    <Fact>
    Public Sub ChordEntryTidiesTheNamesAndMarksUnknownChords()
        Run(Sub()
                NewArrangement("")
                Dim bar As ctl_eingabefeld = App.TaktFelder(0)
                bar.txt_chord.Text = "cmaj7 bb/ab  g7"
                ' The Leave handler is private, so CallPrivate calls it as leaving the box would;
                ' each word gets a capital first letter and the double space is kept.
                CallPrivate(bar, "txt_chord_Leave", Nothing, EventArgs.Empty)
                Assert.Equal("Cmaj7 Bb/Ab  G7", bar.txt_chord.Text)
                Assert.Equal(Color.White, bar.BackColor)
                ' This line is not accepted, so both the bar and its box turn orange, while "."
                ' and "%" come back as typed.
                bar.txt_chord.Text = "c xyz . %"
                CallPrivate(bar, "txt_chord_Leave", Nothing, EventArgs.Empty)
                Assert.Equal("C Xyz . %", bar.txt_chord.Text)
                Assert.Equal(Color.Orange, bar.BackColor)
                Assert.Equal(Color.Orange, bar.txt_chord.BackColor)
            End Sub)
    End Sub

    <Fact>
    Public Sub ASubstyleColoursTheBarNumbersUntilTheNextOne()
        Run(Sub()
                NewArrangement("C", "D", "E", "F")
                ' The clipboard is filled first to show that picking a sub-style from the bar menu
                ' leaves it as it was.
                Clipboard.SetText("copied")
                MenuClick(3, "Style B")
                Assert.Equal("copied", Clipboard.GetText())
                Assert.Equal("Style B", App.TaktFelder(2).lbl_substyle.Text)
                ' Style B on bar 3 splits the colours: bars 1 and 2 keep the colour of Style A,
                ' and bars 3 and 4 take that of Style B, since no later sub-style follows.
                Assert.Equal({Color.Blue, Color.Blue, Color.Red, Color.Red}, BarColours())
                MenuClick(3, "Clear Substyle")
                ' Bar 1 keeps Style A even after Clear Substyle, and with bar 3 cleared every bar
                ' returns to the first colour.
                MenuClick(1, "Clear Substyle")
                Assert.Equal({"Style A", "", "", ""}, App.TaktFelder.Select(Function(t) t.lbl_substyle.Text))
                Assert.Equal({Color.Blue, Color.Blue, Color.Blue, Color.Blue}, BarColours())
            End Sub)
    End Sub

    <Fact>
    Public Sub ATimeSignatureIsSetAndCleared()
        Run(Sub()
                NewArrangement("C", "D")
                MenuClick(2, "6/8")
                ' 6/8 is split over the two labels, 6 in lbl_ta1 and 8 in lbl_ta2, and Taktart
                ' joins them again.
                Assert.Equal({"6", "8", "6/8"}, {App.TaktFelder(1).lbl_ta1.Text, App.TaktFelder(1).lbl_ta2.Text, App.TaktFelder(1).Taktart})
                MenuClick(2, "Clear Time")
                ' Clear Time on bar 1 leaves its 4/4, as the range dialog also keeps the time of
                ' bar 1.
                MenuClick(1, "Clear Time")
                Assert.Equal({"4/4", ""}, App.TaktFelder.Select(Function(t) t.Taktart))
            End Sub)
    End Sub

    <Fact>
    Public Sub DeleteBarMovesTheFollowingBarsUp()
        Run(Sub()
                NewArrangement("C", "D", "E")
                ' Bar 2 goes and bar 3 moves up into its place, taking number 2, so the numbers
                ' stay without gaps.
                MenuClick(2, "Delete bar")
                Assert.Equal({"C", "E"}, Chords())
                Assert.Equal({1, 2}, App.TaktFelder.Select(Function(t) t.TaktNr))
            End Sub)
    End Sub

    <Fact>
    Public Sub TheNumberOfBarsIsSetAndRefusedBelowOne()
        Run(Sub()
                NewArrangement("C")
                ' Raising the count from 1 to 6 adds five bars and marks the arrangement as
                ' changed.
                App.txt_bars.Text = "6"
                App.btn_update.PerformClick()
                Assert.Equal(6, App.TaktFelder.Length)
                Assert.True(App.SaveChanges)
                App.txt_bars.Text = "0"
                App.btn_update.PerformClick()
                Assert.Equal({"Error: Please enter a correct bar number."}, Messages)
                Assert.Equal(6, App.TaktFelder.Length)
            End Sub)
    End Sub

    <Fact>
    Public Sub TheRepeatsListAddsRemovesClearsAndMoves()
        Run(Sub()
                NewArrangement("C", "D", "E", "F")
                AddRepeat("1", "2", "2")
                ' An empty From box is refused: a message is added, its text ending in a space,
                ' and no entry appears.
                AddRepeat("", "4", "1")
                Assert.Equal({"Error: Please check your repeat entries "}, Messages)
                AddRepeat("3", "4", "1")
                Assert.Equal({"1 - 2 / Times: 2", "3 - 4 / Times: 1"}, App.lst_repeats.Items.Cast(Of String))
                ' A successful add empties the From box for the next entry.
                Assert.Equal("", App.txt_from.Text)
                App.lst_repeats.SelectedIndex = 1
                ' Up moves the selected second entry to the top; Down moves it back, and the
                ' selection follows it to index 1.
                App.btn_up.PerformClick()
                Assert.Equal({"3 - 4 / Times: 1", "1 - 2 / Times: 2"}, App.lst_repeats.Items.Cast(Of String))
                App.btn_down.PerformClick()
                Assert.Equal({"1 - 2 / Times: 2", "3 - 4 / Times: 1"}, App.lst_repeats.Items.Cast(Of String))
                Assert.Equal(1, App.lst_repeats.SelectedIndex)
                ' Remove takes the selected entry at index 1 and leaves the first; Clear then
                ' empties the list.
                App.btn_remove.PerformClick()
                Assert.Equal({"1 - 2 / Times: 2"}, App.lst_repeats.Items.Cast(Of String))
                App.btn_clear.PerformClick()
                Assert.Empty(App.lst_repeats.Items)
            End Sub)
    End Sub

    <Fact>
    Public Sub AStyleIsChosenInTheWindowAndInTheStyleManager()
        Dim details As New List(Of String)
        Run(Sub()
                NewArrangement("C")
                ' Picking duo in the main window writes no sub-style into bar 1, but the bar's
                ' sub-style list and the instruments to render change to those of duo: one
                ' sub-style and a piano.
                App.cbo_styles.SelectedItem = "duo"
                Assert.Equal("", App.TaktFelder(0).lbl_substyle.Text)
                Assert.Equal({"Style A"}, App.TaktFelder(0).SubStyles.Cast(Of String))
                Assert.Equal({"Piano"}, App.InsRender.Select(Function(i) i.Name))
                OpenStyleManager(Sub(sm)
                                     ' The first value records the duo details, one cell per row
                                     ' joined with bars, and the text of the last row ends with a
                                     ' carriage return. Then basic is chosen and its second row
                                     ' read before Button1 takes it over to the main window.
                                     details.Add(String.Join("|", sm.grd_details.Rows.Cast(Of DataGridViewRow).Select(Function(r) r.Cells(1).Value)))
                                     sm.cbo_styles.SelectedItem = "basic"
                                     details.Add(CStr(sm.grd_details.Rows(1).Cells(1).Value))
                                     sm.Button1.PerformClick()
                                 End Sub)
                Assert.Equal("basic", App.cbo_styles.SelectedItem)
                Assert.Equal({"Drums", "Bass", "Piano"}, App.InsRender.Select(Function(i) i.Name))
                Assert.True(App.SaveChanges)
            End Sub)
        Assert.Equal({"duo|Tests|Second style for the tests: piano only.|Test|90|Piano" & vbCr, "IxbeRa"}, details)
    End Sub

    <Fact>
    Public Sub InstrumentsAndVolumesAreSavedResetAndExported()
        Dim changed, reset As MidiFile
        Run(Sub()
                NewArrangement("C")
                OpenStyleManager(Sub(sm)
                                     ' The piano, the third instrument row, gets ElectricPiano1,
                                     ' and the bass, row 1, gets volume 50; each change goes
                                     ' through its own private button handler before the export.
                                     sm.grd_s2(2).Value = "ElectricPiano1"
                                     CallPrivate(sm, "Button2_Click_1", Nothing, EventArgs.Empty)
                                     sm.tbr_volume(1).Value = 50
                                     CallPrivate(sm, "Button4_Click", Nothing, EventArgs.Empty)
                                 End Sub)
                changed = ExportMidi()
                OpenStyleManager(Sub(sm)
                                     ' Together these three handlers bring both back: the next
                                     ' export has the piano on program 0 and the bass at velocity
                                     ' 100.
                                     CallPrivate(sm, "Button5_Click", Nothing, EventArgs.Empty)
                                     CallPrivate(sm, "Button4_Click", Nothing, EventArgs.Empty)
                                     CallPrivate(sm, "Button3_Click", Nothing, EventArgs.Empty)
                                 End Sub)
                reset = ExportMidi()
            End Sub)
        ' Track 2 is the piano track; its single patch change gives the program, 4 for
        ' ElectricPiano1, the fifth entry of the General MIDI list counted from 0.
        Dim program = Function(m As MidiFile) m.Events(2).OfType(Of PatchChangeEvent).Single().Patch
        ' Note-on events with velocity 0 act as note-offs and are skipped; Distinct leaves a
        ' single value when every note of the track has the same velocity.
        Dim velocities = Function(m As MidiFile, t As Integer) m.Events(t).OfType(Of NoteOnEvent).Where(Function(n) n.Velocity > 0).Select(Function(n) n.Velocity).Distinct()
        Assert.Equal(4, program(changed))
        Assert.Equal({50}, velocities(changed, 1))
        Assert.Equal({100}, velocities(changed, 0))
        Assert.Equal(0, program(reset))
        Assert.Equal({100}, velocities(reset, 1))
    End Sub

    <Fact>
    Public Sub TransposeRewritesTheChordsAndThePlaybackKeyTheExport()
        Dim midi As MidiFile = Nothing
        Dim transpose As Action(Of Form) = Sub(f)
                                               Dim t As frm_transpose = DirectCast(f, frm_transpose)
                                               t.cbo_source.SelectedIndex = 8
                                               t.cbo_chords.SelectedIndex = 10
                                               t.cbo_playback.SelectedIndex = 8
                                               t.Button1.PerformClick()
                                               If t.Visible Then t.Close()
                                           End Sub
        Run(Sub()
                NewArrangement("C", "G7", "", "")
                OnDialog = transpose
                App.btn_transpose.PerformClick()
                ' Shown for an instrument in D, concert C is written Bb; empty bars stay empty.
                Assert.Equal({"Bb", "F7", "", ""}, Chords())
                Assert.Equal("2/2/0", App.Transponieren.InputKey & "/" & App.Transponieren.OutputKey & "/" & App.Transponieren.PlaybackKey)
                midi = ExportMidi()

                ' Hm cannot be transposed, so the whole run is refused with one message, and Bb
                ' and F7 stay as they were.
                App.TaktFelder(2).txt_chord.Text = "Hm"
                OnDialog = transpose
                App.btn_transpose.PerformClick()
                ' Only the text up to the closing bracket is compared, so whatever follows the bar
                ' number does not matter.
                Assert.Equal("Error: The following chord can not be transposed: Hm (bar no. 3)", Messages.Single().Split(")"c)(0) & ")")
                Assert.Equal({"Bb", "F7", "Hm", ""}, Chords())
            End Sub)
        ' Played back in C, the first bar sounds as C major again.
        Assert.Equal({(0L, 36)}, Notes(midi, 1).Take(1))
        ' The first three piano notes, 55, 60 and 64, are G, C and E, a C major chord; 36 on the
        ' bass track is a C.
        Assert.Equal({(0L, 55), (0L, 60), (0L, 64)}, Notes(midi, 2).Take(3))
    End Sub

    <Fact>
    Public Sub SaveSaveAsNewAndOpenKeepTheArrangement()
        Dim song As String = Path.Combine(Work, "song.b2pa")
        ' The file is removed first so that File.Exists after Save As proves this run wrote it.
        If File.Exists(song) Then File.Delete(song)
        Run(Sub()
                NewArrangement("C Am", "F", "G7")
                App.txt_name.Text = "Song"
                App.txt_tempo.Text = "90"
                App.chk_swing.Checked = True
                MenuClick(3, "Style B")
                MenuClick(2, "3/4")
                App.lst_repeats.Items.Add("1 - 3 / Times: 2")
                App.Transponieren.PlaybackKey = 2
                App.InsRender(1).Volume = 60
                App.SaveFileDialog1.FileName = song
                ' Accept confirms the save dialog with the name set above, after which SaveChanges
                ' is false.
                OnDialog = AddressOf Accept
                App.btn_saveas.PerformClick()
                Assert.True(File.Exists(song))
                Assert.False(App.SaveChanges)
                App.TaktFelder(0).txt_chord.Text = "D"
                ' Save writes to the file chosen by Save As, so the saved state has D in bar 1.
                App.btn_save.PerformClick()
                Dim saved As String = Describe()

                App.txt_name.Text = "Changed"
                ' Answering No drops the name change; New then gives 16 empty bars.
                Answer = DialogResult.No
                App.btn_new.PerformClick()
                Assert.Equal({"Would you like to save changes?"}, Messages)
                Assert.Equal(16, App.TaktFelder.Length)
                Assert.Equal("", App.TaktFelder(0).txt_chord.Text)

                App.OpenFileDialog1.FileName = song
                OnDialog = AddressOf Accept
                App.btn_open.PerformClick()
                Assert.Equal(saved, Describe())
                ' The snapshot shows bar 1 as D with Style A and 4/4, bar 2 in 3/4, bar 3 with
                ' Style B, the repeat, keys 0/0/2 and a bass volume of 60, all read back by Open.
                Assert.Equal("Song ; 90 ; False ; True ; basic ; D|Style A|4/4,F||3/4,G7|Style B| ; 1 - 3 / Times: 2 ; 0/0/2 ; 250|Drums|100,33|Bass|60,0|Piano|90", saved)
            End Sub)
    End Sub

    <Fact>
    Public Sub PlayHandsTheMidiFileToThePlayerAndStopStopsIt()
        Dim output As New StringWriter
        Dim url As String = Nothing
        Dim console As TextWriter = System.Console.Out
        ' Console output is captured because the media player writes its play and stop lines
        ' there; Finally puts the original writer back even if an assertion fails.
        System.Console.SetOut(output)
        Try
            Run(Sub()
                    NewArrangement("C", "F")
                    App.btn_play.PerformClick()
                    Assert.Equal({"Info: In the demo version, only the first six bars will pe played back/printed."}, Messages)
                    url = App.Wmp.URL
                    App.btn_stop.PerformClick()
                End Sub)
        Finally
            System.Console.SetOut(console)
        End Try
        Assert.Equal("Media player: play " & url & vbLf & "Media player: stop " & url & vbLf, output.ToString)
        Assert.Equal(3, New MidiFile(url, False).Tracks)
    End Sub

    <Fact>
    Public Sub InfoHelpAndTheUpdateSwitch()
        Dim version As String = Nothing
        Run(Sub()
                OnDialog = Sub(f)
                               ' The info dialog shows the version in Label1, which is read here
                               ' before Button1 closes the dialog.
                               version = f.Controls("Label1").Text
                               DirectCast(f.Controls("Button1"), Button).PerformClick()
                           End Sub
                App.btn_info.PerformClick()

                App.btn_help.PerformClick()
                Dim help As frm_help = IxbeRa.My.MyProject.Forms.frm_help
                Assert.True(help.Visible)
                help.Close()
                Try
                    ' No manual is found for Spanish, so only an error message appears; Finally
                    ' switches back to English either way.
                    App.Set_Language("es")
                    App.btn_help.PerformClick()
                Finally
                    App.Set_Language("us")
                End Try
                Assert.Equal({"Error - Manual not found!"}, Messages)

                Dim updates = Function() Registry.CurrentUser.OpenSubKey("Software\IxbeRa_2").GetValue("updates")
                ' Each click toggles the updates registry value: off after the first click, empty
                ' again after the second.
                App.AutoUpdateToolStripMenuItem.PerformClick()
                Assert.Equal("off", updates())
                App.AutoUpdateToolStripMenuItem.PerformClick()
                Assert.Equal("", updates())
            End Sub)
        Assert.Equal("IxbeRa Version 2.000", version)
    End Sub

    <Fact>
    Public Sub ExitAndClosingAskToSaveTheChanges()
        Dim song As String = Path.Combine(Work, "closing.b2pa")
        If File.Exists(song) Then File.Delete(song)
        ' Presses the Cancel button of the save dialog.
        Dim cancelSave As Action(Of Form) = Sub(f) f.CancelButton.PerformClick()
        Run(Sub()
                ' Yes, then a cancelled save dialog, keeps the work: New leaves it, the window stays.
                NewArrangement("C")
                App.SaveChanges = True
                Answer = DialogResult.Yes
                OnDialog = cancelSave
                App.btn_new.PerformClick()
                Assert.Equal({"C"}, Chords())
                OnDialog = cancelSave
                ' The handler is private, so it is called directly with a FormClosingEventArgs
                ' whose Cancel it can set; SaveChanges stays true because nothing was saved.
                Dim kept As New FormClosingEventArgs(CloseReason.UserClosing, False)
                CallPrivate(App, "frm_main_FormClosing", App, kept)
                Assert.True(kept.Cancel)
                Assert.True(App.SaveChanges)
                Messages.Clear()

                ' Save As gives the arrangement a file name; deleting the file then lets the later
                ' Exists checks show whether a save happened.
                App.SaveFileDialog1.FileName = song
                OnDialog = AddressOf Accept
                App.btn_saveas.PerformClick()
                File.Delete(song)

                App.SaveChanges = True
                ' Cancel asks but saves nothing: the exit button and the closing handler each add
                ' the question, and closing is cancelled.
                Answer = DialogResult.Cancel
                App.btn_exit.PerformClick()
                Dim closing As New FormClosingEventArgs(CloseReason.UserClosing, False)
                CallPrivate(App, "frm_main_FormClosing", App, closing)
                Assert.True(closing.Cancel)
                Assert.Equal({"Would you like to save changes?", "Would you like to save changes?"}, Messages)
                Assert.False(File.Exists(song))

                ' Yes saves to the remembered name, clears SaveChanges and lets the window close.
                Answer = DialogResult.Yes
                closing = New FormClosingEventArgs(CloseReason.UserClosing, False)
                CallPrivate(App, "frm_main_FormClosing", App, closing)
                Assert.False(closing.Cancel)
                Assert.True(File.Exists(song))
                Assert.False(App.SaveChanges)
            End Sub)
    End Sub
End Class
