Module md_ixbera
    'Public Informationen
    Public Structure BarInfo
        Public Chords() As ChordInfo
        Public ZählEinheit As Integer
        Public Break As Boolean
        Public Time As String
    End Structure

    ''' <summary>
    ''' FullChordName is the field the conversion reads: it feeds the currentchord variables,
    ''' Akkord_Töne and the rest checks in BarStyle_Anwenden, where "." rests every track and ":"
    ''' rests non-drum tracks.
    ''' </summary>
    Public Structure ChordInfo
        Public FullChordName As String
        Public ChordName As String
        Public BassName As String
    End Structure
    ''' <summary>
    ''' What one note slot of one instrument plays. The three Assigned names are matched
    ''' case-insensitively against the loaded style files, so they must spell an existing style,
    ''' instrument in that style and substyle; LoadStyles gathers AssignedStyle from every slot to
    ''' decide which files to read.
    ''' </summary>
    Public Structure ArrNote_Info
        Public AssignedStyle As String
        Public AssignedStyleInstrument As String
        Public AssignedSubStyle As String
        ''' <summary>
        ''' Read by GetMaximumBarStyleSize: a slot flagged here joins the run of the slot before it
        ''' as long as the chord stays the same.
        ''' </summary>
        Public BelongsToLastNote As Boolean
        Public UsedID As String
    End Structure
    ''' <summary>
    ''' One bar of one instrument. ZählEinheit selects the signature string that bar styles must
    ''' match (1 gives "4/4", 20 gives "6/8", and codes from 100 up give each slot its own part of
    ''' the bar); Notes holds one entry per slot and is indexed together with the bar's Chords.
    ''' </summary>
    Public Structure ArrBars_Info
        Public ZählEinheit As Integer
        ''' <summary>
        ''' Set by Main_Loop as soon as it starts on the bar's first slot, so a bar is rendered at
        ''' most once; a bar with no note slots keeps False.
        ''' </summary>
        Public Converted As Boolean
        Public Notes() As ArrNote_Info
    End Structure
    ''' <summary>
    ''' One arrangement instrument becomes one MIDI track and channel with the same index. A SoundID
    ''' of 250 marks a drum part: no program change is sent for it. Bars must run parallel to
    ''' Arrangement.Bars, since Main_Loop indexes both with the same bar number.
    ''' </summary>
    Public Structure ArrInstruments_Info
        Public Name As String
        Public SoundID As Byte
        ''' <summary>
        ''' Used unchanged as the velocity of every note-on and note-off this instrument writes.
        ''' </summary>
        Public Volume As Byte
        Public Bars() As ArrBars_Info
    End Structure
    ''' <summary>
    ''' Everything the conversion reads from the caller. Tempo is handed straight to the sequence
    ''' constructor, PreCount adds one bar of side-stick clicks in the first bar's signature, and
    ''' Swing shifts offbeat eighths inside PlayNotes.
    ''' </summary>
    Public Structure Arrangement_Info
        Public Bars() As BarInfo
        Public Instruments() As ArrInstruments_Info
        Public Tempo As Integer
        Public Name As String
        Public PreCount As Boolean
        Public Swing As Boolean
    End Structure
    ''' <summary>
    ''' The arrangement being converted, set by StartConversion and read by every later step;
    ''' Main_Loop writes the Converted flags through it.
    ''' </summary>
    Dim Arrangement As Arrangement_Info
    ''' <summary>
    ''' The output under construction: created by PrepareMidiinstruments, extended by PlayNotes and
    ''' FinishMIDITrack, saved by StartConversion.
    ''' </summary>
    Dim MIDIOutput As Midi_Info
    ''' <summary>
    ''' Concatenated directly with a style name and ".b2p", so it has to end with a path separator;
    ''' StartConversion reads it again on each run.
    ''' </summary>
    Dim Path_Styles As String = frm_main.StylePath
    ''' <summary>
    ''' Index of the arrangement instrument being rendered; Main_Loop sets it right before
    ''' BarStyle_Anwenden so PlayNotes can fetch that instrument's Volume.
    ''' </summary>
    Dim Akt_InstrumentIDEdit As Integer
    ''' <summary>
    ''' An instrument section of a style file, matched by Name against AssignedStyleInstrument. The
    ''' drum decision in BarStyle_Anwenden and PlayNotes reads this SoundID, while program change
    ''' and velocity come from the arrangement instrument.
    ''' </summary>
    Public Structure Instrument_Info
        Public Name As String
        Public SoundID As Byte
        Public Voices As Integer
        Public SubStyles() As SubStyle_Info
        Public Velocity As Byte
    End Structure
    ''' <summary>
    ''' A named set of candidate bar styles inside one style instrument; Main_Loop narrows it to the
    ''' candidates whose Time fits the current slot and draws one by weight.
    ''' </summary>
    Public Structure SubStyle_Info
        Public Name As String
        Public BarStyles() As BarStyle_Info
    End Structure
    ''' <summary>
    ''' One candidate bar pattern, parsed from barstyle(id,weight,barscount,time). Probabilty is its
    ''' weight among the matching candidates, Time must equal or be equivalent to the slot's
    ''' signature, and its length in sixteenths, from GetSechzehntelTakt, sets how far the track
    ''' advances when it is applied.
    ''' </summary>
    Public Structure BarStyle_Info
        Public ID As String
        Public Probabilty As Long
        ''' <summary>
        ''' Tried in file order; every unit whose conditions hold is played.
        ''' </summary>
        Public Conditions() As BarUnit_Info
        ''' <summary>
        ''' Played only when none of the units in Conditions held.
        ''' </summary>
        Public ElseCondition As BarUnit_Info
        Public BarsCount As Integer
        Public Time As String
    End Structure
    ''' <summary>
    ''' Conditions are combined with AND by CheckConditions, which stops at the first failing entry;
    ''' Notes are the playnote lines written when they hold.
    ''' </summary>
    Public Structure BarUnit_Info
        Public Conditions() As Conditions_Info
        Public Notes() As PlayNotes_Info
    End Structure
    ''' <summary>
    ''' Value1 and Value2 are variable names looked up in VarList, or literals when they contain a
    ''' double quote; Oper is "=" or "/=" as LoadStyles splits them out.
    ''' </summary>
    Public Structure Conditions_Info
        Public Value1 As String
        Public Value2 As String
        Public Oper As String
    End Structure
    ''' <summary>
    ''' One playnote line. Positions and lengths are counts of note values: BeginUnit and
    ''' DurationUnit are denominators (1 whole, 4 quarter, 16 sixteenth) that GetDeltaDauer turns
    ''' into ticks, and Begin is one-based, so Begin 3 with unit 8 starts 2 × 80 = 160 ticks into
    ''' the bar style.
    ''' </summary>
    Public Structure PlayNotes_Info
        ''' <summary>
        ''' Either a "-" separated list of key numbers for drum parts or a currentchord selector
        ''' such as currentchord.allnotes or currentchord.note(n).
        ''' </summary>
        Public NoteNr As String
        ''' <summary>
        ''' Octave-placement rule such as playmode.nearinrange(lo-hi), playmode.widerange(lo-hi),
        ''' playmode.higher, playmode.lower or playmode.lastnote; any other text leaves the octaves
        ''' as the selector produced them.
        ''' </summary>
        Public PlayMode As String
        Public BeginUnit As Integer
        Public Begin As Integer
        Public DurationUnit As Integer
        Public Duration As Integer
        Public VoiceNr As Integer
    End Structure
    ''' <summary>
    ''' One parsed style file. Name is the lowercased name the file was loaded under; the
    ''' descriptive fields come from key=value lines inside the style section.
    ''' </summary>
    Public Structure Style_Info
        Public Name As String
        Public Genre As String
        Public Description As String
        Public RecommandedTempo As String
        Public TrySameID As Boolean
        Public Author As String
        Public Instruments() As Instrument_Info
    End Structure
    ''' <summary>
    ''' Only the styles the arrangement references, in the order LoadStyles first met them.
    ''' </summary>
    Dim Styles() As Style_Info
    ''' <summary>
    ''' Keyed by the lowercased style name itself, so Contains tells whether a name was already
    ''' collected.
    ''' </summary>
    Dim UsedStyles As New Microsoft.VisualBasic.Collection

    ''' <summary>
    ''' Variable table read by style conditions and play modes. Keys include currentchord,
    ''' currentbar.time, lastnote and lastoctave; every value is stored as a string, and
    ''' UpdateVariables rebuilds the table at the start of each conversion.
    ''' </summary>
    Dim VarList As New Collection

    Public Structure Midi_Info
        Dim Sequenz As Toub.Sound.Midi.MidiSequence
        ''' <summary>
        ''' Indexed by arrangement instrument number, like DeltaRests.
        ''' </summary>
        Dim Tracks() As Toub.Sound.Midi.MidiTrack
        ''' <summary>
        ''' Per track, ticks of silence waiting to be put in front of the next event: rest slots add
        ''' to it, and PlayNotes consumes it and stores what is left of its own bar style.
        ''' </summary>
        Dim DeltaRests() As Long
    End Structure
    ''' <summary>
    ''' Tick lengths of note values, filled by LoadMainSettings. A triplet value that does not
    ''' divide evenly is split into two equal notes (the "12" fields) and a third (the "3" fields)
    ''' that absorbs the rounding, so the three still add up to the straight value.
    ''' </summary>
    Public Structure DeltaTime_Info
        Dim Achtel As Integer
        Dim Viertel As Integer
        Dim Ganze As Integer
        Dim Halbe As Integer
        Dim Sechzehntel As Integer
        Dim Zweiunddreißigstel As Integer
        Dim ViertelTriole As Integer
        Dim Halbetriole As Integer
        Dim Achteltriole12 As Integer
        Dim Achteltriole3 As Integer
        Dim Sechzehnteltriole12 As Integer
        Dim Sechzehnteltriole3 As Integer
    End Structure

    ''' <summary>
    ''' Intermediate event inside PlayNotes. Ereignis 1 is note-on and 0 note-off; DeltaZeit is
    ''' absolute ticks from the start of the bar style and becomes relative only when written to the
    ''' track.
    ''' </summary>
    Public Structure MIDIEvent_Info
        Dim Ereignis As Integer
        Dim DeltaZeit As Long
        Dim Tonhöhe As Byte
        Dim Lautstärke As Byte
    End Structure

    ''' <summary>
    ''' Has to be filled by LoadMainSettings before any tick conversion; all tick arithmetic in this
    ''' module reads it.
    ''' </summary>
    Dim DeltaTimes As DeltaTime_Info


    ''' <summary>
    ''' Returns "" on success, otherwise the LoadStyles message, in which case nothing is written.
    ''' The steps share module state and run in a fixed order: tick table, arrangement, style files,
    ''' variables, tracks with count-in, bar rendering, track endings, save. If Main_Loop stops
    ''' early because no bar style fits, the tracks are still finished and the file is still saved.
    ''' </summary>
    Public Function StartConversion(ByVal Ref_Arrangement As Arrangement_Info, ByVal OutputFile As String) As String
        Dim ErrorMessage As String = ""
        ' The field initializer reads frm_main.StylePath only once; reading it here uses the value
        ' current at each conversion.
        Path_Styles = frm_main.StylePath


        LoadMainSettings()

        Arrangement = Ref_Arrangement

        ErrorMessage = LoadStyles()
        If ErrorMessage <> "" Then Return ErrorMessage

        UpdateVariables()

        ' Must follow LoadMainSettings, because the count-in length is taken from DeltaTimes.
        PrepareMidiinstruments()

        Main_Loop()

        FinishMIDITrack()

        MIDIOutput.Sequenz.Save(OutputFile)

        Return ErrorMessage
    End Function

    ''' <summary>
    ''' Pads each track with a velocity-0 Claves note lasting a whole note (640 ticks) followed by
    ''' EndOfTrack 640 ticks later, so every track ends 1280 ticks after its last written event.
    ''' </summary>
    Private Sub FinishMIDITrack()

        Dim i_track As Integer = 0

        For i_track = 0 To MIDIOutput.Tracks.Length - 1

            MIDIOutput.Tracks(i_track).Events.Add(New Toub.Sound.Midi.NoteOn(0, Toub.Sound.Midi.GeneralMidiPercussion.Claves, 0))
            MIDIOutput.Tracks(i_track).Events.Add(New Toub.Sound.Midi.NoteOff(DeltaTimes.Ganze, Toub.Sound.Midi.GeneralMidiPercussion.Claves, 0))

            MIDIOutput.Tracks(i_track).Events.Add(New Toub.Sound.Midi.EndOfTrack(DeltaTimes.Ganze))

        Next

    End Sub
    ''' <summary>
    ''' A whole note is 640 ticks; halving gives 320, 160, 80, 40 and 20. The divisions assign a
    ''' Double to an Integer, which rounds to the nearest whole number: 640 / 3 becomes 213 and 320
    ''' / 3 becomes 107.
    ''' </summary>
    Private Sub LoadMainSettings()
        DeltaTimes.Ganze = 640
        DeltaTimes.Halbe = DeltaTimes.Ganze / 2
        DeltaTimes.Viertel = DeltaTimes.Halbe / 2
        DeltaTimes.Achtel = DeltaTimes.Viertel / 2
        DeltaTimes.Sechzehntel = DeltaTimes.Achtel / 2
        DeltaTimes.Zweiunddreißigstel = DeltaTimes.Sechzehntel / 2

        DeltaTimes.Halbetriole = DeltaTimes.Ganze / 3
        DeltaTimes.ViertelTriole = DeltaTimes.Halbe / 3
        DeltaTimes.Achteltriole12 = DeltaTimes.Viertel / 3
        ' 160 Mod 3 = 1 means 160 / 3 was rounded down to 53, so the third eighth-triplet gets 54
        ' and 53 + 53 + 54 = 160. A remainder of 2 means the division rounded up, so the third
        ' note becomes one tick shorter instead.
        If DeltaTimes.Viertel Mod 3 = 1 Then
            DeltaTimes.Achteltriole3 = DeltaTimes.Achteltriole12 + 1
        ElseIf DeltaTimes.Viertel Mod 3 = 2 Then
            DeltaTimes.Achteltriole3 = DeltaTimes.Achteltriole12 - 1
        End If

        ' 80 / 3 rounds up to 27 and 80 Mod 3 = 2, so the third sixteenth-triplet gets 26: 27 + 27
        ' + 26 = 80.
        DeltaTimes.Sechzehnteltriole12 = DeltaTimes.Achtel / 3
        If DeltaTimes.Achtel Mod 3 = 1 Then
            DeltaTimes.Sechzehnteltriole3 = DeltaTimes.Sechzehnteltriole12 + 1
        ElseIf DeltaTimes.Achtel Mod 3 = 2 Then
            DeltaTimes.Sechzehnteltriole3 = DeltaTimes.Sechzehnteltriole12 - 1
        End If

    End Sub
    ''' <summary>
    ''' Creates the sequence and one track per arrangement instrument, sends each non-drum
    ''' instrument's program on its own channel, and with PreCount writes the count-in: side-stick
    ''' clicks on track 0 and a matching silent note on every other track so all parts begin bar one
    ''' together.
    ''' </summary>
    Private Sub PrepareMidiinstruments()
        Dim ZählSchläge As Integer
        Dim i_instrumentvoice As Byte = 0
        Dim i_instrument As Integer
        Dim Lautstärke As Byte = 60
        Dim TaktSplit() As String
        Dim DeltaZählTempo As Integer

        ' A fresh Midi_Info per conversion, so DeltaRests start at 0 for every track.
        MIDIOutput = New Midi_Info

        MIDIOutput.Sequenz = New Toub.Sound.Midi.MidiSequence(1, Arrangement.Tempo)
        ReDim MIDIOutput.Tracks(Arrangement.Instruments.Length - 1)
        ReDim MIDIOutput.DeltaRests(Arrangement.Instruments.Length - 1)

        'Instrumente der Arrangement dem Midi anbinden
        For i_instrument = 0 To Arrangement.Instruments.Length - 1
            ' The instrument index doubles as its MIDI channel; PlayNotes uses the same number for
            ' the note events.
            i_instrumentvoice = CByte(i_instrument)
            MIDIOutput.Tracks(i_instrument) = MIDIOutput.Sequenz.AddTrack()
            ' 250 marks a drum part, which gets no program change.
            If Arrangement.Instruments(i_instrument).SoundID <> 250 Then
                MIDIOutput.Tracks(i_instrument).Events.Add(New Toub.Sound.Midi.ProgramChange(0, i_instrumentvoice, Arrangement.Instruments(i_instrument).SoundID))
            End If
        Next i_instrument

        'Vorzählen
        TaktSplit = Arrangement.Bars(0).Time.Split("/")
        ZählSchläge = CInt(Val(TaktSplit(0)))
        DeltaZählTempo = 0
        If Arrangement.PreCount = True Then
            ' A denominator missing from this list leaves the click length at 0.
            If TaktSplit(1) = "1" Then DeltaZählTempo = DeltaTimes.Ganze
            If TaktSplit(1) = "2" Then DeltaZählTempo = DeltaTimes.Halbe
            If TaktSplit(1) = "4" Then DeltaZählTempo = DeltaTimes.Viertel
            If TaktSplit(1) = "8" Then DeltaZählTempo = DeltaTimes.Achtel
            If TaktSplit(1) = "16" Then DeltaZählTempo = DeltaTimes.Sechzehntel
            If TaktSplit(1) = "32" Then DeltaZählTempo = DeltaTimes.Zweiunddreißigstel

            ' Reuses i_instrument as a click counter. For "3/4" this writes three clicks, each
            ' NoteOn at delta 0 and NoteOff 160 ticks later, giving 480 ticks of count-in on track
            ' 0.
            For i_instrument = 1 To ZählSchläge
                MIDIOutput.Tracks(0).Events.Add(New Toub.Sound.Midi.NoteOn(0, Toub.Sound.Midi.GeneralMidiPercussion.SideStick, 120))
                MIDIOutput.Tracks(0).Events.Add(New Toub.Sound.Midi.NoteOff(DeltaZählTempo, Toub.Sound.Midi.GeneralMidiPercussion.SideStick, 120))
            Next i_instrument

            ' The other tracks would otherwise start at once; each gets one note whose velocity
            ' argument is 0, lasting clicks × click length (3 × 160 = 480 ticks for 3/4), which
            ' holds them until the count-in ends.
            If MIDIOutput.Tracks.Length > 1 Then
                For i_instrument = 1 To MIDIOutput.Tracks.Length - 1
                    i_instrumentvoice = CByte(i_instrument)

                    MIDIOutput.Tracks(i_instrument).Events.Add(New Toub.Sound.Midi.NoteOn(0, i_instrumentvoice, Lautstärke, 0))
                    MIDIOutput.Tracks(i_instrument).Events.Add(New Toub.Sound.Midi.NoteOff(ZählSchläge * DeltaZählTempo, i_instrumentvoice, Lautstärke, 0))

                Next i_instrument

            End If
        End If


    End Sub
    ''' <summary>
    ''' Renders the arrangement bar by bar and, inside a bar, instrument by instrument. For every
    ''' unconverted note slot it resolves the assigned style, instrument and substyle, derives the
    ''' slot's signature from ZählEinheit, collects bar styles with that signature or an equivalent
    ''' spelling, draws one by weight, publishes the current chord and position in VarList and hands
    ''' the choice to BarStyle_Anwenden, which appends to the instrument's track.
    ''' </summary>
    Private Sub Main_Loop()


        Dim i_bar As Integer = 0
        Dim i_instrument As Integer = 0
        Dim i_note As Integer = 0

        Dim TaktArt As String

        Dim BarStyleIndex As Integer
        Dim InstrIndex As Integer
        Dim SubStyleIndex As Integer

        ' The draw itself uses rand, a Random created per call, so the chosen bar styles can
        ' differ between runs.
        Randomize()

        Dim rand As New Random

        Dim aktposition As Long
        Dim pos As Integer

        TaktArt = ""
        For i_bar = 0 To Arrangement.Bars.Length - 1
            For i_instrument = 0 To Arrangement.Instruments.Length - 1
                ' lastnote is reset for each instrument in each bar, so playmode.higher and
                ' playmode.lower start from 0 at every instrument's bar instead of continuing
                ' across instruments.
                UpdateVar("lastnote", "0")
                If Arrangement.Instruments(i_instrument).Bars(i_bar).Converted = False Then
                    For i_note = 0 To Arrangement.Instruments(i_instrument).Bars(i_bar).Notes.Length - 1
                        ' Set inside the slot loop, so a bar with an empty Notes array stays
                        ' unmarked.
                        Arrangement.Instruments(i_instrument).Bars(i_bar).Converted = True
                        'Style-Informationen aktualisieren
                        BarStyleIndex = GetStyleIndex(Styles, Arrangement.Instruments(i_instrument).Bars(i_bar).Notes(i_note).AssignedStyle)
                        ' The three lookups return -1 for unknown names, so the names have to
                        ' match a loaded style, instrument and substyle.
                        InstrIndex = GetInstrumentIndex(Styles(BarStyleIndex).Instruments, Arrangement.Instruments(i_instrument).Bars(i_bar).Notes(i_note).AssignedStyleInstrument)
                        SubStyleIndex = GetSubStyleIndex(Styles(BarStyleIndex).Instruments(InstrIndex).SubStyles, Arrangement.Instruments(i_instrument).Bars(i_bar).Notes(i_note).AssignedSubStyle)

                        ' Maps the count-unit code to the signature the bar styles must carry.
                        ' Single-signature codes apply to every slot; for the codes from 100 up
                        ' each slot index gets its own part, e.g. code 101 gives "1/4", "1/4",
                        ' "1/2". An unknown code, or a slot index beyond the listed ones, keeps
                        ' the signature set last.
                        If Arrangement.Instruments(i_instrument).Bars(i_bar).ZählEinheit = 20 Then
                            TaktArt = "6/8"
                        ElseIf Arrangement.Instruments(i_instrument).Bars(i_bar).ZählEinheit = 3 Then
                            TaktArt = "3/4"
                        ElseIf Arrangement.Instruments(i_instrument).Bars(i_bar).ZählEinheit = 2 Then
                            TaktArt = "2/4"
                        ElseIf Arrangement.Instruments(i_instrument).Bars(i_bar).ZählEinheit = 4 Then
                            TaktArt = "1/4"
                        ElseIf Arrangement.Instruments(i_instrument).Bars(i_bar).ZählEinheit = 8 Then
                            TaktArt = "1/8"
                        ElseIf Arrangement.Instruments(i_instrument).Bars(i_bar).ZählEinheit = 5 Then
                            TaktArt = "3/8"
                        ElseIf Arrangement.Instruments(i_instrument).Bars(i_bar).ZählEinheit = 1 Then
                            TaktArt = "4/4"
                        ElseIf Arrangement.Instruments(i_instrument).Bars(i_bar).ZählEinheit = 100 Then 'TaktArt Walzer: 3/4+1/4
                            If i_note = 0 Then TaktArt = "3/4"
                            If i_note = 1 Then TaktArt = "1/4"
                        ElseIf Arrangement.Instruments(i_instrument).Bars(i_bar).ZählEinheit = 101 Then 'TaktArt Bossanova: 1/4+1/4+1/2
                            If i_note = 0 Then TaktArt = "1/4"
                            If i_note = 1 Then TaktArt = "1/4"
                            If i_note = 2 Then TaktArt = "1/2"
                        ElseIf Arrangement.Instruments(i_instrument).Bars(i_bar).ZählEinheit = 102 Then 'TaktArt Mutant/Tango: 1/2+1/4
                            If i_note = 0 Then TaktArt = "1/2"
                            If i_note = 1 Then TaktArt = "1/4"
                        ElseIf Arrangement.Instruments(i_instrument).Bars(i_bar).ZählEinheit = 103 Then 'TaktArt Victory/Bayou: 1/4+1/2
                            If i_note = 0 Then TaktArt = "1/4"
                            If i_note = 1 Then TaktArt = "1/2"
                        ElseIf Arrangement.Instruments(i_instrument).Bars(i_bar).ZählEinheit = 104 Then 'TaktArt Bayou 2: 1/4+1/4+1/2
                            If i_note = 0 Then TaktArt = "1/4"
                            If i_note = 1 Then TaktArt = "1/4"
                            If i_note = 2 Then TaktArt = "1/2"
                        ElseIf Arrangement.Instruments(i_instrument).Bars(i_bar).ZählEinheit = 105 Then 'TaktArt Pop/Fusion/blueswaltz: 1/2+1/4+1/4
                            If i_note = 0 Then TaktArt = "1/2"
                            If i_note = 1 Then TaktArt = "1/4"
                            If i_note = 2 Then TaktArt = "1/4"
                        ElseIf Arrangement.Instruments(i_instrument).Bars(i_bar).ZählEinheit = 110 Or Arrangement.Instruments(i_instrument).Bars(i_bar).ZählEinheit = 111 Then 'TaktArt Western/Polka/Slovacky 3/4+1/2
                            If i_note = 0 Then TaktArt = "3/4"
                            If i_note = 1 Then TaktArt = "1/2"
                        ElseIf Arrangement.Instruments(i_instrument).Bars(i_bar).ZählEinheit = 112 Then 'TaktArt Afro Cuban: 1/4+1/4+1/4+1/4+1/4
                            If i_note = 0 Then TaktArt = "1/4"
                            If i_note = 1 Then TaktArt = "1/4"
                            If i_note = 2 Then TaktArt = "1/4"
                            If i_note = 3 Then TaktArt = "1/4"
                            If i_note = 4 Then TaktArt = "1/4"
                        ElseIf Arrangement.Instruments(i_instrument).Bars(i_bar).ZählEinheit = 113 Then 'TaktArt Balkan/Bulgarian: 5/4
                            TaktArt = "5/4"
                        End If
                        'mögliche BarStyle's aussortieren
                        Dim UsedBarStyles As New Microsoft.VisualBasic.Collection
                        ' Exact string match on Time; the collection is new for each slot and
                        ' holds copies of the matching structures.
                        For i_barstyle = 0 To Styles(BarStyleIndex).Instruments(InstrIndex).SubStyles(SubStyleIndex).BarStyles.Length - 1
                            If Styles(BarStyleIndex).Instruments(InstrIndex).SubStyles(SubStyleIndex).BarStyles(i_barstyle).Time = TaktArt Then
                                UsedBarStyles.Add(Styles(BarStyleIndex).Instruments(InstrIndex).SubStyles(SubStyleIndex).BarStyles(i_barstyle))
                            End If
                        Next i_barstyle

                        ' Falls back to spellings of the same length in sixteenths: "4/4" also
                        ' accepts "1/1", "2/2" and "8/8" (16 each), and "3/4" accepts "6/8" and
                        ' "12/16" (12 each). "5/4" and other signatures without a list get no
                        ' alternatives.
                        If UsedBarStyles.Count = 0 Then 'wenn keine BarStyles mit Taktart gefunden, Taktartliste erstellen und nochmal durchlesen
                            Dim ArtListe As New Microsoft.VisualBasic.Collection

                            If TaktArt = "4/4" Then
                                ArtListe.Add("1/1")
                                ArtListe.Add("2/2")
                                ArtListe.Add("4/4")
                                ArtListe.Add("8/8")
                            End If
                            If TaktArt = "2/4" Then
                                ArtListe.Add("1/2")
                                ArtListe.Add("2/4")
                                ArtListe.Add("4/8")
                                ArtListe.Add("8/16")
                            End If
                            If TaktArt = "1/2" Then
                                ArtListe.Add("1/2")
                                ArtListe.Add("2/4")
                                ArtListe.Add("4/8")
                                ArtListe.Add("8/16")
                            End If
                            If TaktArt = "1/4" Then
                                ArtListe.Add("1/4")
                                ArtListe.Add("2/8")
                                ArtListe.Add("4/16")
                            End If
                            If TaktArt = "1/8" Then
                                ArtListe.Add("1/8")
                                ArtListe.Add("2/16")
                            End If
                            If TaktArt = "3/4" Then
                                ArtListe.Add("6/8")
                                ArtListe.Add("12/16")
                            End If
                            If TaktArt = "6/8" Then
                                ArtListe.Add("3/4")
                                ArtListe.Add("12/16")
                            End If
                            If TaktArt = "3/8" Then
                                ArtListe.Add("6/16")
                            End If

                            ' The outer loop over the bar styles keeps the candidates in file
                            ' order, whichever spelling matched.
                            For i_barstyle = 0 To Styles(BarStyleIndex).Instruments(InstrIndex).SubStyles(SubStyleIndex).BarStyles.Length - 1
                                For Each x In ArtListe
                                    If x.ToString = Styles(BarStyleIndex).Instruments(InstrIndex).SubStyles(SubStyleIndex).BarStyles(i_barstyle).Time Then
                                        UsedBarStyles.Add(Styles(BarStyleIndex).Instruments(InstrIndex).SubStyles(SubStyleIndex).BarStyles(i_barstyle))
                                    End If
                                Next
                            Next i_barstyle
                        End If
                        'wenn auch jetzt kein BarStyle ausgesucht werden kann....
                        If UsedBarStyles.Count = 0 Then
                            ' Shows a message containing the one-based bar number, then Return
                            ' leaves Main_Loop, so no later slot, instrument or bar is rendered.
                            MsgBox(md_language.Ü(67) & (i_bar + 1).ToString & md_language.Ü(68))
                            Return
                        End If
                        'Base Probabilitys in nummerischen Wert umrechnen
                        If UsedBarStyles.Count > 1 Then

                            ' Cumulative weights: element 0 stays 0 as the lower edge of the first
                            ' range and element k is the sum of the first k weights, matching the
                            ' 1-based collection.
                            Dim BaseProbabilityRange(UsedBarStyles.Count) As Long


                            For i_usedbarstyle = 1 To UsedBarStyles.Count
                                BaseProbabilityRange(i_usedbarstyle) = BaseProbabilityRange(i_usedbarstyle - 1) + CType(UsedBarStyles.Item(i_usedbarstyle), BarStyle_Info).Probabilty
                            Next i_usedbarstyle


                            ' Draws a value of at least 1 and below the total weight.
                            aktposition = rand.Next(1, BaseProbabilityRange(UsedBarStyles.Count))


                            ' Picks the candidate whose range (previous sum, own sum] contains the
                            ' draw: with weights 3 and 2 the sums are 0, 3, 5, and a draw of 4
                            ' lies in (3, 5], selecting the second candidate.
                            For i_usedbarstyle = 1 To UsedBarStyles.Count
                                If aktposition > BaseProbabilityRange(i_usedbarstyle - 1) And aktposition <= BaseProbabilityRange(i_usedbarstyle) Then
                                    pos = i_usedbarstyle
                                    Exit For
                                End If
                            Next i_usedbarstyle

                        Else
                            pos = 1
                        End If

                        'Aktualisieren von wichtigen Variablen
                        UpdateVar("currentchord", Arrangement.Bars(i_bar).Chords(i_note).FullChordName)
                        ' GetChordType keeps only the chord type, e.g. "Am7" gives "m7", so
                        ' conditions can test the quality regardless of the root.
                        UpdateVar("currentchord.type", GetChordType(Arrangement.Bars(i_bar).Chords(i_note).FullChordName))
                        ' currentbar and currentnote are zero-based indices stored as strings.
                        UpdateVar("currentbar", i_bar.ToString)
                        UpdateVar("currentbar.time", Arrangement.Bars(i_bar).Time)
                        UpdateVar("currentbar.chords", Arrangement.Bars(i_bar).Chords.Length.ToString)
                        UpdateVar("currentnote", i_note.ToString)


                        Akt_InstrumentIDEdit = i_instrument

                        ' The chosen item comes back from the collection as Object and is
                        ' converted to BarStyle_Info by the parameter.
                        BarStyle_Anwenden(i_instrument, UsedBarStyles(pos), Styles(BarStyleIndex).Instruments(InstrIndex), i_bar, i_note)


                    Next i_note
                End If
            Next i_instrument

        Next i_bar


    End Sub
    ''' <summary>
    ''' Drops the root letter and a following "b" or "#": "F#7" gives "7", "C" gives "" and "Bb/D"
    ''' gives "/D".
    ''' </summary>
    Private Function GetChordType(ByVal FullChord As String) As String


        FullChord.ToLower()

        If Mid(FullChord, 2, 1) = "b" Or Mid(FullChord, 2, 1) = "#" Then
            Return (Mid(FullChord, 3))
        Else
            Return (Mid(FullChord, 2))
        End If


    End Function
    ''' <summary>
    ''' A Collection item cannot be replaced in place and adding an existing key raises an error, so
    ''' an existing entry is removed first. Collection keys compare without regard to case, so the
    ''' lowercased removal finds the same entry.
    ''' </summary>
    Private Sub UpdateVar(ByVal Bezeichner As String, ByVal Wert As String)

        If VarList.Contains(Bezeichner) Then VarList.Remove(LCase(Bezeichner))
        VarList.Add(Wert, Bezeichner)


    End Sub
    ''' <summary>
    ''' The key has to exist; the Collection indexer raises an error for an unknown key.
    ''' </summary>
    Private Function GetVar(ByVal Bezeichner As String) As String
        Return VarList(LCase(Bezeichner)).ToString


    End Function
    ''' <summary>
    ''' Applies one bar style to one note slot. Its length in ticks is sixteenth ticks × sixteenths
    ''' of BarStyle.Time, e.g. "3/4" gives 40 × 12 = 480. Rest chords, a style without conditions or
    ''' no notes to play add that length to the track's DeltaRests so the next event waits;
    ''' otherwise PlayNotes writes the events and recalculates DeltaRests.
    ''' </summary>
    Private Sub BarStyle_Anwenden(ByVal InstrumentNr As Integer, ByVal BarStyle As BarStyle_Info, ByVal InstrumentIndex As Instrument_Info, ByVal p_bar As Integer, ByVal p_note As Integer)

        Dim RunThrough As Boolean = True

        'If note is "." then make a rest note else make a play mode note
        If Arrangement.Bars(p_bar).Chords(p_note).FullChordName = "." Then
            ' "." rests every track, drum parts included.
            MIDIOutput.DeltaRests(InstrumentNr) += GetDeltaDauer(16) * GetSechzehntelTakt(BarStyle.Time)
            Exit Sub
        ElseIf Arrangement.Bars(p_bar).Chords(p_note).FullChordName = ":" And InstrumentIndex.SoundID <> 250 Then
            ' ":" rests only parts whose style instrument is not a drum part; a drum part keeps
            ' playing its pattern.
            MIDIOutput.DeltaRests(InstrumentNr) += GetDeltaDauer(16) * GetSechzehntelTakt(BarStyle.Time)
            Exit Sub
        End If

        'Überprüfung der Bedigungen
        If IsNothing(BarStyle.Conditions) Then
            MIDIOutput.DeltaRests(InstrumentNr) += GetDeltaDauer(16) * GetSechzehntelTakt(BarStyle.Time)
            Exit Sub
        End If
        ' Each matching unit is passed to PlayNotes in turn with the bar-style length.
        For Each BarUnit As BarUnit_Info In BarStyle.Conditions
            'bei zutreffender Bedingung
            If CheckConditions(BarUnit.Conditions) = True Then
                PlayNotes(BarUnit.Notes, InstrumentNr, InstrumentIndex, GetDeltaDauer(16) * GetSechzehntelTakt(BarStyle.Time))
                RunThrough = False
            End If
        Next BarUnit
        'sonstige Bedingung ausführen, falls definiert
        If RunThrough Then
            If IsNothing(BarStyle.ElseCondition) Then
                MIDIOutput.DeltaRests(InstrumentNr) += GetDeltaDauer(16) * GetSechzehntelTakt(BarStyle.Time)
                Exit Sub
            ElseIf IsNothing(BarStyle.ElseCondition.Notes) Then
                ' An elsecondition section without playnote lines leaves Notes unset, which counts
                ' as a rest.
                MIDIOutput.DeltaRests(InstrumentNr) += GetDeltaDauer(16) * GetSechzehntelTakt(BarStyle.Time)
                Exit Sub
            Else
                PlayNotes(BarStyle.ElseCondition.Notes, InstrumentNr, InstrumentIndex, GetDeltaDauer(16) * GetSechzehntelTakt(BarStyle.Time))
            End If
        End If
    End Sub
    ''' <summary>
    ''' AND over all entries: an empty list gives True, and the first failing comparison gives
    ''' False. Entries with an unset part, from a condition text without "=" or "/=", are skipped.
    ''' Unquoted values are VarList lookups by name and quoted ones are literals, so
    ''' currentchord.type="m7" holds while the current chord is "Am7".
    ''' </summary>
    Public Function CheckConditions(ByVal Conditions() As Conditions_Info) As Boolean
        Dim True_False As Boolean = True

        For Each Bedingung As Conditions_Info In Conditions



            If IsNothing(Bedingung.Value1) Or IsNothing(Bedingung.Value2) Or IsNothing(Bedingung.Oper) Then

            Else

                Dim B_Wert As String
                Dim A_Wert As String


                'Wert A holen
                If InStr(Bedingung.Value1, """") = 0 Then
                    ' Looks the name up in VarList; the Collection indexer raises an error when
                    ' the name is not a key.
                    A_Wert = CStr(VarList(Bedingung.Value1))
                Else
                    A_Wert = Get_Content_Anführungszeichen(Bedingung.Value1)
                End If
                'Wert B holen
                If InStr(Bedingung.Value2, """") = 0 Then
                    B_Wert = CStr(VarList(Bedingung.Value2))

                Else
                    B_Wert = Get_Content_Anführungszeichen(Bedingung.Value2)
                End If
                'operator überprüfen
                If Bedingung.Oper = "" Then
                    ' An empty operator passes; any other unrecognised operator leaves the result
                    ' unchanged.
                    True_False = True
                ElseIf Bedingung.Oper = "=" Then
                    If A_Wert <> B_Wert Then
                        True_False = False
                    End If
                ElseIf Bedingung.Oper = "/=" Then
                    If A_Wert = B_Wert Then
                        True_False = False
                    Else
                        True_False = True
                    End If
                End If
            End If
            If True_False = False Then
                Exit For
            End If
        Next Bedingung
        CheckConditions = True_False
    End Function
    ''' <summary>
    ''' Turns a list of playnote entries into events on one track. Each entry expands to pitches,
    ''' and every pitch gets a note-on at (Begin − 1) × unit ticks and a note-off Duration × unit
    ''' ticks later: BeginUnit 4, Begin 3, DurationUnit 8, Duration 1 gives 320 and 400. Events are
    ''' sorted, shifted by the pending DeltaRests and written with relative deltas, and DeltaRests
    ''' becomes what remains of DeltaTaktDauer after the last event.
    ''' </summary>
    Public Sub PlayNotes(ByVal Notes() As PlayNotes_Info, ByVal InstrumentNr As Integer, ByVal InstrumentIndex As Instrument_Info, ByVal DeltaTaktDauer As Integer)

        Dim NoteEvents As New Microsoft.VisualBasic.Collection
        Dim NoteEvent As MIDIEvent_Info

        Dim ToneBegin As Integer
        Dim ToneEnd As Integer
        Dim Swing As Integer


        Dim IsDrumNote As Boolean = False

        ' Drum parts take note numbers literally and are written with the overloads that carry no
        ' channel.
        If InstrumentIndex.SoundID = 250 Then
            IsDrumNote = True
        End If
        'Alle Noten in ein Array auseinander nehmen
        For Each Note As PlayNotes_Info In Notes
            ' For melodic parts this also updates lastnote and lastoctave, which later entries of
            ' the same list see.
            Dim Tonhöhen() As Byte = PlayNotesGetTonhöhen(Note, IsDrumNote)
            For Each Ton As Byte In Tonhöhen

                NoteEvent = New MIDIEvent_Info
                NoteEvent.Tonhöhe = Ton
                NoteEvent.Ereignis = 1
                ' Velocity is read through Akt_InstrumentIDEdit, which Main_Loop sets to the same
                ' index as InstrumentNr.
                NoteEvent.Lautstärke = Arrangement.Instruments(Akt_InstrumentIDEdit).Volume
                'Delta Zeit berechnen
                NoteEvent.DeltaZeit = GetDeltaDauer(Note.BeginUnit) * (Note.Begin - 1)


                ' With swing, positions are counted in sixteenths from 1. Odd positions with (p +
                ' 3) Mod 4 = 0, i.e. 1, 5, 9, 13, are beats and stay put; the other odd positions,
                ' 3, 7, 11, 15, are offbeat eighths and move to two eighth-triplets after the
                ' preceding beat: position 3 becomes 0 × 40 + 2 × 53 = 106 ticks instead of 80.
                ' Even positions are not moved.
                If Arrangement.Swing = True Then
                    ToneBegin = GetSechzehntelDauer(Note.BeginUnit) * (Note.Begin - 1) + 1
                    If ToneBegin Mod 2 = 1 Then
                        If (ToneBegin + 3) Mod 4 = 0 Then
                            Swing = 1
                        Else
                            NoteEvent.DeltaZeit = (ToneBegin - 3) * GetDeltaDauer(16) + (DeltaTimes.Achteltriole12 * 2)
                            Swing = 2
                        End If
                    End If
                End If


                ' Keeps the note-on time so a swung note-off can be measured from it.
                ToneBegin = NoteEvent.DeltaZeit

                NoteEvents.Add(NoteEvent)

                NoteEvent = New MIDIEvent_Info
                NoteEvent.Tonhöhe = Ton
                NoteEvent.Ereignis = 0
                NoteEvent.Lautstärke = Arrangement.Instruments(Akt_InstrumentIDEdit).Volume
                NoteEvent.DeltaZeit = GetDeltaDauer(Note.BeginUnit) * (Note.Begin - 1) + GetDeltaDauer(Note.DurationUnit) * (Note.Duration)

                ' A length that is an odd number of eighths (even in sixteenths but not a multiple
                ' of 4) gets its end moved so a swung pair fills the beat: an on-beat eighth
                ' starting at 0 ends at 0 + 106 = 106, and the offbeat eighth starting at 106 ends
                ' at 106 + 54 = 160.
                If Arrangement.Swing = True Then
                    ToneEnd = GetSechzehntelDauer(Note.DurationUnit) * (Note.Duration)
                    If ToneEnd Mod 4 <> 0 Then
                        If ToneEnd Mod 2 = 0 Then
                            If Swing = 1 Then
                                NoteEvent.DeltaZeit = (ToneEnd - 2) * GetDeltaDauer(16) + (DeltaTimes.Achteltriole12 * 2) + ToneBegin
                            Else
                                'strake Änderung: DeltaTimes.Achteltriole12 --> .Achteltriole3
                                NoteEvent.DeltaZeit = (ToneEnd - 2) * GetDeltaDauer(16) + DeltaTimes.Achteltriole3 + ToneBegin
                            End If
                        End If
                    End If
                End If


                NoteEvents.Add(NoteEvent)
            Next Ton
        Next Note


        'Nach Zeit sortieren

        Dim posarray() As Long
        Dim pos2array() As Integer
        ' Indices run from 1 to Count to match the 1-based Collection; posarray holds the times
        ' and pos2array the original collection positions.
        ReDim posarray(NoteEvents.Count)
        ReDim pos2array(NoteEvents.Count)

        Dim i_note As Integer

        For i_note = 1 To NoteEvents.Count 'Array füllen
            NoteEvent = NoteEvents(i_note)
            posarray(i_note) = NoteEvent.DeltaZeit
            pos2array(i_note) = i_note
        Next i_note
        ' Swaps whenever the slot at i_note holds a smaller time than slot x, across all pairs,
        ' which leaves posarray in ascending time order with pos2array carrying each event's
        ' original index along.
        For i_note = 1 To NoteEvents.Count 'Sortierung
            For x = 1 To NoteEvents.Count
                If posarray(i_note) < posarray(x) Then
                    Dim l1 As Long
                    Dim l2 As Long

                    l1 = posarray(i_note)
                    l2 = pos2array(i_note)

                    posarray(i_note) = posarray(x)
                    pos2array(i_note) = pos2array(x)

                    posarray(x) = l1
                    pos2array(x) = l2
                End If
            Next
        Next i_note

        For i_note = 1 To NoteEvents.Count
            ' Adds the pending silence so the first event waits out the rests written before it.
            posarray(i_note) += (MIDIOutput.DeltaRests(InstrumentNr))
        Next i_note


        'Midi erstellen


        Dim isnoteoff As Boolean = False
        ' Events with the same tick form a group that is walked twice: with isnoteoff False only
        ' the note-offs are written, then i_note jumps back to notebegin and with isnoteoff True
        ' only the note-ons are written. isnoteon marks that the group's first event, which
        ' carries the tick gap, is already out, so the others get delta 0.
        Dim isnoteon As Boolean = False

        Dim notebegin As Integer = 1

        Dim Midichannel As Byte = CByte(InstrumentNr)
        ' Absolute tick of the last finished group; deltas are measured from it.
        Dim DeltaTimeSummary As Long = 0

        For i_note = 1 To NoteEvents.Count
            NoteEvent = NoteEvents(pos2array(i_note))
            ' Example: on at 0, off at 80, on at 80, off at 160 writes on (delta 0), off (delta
            ' 80), on (delta 0), off (delta 80). Writing offs before ons lets a pitch that ends
            ' where another note starts be released before the new attack.
            If NoteEvent.Ereignis = 0 And isnoteoff = False Then
                If isnoteon = True Then
                    If IsDrumNote Then
                        MIDIOutput.Tracks(InstrumentNr).Events.Add(New Toub.Sound.Midi.NoteOff(0, NoteEvent.Tonhöhe, NoteEvent.Lautstärke))
                    Else
                        MIDIOutput.Tracks(InstrumentNr).Events.Add(New Toub.Sound.Midi.NoteOff(0, Midichannel, NoteEvent.Tonhöhe, NoteEvent.Lautstärke))
                    End If
                Else
                    If IsDrumNote Then
                        MIDIOutput.Tracks(InstrumentNr).Events.Add(New Toub.Sound.Midi.NoteOff(posarray(i_note) - DeltaTimeSummary, NoteEvent.Tonhöhe, NoteEvent.Lautstärke))
                    Else
                        MIDIOutput.Tracks(InstrumentNr).Events.Add(New Toub.Sound.Midi.NoteOff(posarray(i_note) - DeltaTimeSummary, Midichannel, NoteEvent.Tonhöhe, NoteEvent.Lautstärke))
                    End If
                    isnoteon = True
                End If

            ElseIf NoteEvent.Ereignis = 1 And isnoteoff = True Then 'Note On
                If isnoteon = True Then
                    If IsDrumNote Then
                        MIDIOutput.Tracks(InstrumentNr).Events.Add(New Toub.Sound.Midi.NoteOn(0, NoteEvent.Tonhöhe, NoteEvent.Lautstärke))
                    Else
                        MIDIOutput.Tracks(InstrumentNr).Events.Add(New Toub.Sound.Midi.NoteOn(0, Midichannel, NoteEvent.Tonhöhe, NoteEvent.Lautstärke))
                    End If
                Else
                    If IsDrumNote Then
                        MIDIOutput.Tracks(InstrumentNr).Events.Add(New Toub.Sound.Midi.NoteOn(posarray(i_note) - DeltaTimeSummary, NoteEvent.Tonhöhe, NoteEvent.Lautstärke))
                    Else
                        MIDIOutput.Tracks(InstrumentNr).Events.Add(New Toub.Sound.Midi.NoteOn(posarray(i_note) - DeltaTimeSummary, Midichannel, NoteEvent.Tonhöhe, NoteEvent.Lautstärke))
                    End If
                    isnoteon = True

                End If
            End If

            'DeltaTime Status updaten
            If (i_note < NoteEvents.Count) Then
                ' A time change ends the current pass: after the note-off pass the loop rewinds
                ' for the note-on pass, and after the note-on pass DeltaTimeSummary moves to the
                ' group's time and the next group begins.
                If posarray(i_note) < posarray(i_note + 1) Then
                    If isnoteoff = True Then
                        DeltaTimeSummary += (posarray(i_note) - DeltaTimeSummary)
                        isnoteoff = False
                        notebegin = i_note + 1
                        isnoteon = False
                    Else
                        isnoteoff = True
                        ' Setting i_note to notebegin − 1 makes Next resume at notebegin.
                        i_note = notebegin - 1
                    End If
                End If
            End If
        Next i_note

        ' After the loop i_note is Count + 1, so posarray(i_note − 1) is the latest event time,
        ' and minus the old rest it is the pattern's own length. If that is shorter than the bar
        ' style, the gap becomes the new rest: bar 640, last note-off at 480 gives 160. An empty
        ' event list leaves a rest of bar length plus the old rest.
        If (posarray(i_note - 1)) - MIDIOutput.DeltaRests(InstrumentNr) < DeltaTaktDauer Then
            MIDIOutput.DeltaRests(InstrumentNr) = DeltaTaktDauer - ((posarray(i_note - 1)) - MIDIOutput.DeltaRests(InstrumentNr))
        Else
            MIDIOutput.DeltaRests(InstrumentNr) = 0
        End If



    End Sub
    ''' <summary>
    ''' Resolves one playnote entry into MIDI key numbers. Drum parts parse NoteNr directly; other
    ''' parts take the tones of the chord in currentchord, select some with NoteNr, place them in
    ''' octaves by PlayMode and convert them. As a side effect lastnote and lastoctave end up
    ''' describing the last tone of the returned array.
    ''' </summary>
    Private Function PlayNotesGetTonhöhen(ByVal Note As PlayNotes_Info, ByVal Drums As Boolean) As Byte()

        Dim Tonhöhen() As Byte
        Dim ReadedTonhöhen() As String
        Dim Töne() As Ton_Info
        Dim AkkordTöne() As Ton_Info
        Dim AkkordTypeName As String
        Dim StartNote As Integer
        Dim i_tonhöhen As Integer
        ReDim Töne(0)
        ReDim Tonhöhen(0)
        AkkordTypeName = VarList.Item("currentchord").ToString

        'NotenNr einlesen
        If Drums = True Then

            ' "36-38" yields keys 36 and 38; parts that Val cannot read become 0.
            ReadedTonhöhen = Note.NoteNr.Split("-")
            ReDim Tonhöhen(ReadedTonhöhen.Length - 1)
            Dim i_notex As Integer
            For i_notex = 0 To ReadedTonhöhen.Length - 1
                Tonhöhen(i_notex) = CByte(Val(ReadedTonhöhen(i_notex)))
            Next

            Return Tonhöhen
        End If
        ' Akkord_Töne returns spelled tones at octave 0, with a slash bass, when present, at index
        ' 0.
        AkkordTöne = Akkord_Töne(AkkordTypeName)
        If Note.NoteNr = "currentchord.allnotes" Then 'Alle Töne des momentanen Akkordes
            Töne = CType(AkkordTöne.Clone, Ton_Info())
        ElseIf Note.NoteNr = "currentchord.bassnote" Then 'Basston des momentanen Akkordes
            ' Keeps the first element only: the slash bass when there is one, otherwise the root.
            Töne = CType(AkkordTöne.Clone, Ton_Info())
            ReDim Preserve Töne(0)
        ElseIf Note.NoteNr = "currentchord.alltoneswobass" Then 'Alle Töne(ohne Bass)
            ' Without a slash every tone is kept; with one, the bass at index 0 is dropped.
            If InStr(AkkordTypeName, "/") = 0 Then
                Töne = CType(AkkordTöne.Clone, Ton_Info())
            Else
                ReDim Töne(AkkordTöne.Length - 2)
                For i_tonhöhen = 0 To Töne.Length - 1
                    Töne(i_tonhöhen) = AkkordTöne(i_tonhöhen + 1)
                Next
            End If
        ElseIf Left(Note.NoteNr, 18) = "currentchord.note(" Then
            ' Zero-based index into the chord tones; an index past the end falls back to 0, so
            ' currentchord.note(5) on a triad plays index 0.
            Dim Note_Nr As Integer = CInt(Val(Get_Content_Of_Brackets(Note.NoteNr)))
            ReDim Töne(0)
            If Note_Nr > AkkordTöne.Length - 1 Then Note_Nr = 0
            Töne(0) = AkkordTöne(Note_Nr)

        ElseIf Left(Note.NoteNr, 21) = "currentchord.addnote(" Then
            ' addnote(i-n) takes tone i and raises it n semitones: addnote(0-2) on a C chord gives
            ' D.
            Dim addnote() As String = Get_Content_Of_Brackets(Note.NoteNr).Split("-")
            ReDim Töne(0)
            Töne(0) = AddIntervallToTon(CInt(Val(addnote(1))), AkkordTöne(CInt(Val(addnote(0)))))
        End If

        'PlayModes
        'Nearinrange
        If InStr(Note.PlayMode, "playmode.nearinrange") > 0 Then
            ' The range is "lo-hi" inside the brackets, e.g. playmode.nearinrange(48-72).
            Dim playmoderanges() As String = Get_Content_Of_Brackets(Note.PlayMode).Split("-")

            ' Each tone takes the lowest octave from −5 upward whose key lies in the range: E with
            ' range 48-72 lands in octave −1 at 48 + 4 = 52. A tone that fits no octave keeps the
            ' octave it had.
            For i_ran As Integer = 0 To Töne.Length - 1
                Dim i_octave As Integer = -5 'Oktave
                For i_octave = -5 To 10
                    ' For a flat at octave −5, C flat would give 0 − 1, which a Byte cannot hold,
                    ' so that octave is skipped for flats.
                    If i_octave = -5 And Töne(i_ran).Vorzeichen = 2 Then i_octave += 1
                    If (Get_MIDI_Tonhöhe(i_octave, Töne(i_ran).TonNr, Töne(i_ran).Vorzeichen) >= Val(playmoderanges(0)) And Get_MIDI_Tonhöhe(i_octave, Töne(i_ran).TonNr, Töne(i_ran).Vorzeichen) <= Val(playmoderanges(1))) Then
                        Töne(i_ran).Oktave = i_octave
                        UpdateVar("lastnote", CStr(Get_MIDI_Tonhöhe(Töne(i_ran).Oktave, Töne(i_ran).TonNr, Töne(i_ran).Vorzeichen)))
                        Exit For
                    End If
                Next
            Next i_ran
            ' Whole chords are then spread so no octave holds more than three tones.
            If Note.NoteNr = "currentchord.allnotes" Or Note.NoteNr = "currentchord.alltoneswobass" Then Töne = TöneStrecken(Töne, 3)
        ElseIf InStr(Note.PlayMode, "playmode.widerange") > 0 Then
            ' Same octave search as nearinrange, followed by padding to six tones.
            Dim playmoderanges() As String = Get_Content_Of_Brackets(Note.PlayMode).Split("-")

            For i_ran As Integer = 0 To Töne.Length - 1
                Dim i_octave As Integer = -5 'Oktave
                For i_octave = -5 To 10
                    If i_octave = -5 And Töne(i_ran).Vorzeichen = 2 Then i_octave += 1
                    If (Get_MIDI_Tonhöhe(i_octave, Töne(i_ran).TonNr, Töne(i_ran).Vorzeichen) >= Val(playmoderanges(0)) And Get_MIDI_Tonhöhe(i_octave, Töne(i_ran).TonNr, Töne(i_ran).Vorzeichen) <= Val(playmoderanges(1))) Then
                        Töne(i_ran).Oktave = i_octave
                        UpdateVar("lastnote", CStr(Get_MIDI_Tonhöhe(Töne(i_ran).Oktave, Töne(i_ran).TonNr, Töne(i_ran).Vorzeichen)))
                        Exit For
                    End If
                Next
            Next i_ran
            ' Chords of fewer than six tones are filled up by repeating tones from the start one
            ' octave higher: C E G becomes C E G C E G with the last three an octave up.
            If Töne.Length < 6 Then
                Dim i_toneneu As Integer = 0
                Dim i_tonaltbase As Integer = -1
                StartNote = Töne.Length
                ReDim Preserve Töne(5) 'Erweiterung des Arrays zu 6 Werte
                For i_toneneu = StartNote To 5

                    i_tonaltbase += 1
                    Töne(i_toneneu) = Töne(i_tonaltbase)
                    Töne(i_toneneu).Oktave += 1
                Next
            End If
            If Note.NoteNr = "currentchord.allnotes" Or Note.NoteNr = "currentchord.alltoneswobass" Then Töne = TöneStrecken(Töne, 3)
        ElseIf InStr(Note.PlayMode, "playmode.higher") > 0 Then
            For i_ran As Integer = 0 To Töne.Length - 1
                Dim i_octave As Integer = -5 'Oktave
                For i_octave = -5 To 4
                    If i_octave = -5 And Töne(i_ran).Vorzeichen = 2 Then i_octave += 1
                    ' Compares the key with the stored lastnote, and each placed tone becomes the
                    ' new lastnote, so the tones climb: after lastnote 64, C E G become 72, 76 and
                    ' 79.
                    If Get_MIDI_Tonhöhe(i_octave, Töne(i_ran).TonNr, Töne(i_ran).Vorzeichen) > GetVar("lastnote") Then
                        Töne(i_ran).Oktave = i_octave
                        UpdateVar("lastnote", CStr(Get_MIDI_Tonhöhe(Töne(i_ran).Oktave, Töne(i_ran).TonNr, Töne(i_ran).Vorzeichen)))
                        UpdateVar("lastoctave", Töne(i_ran).Oktave.ToString)
                        Exit For
                    End If
                Next
            Next i_ran
        ElseIf InStr(Note.PlayMode, "playmode.lower") > 0 Then
            ' Mirrors playmode.higher: searching from octave 4 downward, each tone takes the first
            ' pitch below lastnote. As in the modes above, a flat skips octave -5, where C flat has
            ' no pitch.
            For i_ran As Integer = 0 To Töne.Length - 1
                Dim i_octave As Integer = 10 'Oktave
                For i_octave = 4 To -5 Step -1
                    If i_octave = -5 And Töne(i_ran).Vorzeichen = 2 Then Exit For
                    If Get_MIDI_Tonhöhe(i_octave, Töne(i_ran).TonNr, Töne(i_ran).Vorzeichen) < GetVar("lastnote") Then
                        Töne(i_ran).Oktave = i_octave
                        UpdateVar("lastnote", CStr(Get_MIDI_Tonhöhe(Töne(i_ran).Oktave, Töne(i_ran).TonNr, Töne(i_ran).Vorzeichen)))
                        UpdateVar("lastoctave", Töne(i_ran).Oktave.ToString)
                        Exit For
                    End If
                Next
            Next i_ran
        ElseIf InStr(Note.PlayMode, "playmode.lastnote") > 0 Then
            ' Places the tone at index i_tonhöhen in the octave stored as lastoctave by an earlier
            ' placement.
            Töne(i_tonhöhen).Oktave = CInt(Val(GetVar("lastoctave")))
            UpdateVar("lastnote", CStr(Get_MIDI_Tonhöhe(Töne(i_tonhöhen).Oktave, Töne(i_tonhöhen).TonNr, Töne(i_tonhöhen).Vorzeichen)))
            UpdateVar("lastoctave", Töne(i_tonhöhen).Oktave.ToString)
        End If


        ' After conversion lastnote and lastoctave are overwritten with the last tone of the
        ' array, so the next entry's higher or lower placement continues from there.
        ReDim Tonhöhen(Töne.Length - 1)
        'Umrechnung der Ton_Info in Tonhöhe
        For i_tonhöhen = 0 To Töne.Length - 1
            Tonhöhen(i_tonhöhen) = Get_MIDI_Tonhöhe(Töne(i_tonhöhen).Oktave, Töne(i_tonhöhen).TonNr, Töne(i_tonhöhen).Vorzeichen)
        Next i_tonhöhen
        UpdateVar("lastnote", CStr(Get_MIDI_Tonhöhe(Töne(i_tonhöhen - 1).Oktave, Töne(i_tonhöhen - 1).TonNr, Töne(i_tonhöhen - 1).Vorzeichen)))
        UpdateVar("lastoctave", Töne(i_tonhöhen - 1).Oktave.ToString)
        Return Tonhöhen
    End Function
    ''' <summary>
    ''' Limits tones per octave, counting per octave at index octave + 10 (octaves −10 to 10). A
    ''' tone in a full octave moves to the nearest higher octave with room: six tones all in octave
    ''' 0 with a limit of 3 keep the first three and move the next three to octave 1. A tone with no
    ''' room up to octave 10 stays where it is.
    ''' </summary>
    Private Function TöneStrecken(ByVal Töne() As Ton_Info, Optional ByVal TonMaximumProOktave As Integer = 3) As Ton_Info()

        Dim i_töne As Integer
        Dim i_oktaven As Integer
        Dim oktaventonnumbers(20) As Integer


        For i_töne = 0 To Töne.Length - 1
            If oktaventonnumbers(Töne(i_töne).Oktave + 10) < TonMaximumProOktave Then
                oktaventonnumbers(Töne(i_töne).Oktave + 10) += 1
            Else
                For i_oktaven = Töne(i_töne).Oktave + 1 To 10 Step 1
                    If oktaventonnumbers(i_oktaven + 10) < TonMaximumProOktave Then
                        oktaventonnumbers(i_oktaven + 10) += 1
                        Töne(i_töne).Oktave = i_oktaven
                        Exit For
                    End If
                Next
            End If

        Next

        Return Töne
    End Function
    ''' <summary>
    ''' Raises a tone by Halbtöne semitones one step at a time along its spelling: a natural becomes
    ''' sharp, a sharp becomes the next natural, a flat becomes natural, and E and B step directly
    ''' to F and to C of the next octave. C + 2 goes C, C#, D; E + 1 gives F.
    ''' </summary>
    Private Function AddIntervallToTon(ByVal Halbtöne As Integer, ByVal Ton As Ton_Info) As Ton_Info
        Dim i_halbtöne As Integer

        For i_halbtöne = 1 To Halbtöne
            If Ton.TonNr = 7 And Ton.Vorzeichen = 0 Then
                Ton.TonNr = 1
                Ton.Oktave += 1
            ElseIf Ton.TonNr = 3 And Ton.Vorzeichen = 0 Then
                Ton.TonNr = Ton.TonNr + 1
            Else
                If Ton.Vorzeichen = 0 Then
                    Ton.Vorzeichen = 1
                ElseIf Ton.Vorzeichen = 1 Then
                    Ton.Vorzeichen = 0
                    Ton.TonNr = Ton.TonNr + 1
                ElseIf Ton.Vorzeichen = 2 Then
                    Ton.Vorzeichen = 0
                End If
            End If
        Next



        Return Ton
    End Function
    ''' <summary>
    ''' Converts a note-value denominator to ticks: 1 gives 640, 4 gives 160, 16 gives 40, and any
    ''' other value gives 0.
    ''' </summary>
    Private Function GetDeltaDauer(ByVal Dauer As Integer) As Long

        Dim DeltaDauer As Long = 0
        If Dauer = 1 Then DeltaDauer = DeltaTimes.Ganze
        If Dauer = 2 Then DeltaDauer = DeltaTimes.Halbe
        If Dauer = 4 Then DeltaDauer = DeltaTimes.Viertel
        If Dauer = 8 Then DeltaDauer = DeltaTimes.Achtel
        If Dauer = 16 Then DeltaDauer = DeltaTimes.Sechzehntel
        If Dauer = 32 Then DeltaDauer = DeltaTimes.Zweiunddreißigstel
        Return DeltaDauer

    End Function
    ''' <summary>
    ''' For one note slot returns three numbers: element 1 is the bar, element 0 ends up as the
    ''' length of one slot in sixteenths, and element 2 starts as the slot itself and, when a
    ''' following slot breaks the run by a chord change at the slot boundary or a missing
    ''' BelongsToLastNote flag, becomes the slot before the break.
    ''' </summary>
    Private Function GetMaximumBarStyleSize(ByVal i_instrument As Integer, ByVal i_bar As Integer, ByVal i_note As Integer) As Integer()
        Dim SixthMax(2) As Integer
        Dim SixthSum As Integer
        Dim TonNummer As Integer

        Dim Chord As String
        Dim Chord_Next As String
        SixthMax(1) = i_bar
        SixthMax(2) = i_note
        SixthSum = GetSechzehntelDauer(Arrangement.Instruments(i_instrument).Bars(i_bar).ZählEinheit)
        TonNummer = -1

        If i_note > 0 Or i_bar = Arrangement.Bars.Length - 1 Then
            If i_note < Arrangement.Instruments(i_instrument).Bars(i_bar).Notes.Length - 1 Then
                For i_nextnote = i_note + 1 To Arrangement.Instruments(i_instrument).Bars(i_bar).Notes.Length - 1
                    Chord_Next = GetChordAtLocation(i_bar, SixthSum)
                    SixthSum += GetSechzehntelDauer(Arrangement.Instruments(i_instrument).Bars(i_bar).ZählEinheit)

                    Chord = GetChordAtLocation(i_bar, SixthSum)

                    If Chord = Chord_Next And Arrangement.Instruments(i_instrument).Bars(i_bar).Notes(i_nextnote).BelongsToLastNote = True Then

                    Else
                        SixthMax(2) = i_nextnote - 1
                        SixthSum -= GetSechzehntelDauer(Arrangement.Instruments(i_instrument).Bars(i_bar).ZählEinheit)

                        Exit For
                    End If

                Next i_nextnote
            End If
        ElseIf i_note = 0 Then
            If i_note < Arrangement.Instruments(i_instrument).Bars(i_bar).Notes.Length - 1 Then
                For i_nextnote = i_note + 1 To Arrangement.Instruments(i_instrument).Bars(i_bar).Notes.Length - 1
                    Chord_Next = GetChordAtLocation(i_bar, SixthSum)
                    SixthSum += GetSechzehntelDauer(Arrangement.Instruments(i_instrument).Bars(i_bar).ZählEinheit)

                    Chord = GetChordAtLocation(i_bar, SixthSum)

                    If Chord = Chord_Next And Arrangement.Instruments(i_instrument).Bars(i_bar).Notes(i_nextnote).BelongsToLastNote = True Then

                    Else
                        SixthMax(2) = i_nextnote - 1
                        SixthSum -= GetSechzehntelDauer(Arrangement.Instruments(i_instrument).Bars(i_bar).ZählEinheit)

                        Exit For
                    End If
                Next i_nextnote
            End If
        End If


        SixthMax(0) = SixthSum
        SixthMax(0) = GetSechzehntelDauer(Arrangement.Instruments(i_instrument).Bars(i_bar).ZählEinheit)


        Return SixthMax
    End Function

    ''' <summary>
    ''' Length of a signature in sixteenths, numerator × sixteenths per beat: "3/4" gives 3 × 4 =
    ''' 12, "6/8" gives 6 × 2 = 12, "5/4" gives 20. The text must contain "/".
    ''' </summary>
    Private Function GetSechzehntelTakt(ByVal TaktArt As String) As Integer
        'Ermittelt die Takstärke in Sechzehntelbeats
        Dim TaktSechzehntel As Integer
        Dim TaktSplit() As String
        Dim LenghtOfOneBeat As Integer


        TaktSplit = TaktArt.Split("/")

        LenghtOfOneBeat = GetSechzehntelDauer(CInt(Val(TaktSplit(1))))
        TaktSechzehntel = Val(TaktSplit(0)) * LenghtOfOneBeat


        Return TaktSechzehntel


    End Function
    ''' <summary>
    ''' Returns the lowercased chord sounding at a sixteenth position of a bar. Every chord gets the
    ''' same slot length from the bar's ZählEinheit and the first slot whose end is at or after
    ''' Sixth wins: with 4 sixteenths per slot, position 6 falls in the second slot (4 &lt; 6 ≤ 8).
    ''' Past the last slot it returns "".
    ''' </summary>
    Private Function GetChordAtLocation(ByVal Bar As Integer, ByVal Sixth As Integer) As String
        Dim Chord As String = ""
        Dim EntryNote As Integer
        Dim LengthOfAllBeats As Integer


        'Errechnen in welcher Position in der momentane Chord liegt
        LengthOfAllBeats = 0
        For EntryNote = 0 To Arrangement.Bars(Bar).Chords.Length - 1
            LengthOfAllBeats += GetSechzehntelDauer(Arrangement.Bars(Bar).ZählEinheit)

            If Sixth <= LengthOfAllBeats Then
                Chord = Arrangement.Bars(Bar).Chords(EntryNote).FullChordName
                Exit For
            End If
        Next EntryNote


        Return LCase(Chord)
    End Function
    ''' <summary>
    ''' Sixteenths per note value: denominators 16, 8, 4, 2, 1 give 1, 2, 4, 8, 16; codes 3, 5 and 9
    ''' give 12, 6 and 3, and 20 gives 12; any other value gives −1.
    ''' </summary>
    Private Function GetSechzehntelDauer(ByVal Dauer As Integer) As Integer

        Dim SechzehntelDauer As Integer = -1
        If Dauer = 16 Then SechzehntelDauer = 1
        If Dauer = 8 Then SechzehntelDauer = 2
        If Dauer = 4 Then SechzehntelDauer = 4
        If Dauer = 2 Then SechzehntelDauer = 8
        If Dauer = 1 Then SechzehntelDauer = 16

        If Dauer = 3 Then SechzehntelDauer = 12 'für Triole
        If Dauer = 5 Then SechzehntelDauer = 6
        If Dauer = 9 Then SechzehntelDauer = 3

        If Dauer = 20 Then SechzehntelDauer = 12 'für 6/8
        Return SechzehntelDauer
    End Function
    ''' <summary>
    ''' Case-insensitive linear search; the first matching name wins and −1 means not found.
    ''' </summary>
    Private Function GetInstrumentIndex(ByVal Instrument() As Instrument_Info, ByVal InstrumentName As String) As Integer
        Dim instrument_id As Integer = -1
        For i_instrument = 0 To Instrument.Length - 1
            If LCase(Instrument(i_instrument).Name) = LCase(InstrumentName) Then
                instrument_id = i_instrument
                Exit For
            End If
        Next

        Return instrument_id
    End Function
    ''' <summary>
    ''' Case-insensitive linear search over the loaded styles; −1 means not found.
    ''' </summary>
    Private Function GetStyleIndex(ByVal Style() As Style_Info, ByVal StyleName As String) As Integer
        Dim style_id As Integer = -1
        For i_style = 0 To Style.Length - 1
            If LCase(Style(i_style).Name) = LCase(StyleName) Then
                style_id = i_style
                Exit For
            End If
        Next

        Return style_id
    End Function
    ''' <summary>
    ''' Case-insensitive linear search over the substyles; −1 means not found.
    ''' </summary>
    Private Function GetSubStyleIndex(ByVal SubStyle() As SubStyle_Info, ByVal SubStyleName As String) As Integer
        Dim substyle_id As Integer = -1
        For i_substyle = 0 To SubStyle.Length - 1
            If LCase(SubStyle(i_substyle).Name) = LCase(SubStyleName) Then
                substyle_id = i_substyle
                Exit For
            End If
        Next

        Return substyle_id
    End Function
    ''' <summary>
    ''' Rebuilds VarList from scratch, so no variable carries over between conversions.
    ''' Arrangement-wide counts are stored once, e.g. two bars with 1 and 3 chords give
    ''' arrangement.chords = "4", and the current* keys start as "none" so conditions can read them
    ''' before Main_Loop sets them.
    ''' </summary>
    Private Sub UpdateVariables()
        VarList = New Collection
        VarList.Add(Arrangement.Bars.Length.ToString, "arrangement.bars")
        Dim ZählNoten As Integer = 0
        Dim i_bar As Integer

        For i_bar = 0 To Arrangement.Bars.Length - 1
            ZählNoten = ZählNoten + Arrangement.Bars(i_bar).Chords.Length
        Next i_bar

        VarList.Add(ZählNoten.ToString, "arrangement.chords")
        VarList.Add("none", "currentbar")
        VarList.Add("none", "currentbar.time")
        VarList.Add("none", "currentbar.chords")
        VarList.Add("none", "currentchord")

    End Sub
    ''' <summary>
    ''' Finds each style the arrangement uses, checks that its .b2p file exists under Path_Styles,
    ''' and parses the files line by line into Styles. Lines are normalised by Code_Make_Up, section
    ''' headers are pushed on Tags and end lines pop them, and key lines are routed by the innermost
    ''' open section. Returns "" on success or a message naming the problem.
    ''' </summary>
    Private Function LoadStyles() As String
        Dim ErrorMessage As String = ""


        ' Collects each distinct style name used by any note, lowercased. UsedStyles starts empty
        ' on every call, so only this arrangement's styles are needed and loaded.
        UsedStyles = New Microsoft.VisualBasic.Collection
        ' Every instrument needs a Bars array and every bar a Notes array, since For Each over an
        ' unset array raises an error.
        For Each Instrument As ArrInstruments_Info In Arrangement.Instruments
            For Each Bar As ArrBars_Info In Instrument.Bars
                For Each Note As ArrNote_Info In Bar.Notes
                    If UsedStyles.Contains(LCase(Note.AssignedStyle)) = False Then
                        UsedStyles.Add(LCase(Note.AssignedStyle), LCase(Note.AssignedStyle))
                    End If
                Next Note
            Next Bar
        Next Instrument

        If UsedStyles.Count = 0 Then
            ErrorMessage = "There is no style used in this arrangement."
            Return ErrorMessage
        End If

        'Verfügbarkeit der gesuchten Styles abfragen

        For Each UsedStyle In UsedStyles
            ' All files are checked before any is opened, so a missing file stops the load before
            ' Styles is touched.
            If IO.File.Exists(Path_Styles + UsedStyle + ".b2p") = False Then
                ErrorMessage = "The file of the style " & UsedStyle.ToString & " could not be found."
                Return ErrorMessage
            End If
        Next

        'Informationen laden
        ReDim Styles(UsedStyles.Count - 1)

        Dim i_style As Integer = 0

        Dim SaveFile As IO.StreamReader
        Dim AktInhalt As String
        ' Stack of open section headers, shared by all files, so each file has to close every
        ' section it opens for the next file to start with an empty stack.
        Dim Tags As New Microsoft.VisualBasic.Collection
        Dim ActTag As String = ""

        ' −1 means no section of that level yet; each new header increments its counter, resets
        ' the deeper ones, and grows the matching array by one.
        Dim ZählInstrument As Integer = -1
        Dim ZählSub As Integer = -1
        Dim ZählBar As Integer = -1
        Dim ZählCondition As Integer = -1

        For i_style = 0 To UsedStyles.Count - 1
            ZählInstrument = -1
            ZählSub = -1
            ZählBar = -1
            ZählCondition = -1
            ' The style keeps the lowercased name it was collected under, which GetStyleIndex
            ' compares case-insensitively.
            Styles(i_style).Name = UsedStyles.Item(i_style + 1).ToString

            SaveFile = IO.File.OpenText(Path_Styles & UsedStyles.Item(i_style + 1).ToString & ".b2p")
            Do
                ' Spaces outside quotes are removed and everything outside quotes lowercased, so
                ' keywords match regardless of case and spacing while quoted names keep their
                ' text.
                AktInhalt = Code_Make_Up(SaveFile.ReadLine)

                'Tag - Index aktualisieren
                If AktInhalt = "style" Then
                    Tags.Add(AktInhalt)
                End If
                ' A header such as instrument"Bass","33","1","100" is split on commas and each
                ' field's quoted text taken: name, sound id, voices, velocity.
                If Left(AktInhalt, 10) = "instrument" Then
                    Tags.Add(AktInhalt)
                    ZählInstrument += 1
                    ZählSub = -1
                    ZählBar = -1
                    ZählCondition = -1
                    ' Grows the instrument array by one; ReDim Preserve also creates it for the
                    ' first instrument.
                    ReDim Preserve Styles(i_style).Instruments(ZählInstrument)
                    Dim zeile() As String = AktInhalt.Split(",")
                    Styles(i_style).Instruments(ZählInstrument).Name = Get_Content_Anführungszeichen(zeile(0))
                    Styles(i_style).Instruments(ZählInstrument).SoundID = CByte(Val(Get_Content_Anführungszeichen(zeile(1))))
                    Styles(i_style).Instruments(ZählInstrument).Voices = CInt(Val(Get_Content_Anführungszeichen(zeile(2))))
                    Styles(i_style).Instruments(ZählInstrument).Velocity = CByte(Val(Get_Content_Anführungszeichen(zeile(3))))
                End If
                If Left(AktInhalt, 8) = "substyle" Then ' Neue Substyle
                    Tags.Add(AktInhalt)
                    ZählSub += 1
                    ZählBar = -1
                    ZählCondition = -1
                    ReDim Preserve Styles(i_style).Instruments(ZählInstrument).SubStyles(ZählSub)
                    Styles(i_style).Instruments(ZählInstrument).SubStyles(ZählSub).Name = Get_Content_Anführungszeichen(AktInhalt)
                End If
                If Left(AktInhalt, 8) = "barstyle" Then ' Neue Barstyle
                    Tags.Add(AktInhalt)
                    ZählBar += 1
                    ZählCondition = -1
                    ReDim Preserve Styles(i_style).Instruments(ZählInstrument).SubStyles(ZählSub).BarStyles(ZählBar)
                    ' Bracket contents split on commas: quoted ID, weight, bar count, quoted
                    ' signature, e.g. barstyle("a1",3,1,"4/4").
                    Dim zeile() As String = Get_Content_Of_Brackets(AktInhalt).Split(",")
                    Styles(i_style).Instruments(ZählInstrument).SubStyles(ZählSub).BarStyles(ZählBar).ID = Get_Content_Anführungszeichen(zeile(0))
                    Styles(i_style).Instruments(ZählInstrument).SubStyles(ZählSub).BarStyles(ZählBar).Probabilty = CLng(Val(zeile(1)))
                    Styles(i_style).Instruments(ZählInstrument).SubStyles(ZählSub).BarStyles(ZählBar).BarsCount = CInt(Val(zeile(2)))
                    Styles(i_style).Instruments(ZählInstrument).SubStyles(ZählSub).BarStyles(ZählBar).Time = Get_Content_Anführungszeichen(zeile(3))
                End If
                ' Each comma-separated part of condition(...) becomes one comparison. "/=" is
                ' checked first because it also contains "="; a part with neither operator stays
                ' unset and CheckConditions skips it. In condition(currentchord.type="m7") the
                ' quotes stay in Value2, which marks it as a literal.
                If Left(AktInhalt, 9) = "condition" Then ' Neue Condition
                    Tags.Add(AktInhalt)
                    ZählCondition += 1

                    ReDim Preserve Styles(i_style).Instruments(ZählInstrument).SubStyles(ZählSub).BarStyles(ZählBar).Conditions(ZählCondition)
                    Dim zeile() As String = Get_Content_Of_Brackets(AktInhalt).Split(",")
                    ReDim Styles(i_style).Instruments(ZählInstrument).SubStyles(ZählSub).BarStyles(ZählBar).Conditions(ZählCondition).Conditions(zeile.Length - 1)
                    For i_conditionen = 0 To zeile.Length - 1

                        If InStr(zeile(i_conditionen), "/=") > 0 Then
                            Styles(i_style).Instruments(ZählInstrument).SubStyles(ZählSub).BarStyles(ZählBar).Conditions(ZählCondition).Conditions(i_conditionen).Value1 = Left(zeile(i_conditionen), InStr(zeile(i_conditionen), "/=") - 1)
                            Styles(i_style).Instruments(ZählInstrument).SubStyles(ZählSub).BarStyles(ZählBar).Conditions(ZählCondition).Conditions(i_conditionen).Oper = "/="
                            Styles(i_style).Instruments(ZählInstrument).SubStyles(ZählSub).BarStyles(ZählBar).Conditions(ZählCondition).Conditions(i_conditionen).Value2 = Mid(zeile(i_conditionen), InStr(zeile(i_conditionen), "/=") + 2)
                        ElseIf InStr(zeile(i_conditionen), "=") > 0 Then
                            Styles(i_style).Instruments(ZählInstrument).SubStyles(ZählSub).BarStyles(ZählBar).Conditions(ZählCondition).Conditions(i_conditionen).Value1 = Left(zeile(i_conditionen), InStr(zeile(i_conditionen), "=") - 1)
                            Styles(i_style).Instruments(ZählInstrument).SubStyles(ZählSub).BarStyles(ZählBar).Conditions(ZählCondition).Conditions(i_conditionen).Oper = "="
                            Styles(i_style).Instruments(ZählInstrument).SubStyles(ZählSub).BarStyles(ZählBar).Conditions(ZählCondition).Conditions(i_conditionen).Value2 = Mid(zeile(i_conditionen), InStr(zeile(i_conditionen), "=") + 1)
                        End If


                    Next
                End If
                If Left(AktInhalt, 13) = "elsecondition" Then ' Neue ElseConditions
                    Tags.Add(AktInhalt)

                    ' Starts a fresh, empty else unit for the current bar style.
                    Styles(i_style).Instruments(ZählInstrument).SubStyles(ZählSub).BarStyles(ZählBar).ElseCondition = New BarUnit_Info

                End If

                ' End lines pop the top entry without checking that it belongs to the matching
                ' header.
                If AktInhalt = "endcondition" Then
                    Tags.Remove(Tags.Count)
                End If
                If AktInhalt = "endelsecondition" Then
                    Tags.Remove(Tags.Count)
                End If
                If AktInhalt = "endbarstyle" Then
                    Tags.Remove(Tags.Count)
                End If
                If AktInhalt = "endsubstyle" Then
                    Tags.Remove(Tags.Count)
                End If
                If AktInhalt = "endinstrument" Then
                    Tags.Remove(Tags.Count)
                End If
                If AktInhalt = "endstyle" Then
                    Tags.Remove(Tags.Count)
                End If

                ' Only non-empty lines inside an open section are examined; header lines also pass
                ' through here but match no key.
                If Tags.Count > 0 And Len(AktInhalt) > 0 Then ' Neue Unterpunkte
                    'Ermitteln des momentanen Tags
                    ActTag = CStr(Tags(Tags.Count))
                    If ActTag = "style" Then
                        If Left(AktInhalt, 6) = "genre=" Then
                            Styles(i_style).Genre = Get_Content_Anführungszeichen(AktInhalt)
                        End If
                        If Left(AktInhalt, 12) = "description=" Then
                            Styles(i_style).Description = Get_Content_Anführungszeichen(AktInhalt)

                        End If
                        If Left(AktInhalt, 17) = "recommandedtempo=" Then
                            Styles(i_style).RecommandedTempo = Get_Content_Anführungszeichen(AktInhalt)

                        End If
                        If Left(AktInhalt, 7) = "author=" Then
                            Styles(i_style).Author = Get_Content_Anführungszeichen(AktInhalt)
                        End If
                        If Left(AktInhalt, 9) = "trysameid" Then
                            ' The text after "=" goes through CBool, so trysameid=true gives True;
                            ' text CBool cannot read raises an error.
                            Styles(i_style).TrySameID = CBool(Mid(AktInhalt, InStr(AktInhalt, "=") + 1))
                        End If
                    End If

                    ' ActTag is the whole header line, so a prefix test identifies the section;
                    ' elsecondition headers start differently and are handled separately.
                    If Left(ActTag, 9) = "condition" Then
                        If Left(AktInhalt, 8) = "playnote" Then
                            ' Strips the nine characters of "playnote(" and the closing bracket,
                            ' then splits on commas into seven fields: selector, play mode, begin
                            ' unit, begin, duration unit, duration, voice. Play-mode ranges use
                            ' "-", so playmode.nearinrange(48-72) stays one field.
                            Dim Noten() As String = Mid(AktInhalt, 10, Len(AktInhalt) - 10).Split(",")
                            Dim alen As Integer
                            ' The first playnote of a unit finds Notes unset and starts at index
                            ' 0; later ones append at the current length.
                            If IsNothing(Styles(i_style).Instruments(ZählInstrument).SubStyles(ZählSub).BarStyles(ZählBar).Conditions(ZählCondition).Notes) Then
                                alen = 0
                            Else
                                alen = Styles(i_style).Instruments(ZählInstrument).SubStyles(ZählSub).BarStyles(ZählBar).Conditions(ZählCondition).Notes.Length
                            End If

                            ReDim Preserve Styles(i_style).Instruments(ZählInstrument).SubStyles(ZählSub).BarStyles(ZählBar).Conditions(ZählCondition).Notes(alen)
                            With Styles(i_style).Instruments(ZählInstrument).SubStyles(ZählSub).BarStyles(ZählBar).Conditions(ZählCondition).Notes(alen)
                                .NoteNr = Noten(0)
                                .PlayMode = Noten(1)
                                .BeginUnit = CInt(Noten(2))
                                .Begin = CInt(Noten(3))
                                .DurationUnit = CInt(Noten(4))
                                .Duration = CInt(Noten(5))
                                .VoiceNr = CInt(Noten(6))
                            End With

                        End If
                    End If

                    If Left(ActTag, 13) = "elsecondition" Then
                        If Left(AktInhalt, 8) = "playnote" Then
                            Dim Noten() As String = Mid(AktInhalt, 10, Len(AktInhalt) - 10).Split(",")
                            Dim alen As Integer
                            If IsNothing(Styles(i_style).Instruments(ZählInstrument).SubStyles(ZählSub).BarStyles(ZählBar).ElseCondition.Notes) Then
                                alen = 0
                            Else
                                alen = Styles(i_style).Instruments(ZählInstrument).SubStyles(ZählSub).BarStyles(ZählBar).ElseCondition.Notes.Length
                            End If

                            ReDim Preserve Styles(i_style).Instruments(ZählInstrument).SubStyles(ZählSub).BarStyles(ZählBar).ElseCondition.Notes(alen)
                            With Styles(i_style).Instruments(ZählInstrument).SubStyles(ZählSub).BarStyles(ZählBar).ElseCondition.Notes(alen)
                                .NoteNr = Noten(0)
                                .PlayMode = Noten(1)
                                .BeginUnit = CInt(Noten(2))
                                .Begin = CInt(Noten(3))
                                .DurationUnit = CInt(Noten(4))
                                .Duration = CInt(Noten(5))
                                .VoiceNr = CInt(Noten(6))
                            End With


                        End If
                    End If


                End If
            Loop Until SaveFile.EndOfStream
            ' The loop tests for end of stream only after reading, so an empty file still yields
            ' one empty line before the file is closed.
            SaveFile.Close()
        Next i_style

        Return ErrorMessage
    End Function
    ''' <summary>
    ''' Concatenates every character between "(" and ")": "playmode.widerange(40-80)" gives "40-80",
    ''' several bracket groups are joined, and text without brackets gives "".
    ''' </summary>
    Private Function Get_Content_Of_Brackets(ByVal Inhalt As String) As String

        Dim Bracket As Boolean
        Dim ReturnText As String = ""

        Dim Letter As Char

        For Each Letter In Inhalt
            If CStr(Letter) = "(" Then
                Bracket = True
            ElseIf CStr(Letter) = ")" Then
                Bracket = False
            ElseIf Bracket = True Then
                ReturnText = ReturnText & Letter
            End If
        Next

        Get_Content_Of_Brackets = ReturnText

    End Function
    ''' <summary>
    ''' Concatenates the characters inside each pair of double quotes: instrument"Bass" gives Bass,
    ''' two quoted parts are joined, and text without quotes gives "".
    ''' </summary>
    Private Function Get_Content_Anführungszeichen(ByVal Inhalt As String) As String

        Dim Anführungszeichen As Boolean
        Dim ReturnText As String = ""


        Anführungszeichen = False
        For i_pos = 1 To Len(Inhalt)
            If Mid(Inhalt, i_pos, 1) = """" Then
                Anführungszeichen = Not (Anführungszeichen)

            ElseIf Anführungszeichen = True Then
                ReturnText = ReturnText & Mid(Inhalt, i_pos, 1)
            End If
        Next i_pos


        Get_Content_Anführungszeichen = ReturnText
    End Function
    ''' <summary>
    ''' Normalises a style-file line: outside quotes spaces are dropped and letters lowercased,
    ''' inside quotes text is kept as is, quote marks stay, and the result is trimmed. Instrument
    ''' "Bass" becomes instrument"Bass".
    ''' </summary>
    Private Function Code_Make_Up(ByVal Inhalt As String) As String

        Dim Anführungszeichen As Boolean
        Dim ReturnText As String = ""


        Anführungszeichen = False
        For i_pos = 1 To Len(Inhalt)
            If Mid(Inhalt, i_pos, 1) = """" Then
                Anführungszeichen = Not (Anführungszeichen)
            End If
            If Mid(Inhalt, i_pos, 1) = " " And Anführungszeichen = False Then

            Else
                If Anführungszeichen = False Then
                    ReturnText = ReturnText & LCase(Mid(Inhalt, i_pos, 1))
                Else
                    ReturnText = ReturnText & Mid(Inhalt, i_pos, 1)
                End If

            End If
        Next i_pos


        Code_Make_Up = Trim(ReturnText)
    End Function
    ''' <summary>
    ''' A spelled tone. TonNr is the letter as a degree of C major (1 = C to 7 = B), Vorzeichen the
    ''' accidental as Get_MIDI_Tonhöhe reads it (0 none, 1 sharp, 2 flat, 3 double sharp, 4 double
    ''' flat), and Oktave the octave relative to the one starting at key 60.
    ''' </summary>
    Public Structure Ton_Info
        Dim TonNr As Integer
        Dim Vorzeichen As Integer
        Dim Oktave As Integer
        Dim Besonderheit As Integer
        Dim Belegt As Boolean
        Dim Dauer As Integer
    End Structure
    ''' <summary>
    ''' Spells the tones of a chord symbol. The symbol is lowercased, a slash bass is cut off, the
    ''' root is mapped to its circle-of-fifths number, the rest selects degrees for a C root, and
    ''' Transponieren moves them to the real root; a slash bass is then put in front. "g" gives G,
    ''' B, D, and "c/e" gives E, C, E, G.
    ''' </summary>
    Public Function Akkord_Töne(ByVal Akkord As String) As Ton_Info()
        'Ausgabe von Tonarray

        Dim Akkordtöne(0) As Ton_Info
        Dim BassTon As String
        Dim BassTonNumber As Integer
        Dim Grundton As String
        Dim Grundtonnumber As Integer = 100 'Grundtonverschiebung
        Grundton = ""
        Akkord.Trim()
        Akkord.ToLower()
        Akkord = LCase(Akkord)
        BassTon = ""
        BassTonNumber = 0

        'Bassnote identifizieren
        If InStr(Akkord, "/") > 0 Then
            ' The bass is everything after the slash, trimmed: "c/e" gives bass "e" and chord "c".
            BassTon = Trim(Mid(Akkord, InStr(Akkord, "/") + 1))
            Akkord = Left(Akkord, InStr(Akkord, "/") - 1)
        End If

        'Grundton identifizieren
        If Akkord.Length > 2 Then
            ' In a symbol such as "cb5" the "b" belongs to the type, so only one letter is taken
            ' as root.
            If Mid(Akkord, 2, 2) = "b5" Then
                Grundton = Mid(Akkord, 1, 1)
            ElseIf Mid(Akkord, 2, 1) = "#" Or Mid(Akkord, 2, 1) = "b" Then
                Grundton = Left(Akkord, 2)
            Else
                Grundton = Left(Akkord, 1)
            End If
        Else
            If Mid(Akkord, 2, 1) = "#" Or Mid(Akkord, 2, 1) = "b" Then
                Grundton = Left(Akkord, 2)
            Else
                Grundton = Left(Akkord, 1)
            End If
        End If

        ' Circle-of-fifths numbering shared with Transponieren and TransposeChord: each step
        ' toward sharp keys adds 1 and each toward flat keys subtracts 1, from Fb at −8 to B# at
        ' 12.
        If Grundton = "cb" Then
            Grundtonnumber = -7
        ElseIf Grundton = "c" Then
            Grundtonnumber = 0
        ElseIf Grundton = "c#" Then
            Grundtonnumber = 7
        ElseIf Grundton = "db" Then
            Grundtonnumber = -5
        ElseIf Grundton = "d" Then
            Grundtonnumber = 2
        ElseIf Grundton = "d#" Then
            Grundtonnumber = 9
        ElseIf Grundton = "eb" Then
            Grundtonnumber = -3
        ElseIf Grundton = "e" Then
            Grundtonnumber = 4
        ElseIf Grundton = "e#" Then
            Grundtonnumber = 11
        ElseIf Grundton = "fb" Then
            Grundtonnumber = -8
        ElseIf Grundton = "f" Then
            Grundtonnumber = -1
        ElseIf Grundton = "f#" Then
            Grundtonnumber = 6
        ElseIf Grundton = "gb" Then
            Grundtonnumber = -6
        ElseIf Grundton = "g" Then
            Grundtonnumber = 1
        ElseIf Grundton = "g#" Then
            Grundtonnumber = 8
        ElseIf Grundton = "ab" Then
            Grundtonnumber = -4
        ElseIf Grundton = "a" Then
            Grundtonnumber = 3
        ElseIf Grundton = "a#" Then
            Grundtonnumber = 10
        ElseIf Grundton = "bb" Then
            Grundtonnumber = -2
        ElseIf Grundton = "b" Then
            Grundtonnumber = 5
        ElseIf Grundton = "b#" Then
            Grundtonnumber = 12
        Else
            ' 100 marks an unknown root; the tone list is cut to one default element further down.
            Grundtonnumber = 100
        End If


        If BassTon = "cb" Then
            BassTonNumber = -7
        ElseIf BassTon = "c" Then
            BassTonNumber = 0
        ElseIf BassTon = "c#" Then
            BassTonNumber = 7
        ElseIf BassTon = "db" Then
            BassTonNumber = -5
        ElseIf BassTon = "d" Then
            BassTonNumber = 2
        ElseIf BassTon = "d#" Then
            BassTonNumber = 9
        ElseIf BassTon = "eb" Then
            BassTonNumber = -3
        ElseIf BassTon = "e" Then
            BassTonNumber = 4
        ElseIf BassTon = "e#" Then
            BassTonNumber = 11
        ElseIf BassTon = "fb" Then
            BassTonNumber = -8
        ElseIf BassTon = "f" Then
            BassTonNumber = -1
        ElseIf BassTon = "f#" Then
            BassTonNumber = 6
        ElseIf BassTon = "gb" Then
            BassTonNumber = -6
        ElseIf BassTon = "g" Then
            BassTonNumber = 1
        ElseIf BassTon = "g#" Then
            BassTonNumber = 8
        ElseIf BassTon = "ab" Then
            BassTonNumber = -4
        ElseIf BassTon = "a" Then
            BassTonNumber = 3
        ElseIf BassTon = "a#" Then
            BassTonNumber = 10
        ElseIf BassTon = "bb" Then
            BassTonNumber = -2
        ElseIf BassTon = "b" Then
            BassTonNumber = 5
        ElseIf BassTon = "b#" Then
            BassTonNumber = 12
        End If
        ' What remains after the root is the chord type, compared against the known spellings; an
        ' unknown type leaves the single default element.
        Akkord = Mid(Akkord, Len(Grundton) + 1)

        ReDim Akkordtöne(0)
        'Akkordtöne
        If Akkord = "" Then 'Dur
            ' Degrees are written for a C root: the major triad is C E G, and "m" lowers the third
            ' to Eb.
            ReDim Akkordtöne(2)
            Akkordtöne(0).TonNr = 1
            Akkordtöne(1).TonNr = 3
            Akkordtöne(2).TonNr = 5
        ElseIf Akkord = "m" Then 'Moll
            ReDim Akkordtöne(2)
            Akkordtöne(0).TonNr = 1
            Akkordtöne(1).TonNr = 3
            Akkordtöne(1).Vorzeichen = 2
            Akkordtöne(2).TonNr = 5
        ElseIf Akkord = "m2" Or Akkord = "madd2" Or Akkord = "m9" Then
            ReDim Akkordtöne(3)
            Akkordtöne(0).TonNr = 1
            Akkordtöne(1).TonNr = 3
            Akkordtöne(1).Vorzeichen = 2
            Akkordtöne(2).TonNr = 5
            Akkordtöne(3).TonNr = 2
        ElseIf Akkord = "7" Then
            ReDim Akkordtöne(3)
            Akkordtöne(0).TonNr = 1
            Akkordtöne(1).TonNr = 3
            Akkordtöne(2).TonNr = 5
            Akkordtöne(3).TonNr = 7
            Akkordtöne(3).Vorzeichen = 2
        ElseIf Akkord = "13" Then
            ReDim Akkordtöne(3)
            Akkordtöne(0).TonNr = 1
            Akkordtöne(1).TonNr = 3
            Akkordtöne(2).TonNr = 5
            Akkordtöne(3).TonNr = 6
        ElseIf Akkord = "11" Then
            ReDim Akkordtöne(3)
            Akkordtöne(0).TonNr = 1
            Akkordtöne(1).TonNr = 3
            Akkordtöne(2).TonNr = 5
            Akkordtöne(3).TonNr = 4
        ElseIf Akkord = "add2" Or Akkord = "9" Or Akkord = "add9" Or Akkord = "2" Then
            ReDim Akkordtöne(3)
            Akkordtöne(0).TonNr = 1
            Akkordtöne(1).TonNr = 3
            Akkordtöne(2).TonNr = 5
            Akkordtöne(3).TonNr = 2
        ElseIf Akkord = "m7" Then
            ReDim Akkordtöne(3)
            Akkordtöne(0).TonNr = 1
            Akkordtöne(1).TonNr = 3
            Akkordtöne(1).Vorzeichen = 2
            Akkordtöne(2).TonNr = 5
            Akkordtöne(3).TonNr = 7
            Akkordtöne(3).Vorzeichen = 2
        ElseIf Akkord = "m7b9" Then
            ReDim Akkordtöne(4)
            Akkordtöne(0).TonNr = 1
            Akkordtöne(1).TonNr = 3
            Akkordtöne(1).Vorzeichen = 2
            Akkordtöne(2).TonNr = 5
            Akkordtöne(3).TonNr = 7
            Akkordtöne(3).Vorzeichen = 2
            Akkordtöne(4).TonNr = 2
            Akkordtöne(4).Vorzeichen = 2
        ElseIf Akkord = "m7#9" Then
            ReDim Akkordtöne(4)
            Akkordtöne(0).TonNr = 1
            Akkordtöne(1).TonNr = 3
            Akkordtöne(1).Vorzeichen = 2
            Akkordtöne(2).TonNr = 5
            Akkordtöne(3).TonNr = 7
            Akkordtöne(3).Vorzeichen = 2
            Akkordtöne(4).TonNr = 2
            Akkordtöne(4).Vorzeichen = 1
        ElseIf Akkord = "maj7" Then
            ReDim Akkordtöne(3)
            Akkordtöne(0).TonNr = 1
            Akkordtöne(1).TonNr = 3
            Akkordtöne(2).TonNr = 5
            Akkordtöne(3).TonNr = 7
        ElseIf Akkord = "sus4" Or Akkord = "4" Or Akkord = "sus" Then
            ReDim Akkordtöne(2)
            Akkordtöne(0).TonNr = 1
            Akkordtöne(1).TonNr = 4
            Akkordtöne(2).TonNr = 5
        ElseIf Akkord = "2sus4" Or Akkord = "24" Then
            ReDim Akkordtöne(3)
            Akkordtöne(0).TonNr = 1
            Akkordtöne(1).TonNr = 2
            Akkordtöne(2).TonNr = 4
            Akkordtöne(3).TonNr = 5
        ElseIf Akkord = "2sus47" Or Akkord = "247" Then
            ReDim Akkordtöne(4)
            Akkordtöne(0).TonNr = 1
            Akkordtöne(1).TonNr = 2
            Akkordtöne(2).TonNr = 4
            Akkordtöne(3).TonNr = 5
            Akkordtöne(4).TonNr = 7
            Akkordtöne(4).Vorzeichen = 2
        ElseIf Akkord = "sus7" Or Akkord = "47" Or Akkord = "sus47" Then
            ReDim Akkordtöne(3)
            Akkordtöne(0).TonNr = 1
            Akkordtöne(1).TonNr = 4
            Akkordtöne(2).TonNr = 5
            Akkordtöne(3).TonNr = 7
            Akkordtöne(3).Vorzeichen = 2
        ElseIf Akkord = "b5" Then
            ReDim Akkordtöne(2)
            Akkordtöne(0).TonNr = 1
            Akkordtöne(1).TonNr = 3
            Akkordtöne(2).TonNr = 5
            Akkordtöne(2).Vorzeichen = 2
        ElseIf Akkord = "dim" Or Akkord = "°" Then
            ReDim Akkordtöne(2)
            Akkordtöne(0).TonNr = 1
            Akkordtöne(1).TonNr = 3
            Akkordtöne(1).Vorzeichen = 2
            Akkordtöne(2).TonNr = 5
            Akkordtöne(2).Vorzeichen = 2
        ElseIf Akkord = "dim7" Or Akkord = "°7" Then
            ReDim Akkordtöne(3)
            Akkordtöne(0).TonNr = 1
            Akkordtöne(1).TonNr = 3
            Akkordtöne(1).Vorzeichen = 2
            Akkordtöne(2).TonNr = 5
            Akkordtöne(2).Vorzeichen = 2
            Akkordtöne(3).TonNr = 7
            Akkordtöne(3).Vorzeichen = 4
        ElseIf Akkord = "aug" Then
            ReDim Akkordtöne(2)
            Akkordtöne(0).TonNr = 1
            Akkordtöne(1).TonNr = 3
            Akkordtöne(2).TonNr = 5
            Akkordtöne(2).Vorzeichen = 1

        ElseIf Akkord = "m6" Then
            ReDim Akkordtöne(3)
            Akkordtöne(0).TonNr = 1
            Akkordtöne(1).TonNr = 3
            Akkordtöne(1).Vorzeichen = 2
            Akkordtöne(2).TonNr = 5
            Akkordtöne(3).TonNr = 6

        ElseIf Akkord = "6" Then
            ReDim Akkordtöne(3)
            Akkordtöne(0).TonNr = 1
            Akkordtöne(1).TonNr = 3
            Akkordtöne(2).TonNr = 5
            Akkordtöne(3).TonNr = 6
        ElseIf Akkord = "7sus4" Then
            ReDim Akkordtöne(3)
            Akkordtöne(0).TonNr = 1
            Akkordtöne(1).TonNr = 4
            Akkordtöne(2).TonNr = 5
            Akkordtöne(3).TonNr = 7
            Akkordtöne(3).Vorzeichen = 2

        ElseIf Akkord = "m79" Or Akkord = "m27" Or Akkord = "m7add2" Then
            ReDim Akkordtöne(4)
            Akkordtöne(0).TonNr = 1
            Akkordtöne(1).TonNr = 3
            Akkordtöne(1).Vorzeichen = 2
            Akkordtöne(2).TonNr = 5

            Akkordtöne(3).TonNr = 7
            Akkordtöne(3).Vorzeichen = 2
            Akkordtöne(4).TonNr = 2

        ElseIf Akkord = "maj79" Then
            ReDim Akkordtöne(4)
            Akkordtöne(0).TonNr = 1
            Akkordtöne(1).TonNr = 3
            Akkordtöne(2).TonNr = 5
            Akkordtöne(3).TonNr = 7
            Akkordtöne(4).TonNr = 2
        ElseIf Akkord = "maj7b9" Then
            ReDim Akkordtöne(4)
            Akkordtöne(0).TonNr = 1
            Akkordtöne(1).TonNr = 3
            Akkordtöne(2).TonNr = 5
            Akkordtöne(3).TonNr = 7
            Akkordtöne(4).TonNr = 2
            Akkordtöne(4).Vorzeichen = 2
        ElseIf Akkord = "maj7#9" Then
            ReDim Akkordtöne(4)
            Akkordtöne(0).TonNr = 1
            Akkordtöne(1).TonNr = 3
            Akkordtöne(2).TonNr = 5
            Akkordtöne(3).TonNr = 7
            Akkordtöne(4).TonNr = 2
            Akkordtöne(4).Vorzeichen = 1

        ElseIf Akkord = "maj7#11" Then
            ReDim Akkordtöne(4)
            Akkordtöne(0).TonNr = 1
            Akkordtöne(1).TonNr = 3
            Akkordtöne(2).TonNr = 5
            Akkordtöne(3).TonNr = 7
            Akkordtöne(4).TonNr = 4
            Akkordtöne(4).Vorzeichen = 1

        ElseIf Akkord = "maj7b11" Then
            ReDim Akkordtöne(4)
            Akkordtöne(0).TonNr = 1
            Akkordtöne(1).TonNr = 3
            Akkordtöne(2).TonNr = 5
            Akkordtöne(3).TonNr = 7
            Akkordtöne(4).TonNr = 4
            Akkordtöne(4).Vorzeichen = 2

        ElseIf Akkord = "maj713" Then
            ReDim Akkordtöne(4)
            Akkordtöne(0).TonNr = 1
            Akkordtöne(1).TonNr = 3
            Akkordtöne(2).TonNr = 5
            Akkordtöne(3).TonNr = 7
            Akkordtöne(4).TonNr = 6
        ElseIf Akkord = "maj7b13" Then
            ReDim Akkordtöne(4)
            Akkordtöne(0).TonNr = 1
            Akkordtöne(1).TonNr = 3
            Akkordtöne(2).TonNr = 5
            Akkordtöne(3).TonNr = 7
            Akkordtöne(4).TonNr = 6
            Akkordtöne(4).Vorzeichen = 2
        ElseIf Akkord = "maj7#13" Then
            ReDim Akkordtöne(4)
            Akkordtöne(0).TonNr = 1
            Akkordtöne(1).TonNr = 3
            Akkordtöne(2).TonNr = 5
            Akkordtöne(3).TonNr = 7
            Akkordtöne(4).TonNr = 6
            Akkordtöne(4).Vorzeichen = 1

        ElseIf Akkord = "maj7#5" Then
            ReDim Akkordtöne(3)
            Akkordtöne(0).TonNr = 1
            Akkordtöne(1).TonNr = 3
            Akkordtöne(2).TonNr = 5
            Akkordtöne(2).Vorzeichen = 1
            Akkordtöne(3).TonNr = 7


        ElseIf Akkord = "maj7#59" Then
            ReDim Akkordtöne(4)
            Akkordtöne(0).TonNr = 1
            Akkordtöne(1).TonNr = 3
            Akkordtöne(2).TonNr = 5
            Akkordtöne(2).Vorzeichen = 1
            Akkordtöne(3).TonNr = 7
            Akkordtöne(4).TonNr = 2

        ElseIf Akkord = "mmaj7" Then
            ReDim Akkordtöne(3)
            Akkordtöne(0).TonNr = 1
            Akkordtöne(1).TonNr = 3
            Akkordtöne(1).Vorzeichen = 2
            Akkordtöne(2).TonNr = 5
            Akkordtöne(3).TonNr = 7

        ElseIf Akkord = "mmaj79" Then
            ReDim Akkordtöne(4)
            Akkordtöne(0).TonNr = 1
            Akkordtöne(1).TonNr = 3
            Akkordtöne(1).Vorzeichen = 2
            Akkordtöne(2).TonNr = 5
            Akkordtöne(3).TonNr = 7
            Akkordtöne(4).TonNr = 2

        ElseIf Akkord = "maj7b5" Then
            ReDim Akkordtöne(3)
            Akkordtöne(0).TonNr = 1
            Akkordtöne(1).TonNr = 3
            Akkordtöne(2).TonNr = 5
            Akkordtöne(2).Vorzeichen = 2
            Akkordtöne(3).TonNr = 7

        ElseIf Akkord = "m7b5" Then
            ReDim Akkordtöne(3)
            Akkordtöne(0).TonNr = 1
            Akkordtöne(1).TonNr = 3
            Akkordtöne(1).Vorzeichen = 2
            Akkordtöne(2).TonNr = 5
            Akkordtöne(2).Vorzeichen = 2
            Akkordtöne(3).TonNr = 7
            Akkordtöne(3).Vorzeichen = 2

        ElseIf Akkord = "aug7" Or Akkord = "+7" Then
            ReDim Akkordtöne(3)
            Akkordtöne(0).TonNr = 1
            Akkordtöne(1).TonNr = 3
            Akkordtöne(2).TonNr = 5
            Akkordtöne(2).Vorzeichen = 1
            Akkordtöne(3).TonNr = 7
            Akkordtöne(3).Vorzeichen = 2
        ElseIf Akkord = "69" Then
            ReDim Akkordtöne(4)
            Akkordtöne(0).TonNr = 1
            Akkordtöne(1).TonNr = 3
            Akkordtöne(2).TonNr = 5
            Akkordtöne(3).TonNr = 6
            Akkordtöne(4).TonNr = 2
        ElseIf Akkord = "m69" Then
            ReDim Akkordtöne(4)
            Akkordtöne(0).TonNr = 1
            Akkordtöne(1).TonNr = 3
            Akkordtöne(1).Vorzeichen = 2
            Akkordtöne(2).TonNr = 5
            Akkordtöne(3).TonNr = 6
            Akkordtöne(4).TonNr = 2
        ElseIf Akkord = "m911" Then
            ReDim Akkordtöne(4)
            Akkordtöne(0).TonNr = 1
            Akkordtöne(1).TonNr = 3
            Akkordtöne(1).Vorzeichen = 2
            Akkordtöne(2).TonNr = 5
            Akkordtöne(3).TonNr = 2
            Akkordtöne(4).TonNr = 4
        ElseIf Akkord = "m9b11" Then
            ReDim Akkordtöne(4)
            Akkordtöne(0).TonNr = 1
            Akkordtöne(1).TonNr = 3
            Akkordtöne(1).Vorzeichen = 2
            Akkordtöne(2).TonNr = 5
            Akkordtöne(3).TonNr = 2
            Akkordtöne(4).TonNr = 4
            Akkordtöne(4).Vorzeichen = 2
        ElseIf Akkord = "m9#11" Then
            ReDim Akkordtöne(4)
            Akkordtöne(0).TonNr = 1
            Akkordtöne(1).TonNr = 3
            Akkordtöne(1).Vorzeichen = 2
            Akkordtöne(2).TonNr = 5
            Akkordtöne(3).TonNr = 2
            Akkordtöne(4).TonNr = 4
            Akkordtöne(4).Vorzeichen = 1
        ElseIf Akkord = "m6b9" Then
            ReDim Akkordtöne(4)
            Akkordtöne(0).TonNr = 1
            Akkordtöne(1).TonNr = 3
            Akkordtöne(1).Vorzeichen = 2
            Akkordtöne(2).TonNr = 5
            Akkordtöne(3).TonNr = 6
            Akkordtöne(4).TonNr = 2
            Akkordtöne(4).Vorzeichen = 2
        ElseIf Akkord = "m6#9" Then
            ReDim Akkordtöne(4)
            Akkordtöne(0).TonNr = 1
            Akkordtöne(1).TonNr = 3
            Akkordtöne(1).Vorzeichen = 2
            Akkordtöne(2).TonNr = 5
            Akkordtöne(3).TonNr = 6
            Akkordtöne(4).TonNr = 2
            Akkordtöne(4).Vorzeichen = 1
        ElseIf Akkord = "79" Then
            ReDim Akkordtöne(4)
            Akkordtöne(0).TonNr = 1
            Akkordtöne(1).TonNr = 3
            Akkordtöne(2).TonNr = 5
            Akkordtöne(3).TonNr = 7
            Akkordtöne(3).Vorzeichen = 2
            Akkordtöne(4).TonNr = 2
        ElseIf Akkord = "7b9" Then
            ReDim Akkordtöne(4)
            Akkordtöne(0).TonNr = 1
            Akkordtöne(1).TonNr = 3
            Akkordtöne(2).TonNr = 5
            Akkordtöne(3).TonNr = 7
            Akkordtöne(3).Vorzeichen = 2
            Akkordtöne(4).TonNr = 2
            Akkordtöne(4).Vorzeichen = 2
        ElseIf Akkord = "7#9" Then
            ReDim Akkordtöne(4)
            Akkordtöne(0).TonNr = 1
            Akkordtöne(1).TonNr = 3
            Akkordtöne(2).TonNr = 5
            Akkordtöne(3).TonNr = 7
            Akkordtöne(3).Vorzeichen = 2
            Akkordtöne(4).TonNr = 2
            Akkordtöne(4).Vorzeichen = 1

        ElseIf Akkord = "7#9b13" Then
            ReDim Akkordtöne(5)
            Akkordtöne(0).TonNr = 1
            Akkordtöne(1).TonNr = 3
            Akkordtöne(2).TonNr = 5
            Akkordtöne(3).TonNr = 7
            Akkordtöne(3).Vorzeichen = 2
            Akkordtöne(4).TonNr = 2
            Akkordtöne(4).Vorzeichen = 1
            Akkordtöne(5).TonNr = 6
            Akkordtöne(5).Vorzeichen = 2
        ElseIf Akkord = "7#11" Then
            ReDim Akkordtöne(4)
            Akkordtöne(0).TonNr = 1
            Akkordtöne(1).TonNr = 3
            Akkordtöne(2).TonNr = 5
            Akkordtöne(3).TonNr = 7
            Akkordtöne(3).Vorzeichen = 2
            Akkordtöne(4).TonNr = 4
            Akkordtöne(4).Vorzeichen = 1

        ElseIf Akkord = "713" Then
            ReDim Akkordtöne(4)
            Akkordtöne(0).TonNr = 1
            Akkordtöne(1).TonNr = 3
            Akkordtöne(2).TonNr = 5
            Akkordtöne(3).TonNr = 7
            Akkordtöne(3).Vorzeichen = 2
            Akkordtöne(4).TonNr = 6
        ElseIf Akkord = "7b13" Then
            ReDim Akkordtöne(4)
            Akkordtöne(0).TonNr = 1
            Akkordtöne(1).TonNr = 3
            Akkordtöne(2).TonNr = 5
            Akkordtöne(3).TonNr = 7
            Akkordtöne(3).Vorzeichen = 2
            Akkordtöne(4).TonNr = 6
            Akkordtöne(4).Vorzeichen = 2

        End If
        'bei Grundtonnumber = 100 ist der Chord kein "gültiger" Chord
        If Grundtonnumber = 100 Then
            ' An unknown root discards the tones and keeps one default element.
            ReDim Akkordtöne(0)
        End If


        'Transponieren auf den richtigen Grundton
        If Grundtonnumber <> 0 Then
            Dim i_akkord As Integer
            For i_akkord = 0 To Akkordtöne.Length - 1
                ' Each tone is moved from C to the root; a TonNr of −1 means no accidental could
                ' spell it, and the chord collapses to one default element.
                Akkordtöne(i_akkord) = Transponieren(Akkordtöne(i_akkord), Grundtonnumber)
                If Akkordtöne(i_akkord).TonNr = -1 Then 'Falls Ton illegal
                    ReDim Akkordtöne(0)
                    Exit For
                End If
            Next
        End If

        If Len(BassTon) > 0 Then
            Dim ie As Integer
            ' Grows the array by one and shifts every tone up so index 0 is free for the bass.
            ReDim Preserve Akkordtöne(Akkordtöne.Length)

            For ie = Akkordtöne.Length - 1 To 1 Step -1
                Akkordtöne(ie) = Akkordtöne(ie - 1)
            Next

            ' The bass starts as C natural and is moved by the bass's circle-of-fifths number
            ' exactly like a root.
            Akkordtöne(0).TonNr = 1
            Akkordtöne(0).Vorzeichen = 0
            Akkordtöne(0) = Transponieren(Akkordtöne(0), BassTonNumber)

        End If


        Akkord_Töne = Akkordtöne
    End Function
    ''' <summary>
    ''' Moves a tone from C to the key numbered Zieltonart. The table gives how many letters to step
    ''' down and how many semitones that step must span; the letter walk wraps from C to B one
    ''' octave lower, then accidentals 0 to 4 are tried until the distance matches. For Eb (−3), C
    ''' steps down five letters to E and needs 9, so the flat gives 60 − 51 = 9 and the result is
    ''' Eb. The octave is reset to 0 and TonNr −1 reports a failure.
    ''' </summary>
    Private Function Transponieren(ByVal Quellton As Ton_Info, ByVal Zieltonart As Integer) As Ton_Info
        Dim Zieltonanzahl As Integer  'anzahl der halben töne zum Ziellton
        Dim ZielVorzeichen As Integer 'Vorzeichen zum ziel um tonart nicht zu verlassen
        'Tonarten sind: Cb(-7) - C(0) - C#(7) weil: je 7 töne entfernt, haben die gleichen halbtontabstände
        Transponieren = Quellton
        ' Key 0 is C itself, so the tone is returned unchanged, octave included.
        If Zieltonart = 0 Then Exit Function
        Zieltonanzahl = 0
        ZielVorzeichen = 0
        If Zieltonart = -1 Then
            Zieltonanzahl = 4 'F
            ZielVorzeichen = 7
        ElseIf Zieltonart = -2 Then
            Zieltonanzahl = 1 'Bb
            ZielVorzeichen = 2
        ElseIf Zieltonart = -3 Then
            Zieltonanzahl = 5 'Eb
            ZielVorzeichen = 9
        ElseIf Zieltonart = -4 Then
            Zieltonanzahl = 2 'Ab
            ZielVorzeichen = 4
        ElseIf Zieltonart = -5 Then
            Zieltonanzahl = 6 'Db
            ZielVorzeichen = 11
        ElseIf Zieltonart = -6 Then
            Zieltonanzahl = 3 'Gb
            ZielVorzeichen = 6
        ElseIf Zieltonart = -7 Then
            Zieltonanzahl = 7 'Cb nach B
            ZielVorzeichen = 13
        ElseIf Zieltonart = 1 Then
            Zieltonanzahl = 3 'G
            ZielVorzeichen = 5
        ElseIf Zieltonart = 2 Then
            Zieltonanzahl = 6 'D
            ZielVorzeichen = 10
        ElseIf Zieltonart = 3 Then
            Zieltonanzahl = 2 'A
            ZielVorzeichen = 3
        ElseIf Zieltonart = 4 Then
            Zieltonanzahl = 5 'E
            ZielVorzeichen = 8
        ElseIf Zieltonart = 5 Then
            Zieltonanzahl = 1 'H
            ZielVorzeichen = 1
        ElseIf Zieltonart = 6 Then
            Zieltonanzahl = 4 'Fis
            ZielVorzeichen = 6
        ElseIf Zieltonart = 7 Then
            Zieltonanzahl = 7 'Cis
            ZielVorzeichen = 11
        ElseIf Zieltonart = 8 Then
            Zieltonanzahl = 3 'Gis
            ZielVorzeichen = 4
        ElseIf Zieltonart = 9 Then
            Zieltonanzahl = 6 'Dis
            ZielVorzeichen = 9
        ElseIf Zieltonart = 10 Then
            Zieltonanzahl = 2 'Ais
            ZielVorzeichen = 2
        ElseIf Zieltonart = 11 Then
            Zieltonanzahl = 5 'Eis
            ZielVorzeichen = 7
        ElseIf Zieltonart = 12 Then
            Zieltonanzahl = 1 'Adur (B#)
            ZielVorzeichen = 0

        ElseIf Zieltonart = -8 Then
            Zieltonanzahl = 4 'Fb
            ZielVorzeichen = 8
        End If
        Dim i_halbtöne As Integer
        For i_halbtöne = 1 To Zieltonanzahl

            Transponieren.TonNr = Transponieren.TonNr - 1
            If Transponieren.TonNr = 0 Then
                Transponieren.TonNr = 7
                Transponieren.Oktave = Transponieren.Oktave - 1
            End If
        Next
        Dim aktvorzeichen As Integer = 0
        Dim success As Boolean = False


        aktvorzeichen = 0
        Dim xtone As Integer
        Do
            ' Distance between source and candidate in semitones, e.g. for G (1): C at 60 minus G
            ' one octave lower at 55 gives 5, matching the table with no accidental.
            xtone = Val(Get_MIDI_Tonhöhe(Quellton.Oktave, Quellton.TonNr, Quellton.Vorzeichen)) - Val(Get_MIDI_Tonhöhe(Transponieren.Oktave, Transponieren.TonNr, aktvorzeichen))


            If xtone = ZielVorzeichen Then
                Transponieren.Vorzeichen = aktvorzeichen
                success = True
                Exit Do
            End If
            aktvorzeichen += 1
        Loop Until aktvorzeichen > 4
        Transponieren.Oktave = 0

        If success = False Then Transponieren.TonNr = -1


    End Function
    ''' <summary>
    ''' Key number = 60 + 12 × octave + semitones of the degree in C major + accidental: octave −1,
    ''' degree 5, flat gives 48 + 7 − 1 = 54. A result outside 0 to 255 makes CByte raise an
    ''' overflow error.
    ''' </summary>
    Private Function Get_MIDI_Tonhöhe(ByVal Oktave As Integer, ByVal Tonnr As Integer, ByVal Vorzeichen As Integer) As Byte
        Dim Ton As Byte = CByte(60 + Oktave * 12)
        Dim Halbtöne As Integer

        If Tonnr = 1 Then Halbtöne = 0
        If Tonnr = 2 Then Halbtöne = 2
        If Tonnr = 3 Then Halbtöne = 4
        If Tonnr = 4 Then Halbtöne = 5
        If Tonnr = 5 Then Halbtöne = 7
        If Tonnr = 6 Then Halbtöne = 9
        If Tonnr = 7 Then Halbtöne = 11


        If Vorzeichen = 1 Then
            Halbtöne += 1
        ElseIf Vorzeichen = 2 Then
            Halbtöne -= 1
        ElseIf Vorzeichen = 3 Then
            Halbtöne += 2
        ElseIf Vorzeichen = 4 Then
            Halbtöne -= 2

        End If
        Get_MIDI_Tonhöhe = CByte(Ton + Halbtöne)
    End Function
    ''' <summary>
    ''' Rewrites a chord symbol in another key on the same circle-of-fifths numbering. The root
    ''' moves by InputKey − OutputKey and is written back with a capital letter, the lowercased type
    ''' is appended, and a slash bass is transposed by a recursive call. "am7" with InputKey 0 and
    ''' OutputKey 2 becomes "Gm7"; a root leaving the range −8 to 12, or a failed bass, returns "".
    ''' </summary>
    Public Function TransposeChord(ByVal ChordName As String, ByVal InputKey As Integer, ByVal OutputKey As Integer) As String

        Dim Grundtonnumber As Integer = 100 'Grundtonverschiebung
        Dim Grundton As String = ""
        Dim BassNr As Integer
        Dim BassTon As String
        Dim Pitchdif As Integer
        ChordName.Trim()
        ChordName.ToLower()
        ChordName = LCase(ChordName)

        BassTon = ""
        BassNr = 0

        Pitchdif = InputKey - OutputKey


        'Test if the chord can be transposed
        If ChordName = "." Or ChordName = ":" Or ChordName = "%" Then
            ' The markers ".", ":" and "%" have no root and pass through unchanged.
            Return (ChordName)
        End If


        'Grundton identifizieren
        If ChordName.Length > 2 Then
            ' Same root rules as in Akkord_Töne, but the root is also cut from ChordName so only
            ' type and bass remain.
            If Mid(ChordName, 2, 2) = "b5" Then
                Grundton = Left(ChordName, 1)
                ChordName = Mid(ChordName, 2)
            ElseIf Mid(ChordName, 2, 1) = "#" Or Mid(ChordName, 2, 1) = "b" Then
                Grundton = Left(ChordName, 2)
                ChordName = Mid(ChordName, 3)
            Else
                Grundton = Left(ChordName, 1)
                ChordName = Mid(ChordName, 2)
            End If
        Else
            If Mid(ChordName, 2, 1) = "#" Or Mid(ChordName, 2, 1) = "b" Then
                Grundton = Left(ChordName, 2)
                ChordName = Mid(ChordName, 3)
            Else
                Grundton = Left(ChordName, 1)
                ChordName = Mid(ChordName, 2)
            End If
        End If

        'Get bass note
        If InStr(ChordName, "/") > 0 Then
            BassTon = Mid(ChordName, InStr(ChordName, "/") + 1)
            ' The bass is a bare note name, so the recursive call transposes it as a chord with an
            ' empty type; an empty result marks the whole chord as failed.
            BassTon = TransposeChord(BassTon, InputKey, OutputKey)
            If BassTon = "" Then
                BassTon = "error"
            End If
            ChordName = Mid(ChordName, 1, InStr(ChordName, "/") - 1)
        End If

        'Ermittlung der Pitch Number von dem Grundton
        If Grundton = "cb" Then
            Grundtonnumber = -7
        ElseIf Grundton = "c" Then
            Grundtonnumber = 0
        ElseIf Grundton = "c#" Then
            Grundtonnumber = 7
        ElseIf Grundton = "db" Then
            Grundtonnumber = -5
        ElseIf Grundton = "d" Then
            Grundtonnumber = 2
        ElseIf Grundton = "d#" Then
            Grundtonnumber = 9
        ElseIf Grundton = "eb" Then
            Grundtonnumber = -3
        ElseIf Grundton = "e" Then
            Grundtonnumber = 4
        ElseIf Grundton = "e#" Then
            Grundtonnumber = 11
        ElseIf Grundton = "fb" Then
            Grundtonnumber = -8
        ElseIf Grundton = "f" Then
            Grundtonnumber = -1
        ElseIf Grundton = "f#" Then
            Grundtonnumber = 6
        ElseIf Grundton = "gb" Then
            Grundtonnumber = -6
        ElseIf Grundton = "g" Then
            Grundtonnumber = 1
        ElseIf Grundton = "g#" Then
            Grundtonnumber = 8
        ElseIf Grundton = "ab" Then
            Grundtonnumber = -4
        ElseIf Grundton = "a" Then
            Grundtonnumber = 3
        ElseIf Grundton = "a#" Then
            Grundtonnumber = 10
        ElseIf Grundton = "bb" Then
            Grundtonnumber = -2
        ElseIf Grundton = "b" Then
            Grundtonnumber = 5
        ElseIf Grundton = "b#" Then
            Grundtonnumber = 12
        Else
            Grundtonnumber = 100
        End If

        'Transponieren
        Grundtonnumber += Pitchdif

        'Den neuen Grundton in Text umwandeln
        Select Case Grundtonnumber
            ' Inverse of the root table, written with a capital letter and "b" or "#".
            Case -8
                Grundton = "Fb"
            Case -7
                Grundton = "Cb"
            Case -6
                Grundton = "Gb"
            Case -5
                Grundton = "Db"
            Case -4
                Grundton = "Ab"
            Case -3
                Grundton = "Eb"
            Case -2
                Grundton = "Bb"
            Case -1
                Grundton = "F"
            Case 0
                Grundton = "C"
            Case 1
                Grundton = "G"
            Case 2
                Grundton = "D"
            Case 3
                Grundton = "A"
            Case 4
                Grundton = "E"
            Case 5
                Grundton = "B"
            Case 6
                Grundton = "F#"
            Case 7
                Grundton = "C#"
            Case 8
                Grundton = "G#"
            Case 9
                Grundton = "D#"
            Case 10
                Grundton = "A#"
            Case 11
                Grundton = "E#"
            Case 12
                Grundton = "B#"
            Case Else
                Grundton = ""
        End Select

        'All a Chord is consists of grundton+chordtyp+bassgrundton: Chord = grundton + chordtyp + bassgrundton, missing are now chordtyp
        If Grundton <> "" Then
            ' An unknown root, or one moved out of range, leaves Grundton empty and the result is
            ' "".
            TransposeChord = Grundton & ChordName
        Else
            TransposeChord = ""
        End If

        'Basstone anfügen, falls vorhanden:
        If BassTon = "error" Then
            TransposeChord = ""
        ElseIf BassTon <> "" Then
            TransposeChord = TransposeChord & "/" & BassTon
        End If





    End Function
End Module
