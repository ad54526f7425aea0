' Replacement for the Toub.Sound.Midi library, which no package registry serves: only the members
' that IxbeRa calls. Each event's delta counts in ticks from the previous event of its track; the
' Standard MIDI File itself is written by NAudio.Midi.
Imports System.Collections.Generic
Imports NAudio.Midi

Namespace Toub.Sound.Midi

    ''' <summary>
    ''' This stub defines only these two percussion notes, while the Toub.Sound.Midi enum names the
    ''' whole General MIDI drum map, so any other drum used here must be cast from its note number.
    ''' </summary>
    Public Enum GeneralMidiPercussion As Byte
        SideStick = 37
        Claves = 75
    End Enum

    ''' <summary>The 128 General MIDI programs, in program-number order.</summary>
    Public Enum GeneralMidiInstruments
        AcousticGrandPiano
        BrightAcousticPiano
        ElectricGrandPiano
        HonkyTonkPiano
        ElectricPiano1
        ElectricPiano2
        Harpsichord
        Clavinet
        Celesta
        Glockenspiel
        MusicBox
        Vibraphone
        Marimba
        Xylophone
        TubularBells
        Dulcimer
        DrawbarOrgan
        PercussiveOrgan
        RockOrgan
        ChurchOrgan
        ReedOrgan
        Accordion
        Harmonica
        TangoAccordion
        AcousticGuitarNylon
        AcousticGuitarSteel
        ElectricGuitarJazz
        ElectricGuitarClean
        ElectricGuitarMuted
        OverdrivenGuitar
        DistortionGuitar
        GuitarHarmonics
        AcousticBass
        ElectricBassFinger
        ElectricBassPick
        FretlessBass
        SlapBass1
        SlapBass2
        SynthBass1
        SynthBass2
        Violin
        Viola
        Cello
        Contrabass
        TremoloStrings
        PizzicatoStrings
        OrchestralHarp
        Timpani
        StringEnsemble1
        StringEnsemble2
        SynthStrings1
        SynthStrings2
        ChoirAahs
        VoiceOohs
        SynthVoice
        OrchestraHit
        Trumpet
        Trombone
        Tuba
        MutedTrumpet
        FrenchHorn
        BrassSection
        SynthBrass1
        SynthBrass2
        SopranoSax
        AltoSax
        TenorSax
        BaritoneSax
        Oboe
        EnglishHorn
        Bassoon
        Clarinet
        Piccolo
        Flute
        Recorder
        PanFlute
        BlownBottle
        Shakuhachi
        Whistle
        Ocarina
        Lead1Square
        Lead2Sawtooth
        Lead3Calliope
        Lead4Chiff
        Lead5Charang
        Lead6Voice
        Lead7Fifths
        Lead8BassAndLead
        Pad1NewAge
        Pad2Warm
        Pad3Polysynth
        Pad4Choir
        Pad5Bowed
        Pad6Metallic
        Pad7Halo
        Pad8Sweep
        Fx1Rain
        Fx2Soundtrack
        Fx3Crystal
        Fx4Atmosphere
        Fx5Brightness
        Fx6Goblins
        Fx7Echoes
        Fx8SciFi
        Sitar
        Banjo
        Shamisen
        Koto
        Kalimba
        Bagpipe
        Fiddle
        Shanai
        TinkleBell
        Agogo
        SteelDrums
        Woodblock
        TaikoDrum
        MelodicTom
        SynthDrum
        ReverseCymbal
        GuitarFretNoise
        BreathNoise
        Seashore
        BirdTweet
        TelephoneRing
        Helicopter
        Applause
        Gunshot
    End Enum

    Public MustInherit Class MidiEvent
        Public ReadOnly DeltaTime As Long

        Protected Sub New(ByVal deltaTime As Long)
            Me.DeltaTime = deltaTime
        End Sub

        Friend MustOverride Function ToNAudio(ByVal absoluteTime As Long) As NAudio.Midi.MidiEvent
    End Class

    ''' <summary>A note message on a channel (0-15); the percussion forms use channel 9.</summary>
    Public MustInherit Class NoteMessage
        Inherits MidiEvent
        Private ReadOnly command As MidiCommandCode
        Private ReadOnly channel, note, velocity As Byte

        Protected Sub New(ByVal command As MidiCommandCode, ByVal deltaTime As Long, ByVal channel As Byte, ByVal note As Byte, ByVal velocity As Byte)
            MyBase.New(deltaTime)
            Me.command = command : Me.channel = channel : Me.note = note : Me.velocity = velocity
        End Sub

        Friend Overrides Function ToNAudio(ByVal absoluteTime As Long) As NAudio.Midi.MidiEvent
            Return New NoteEvent(absoluteTime, channel + 1, command, note, velocity)
        End Function
    End Class

    Public Class NoteOn
        Inherits NoteMessage

        Public Sub New(ByVal deltaTime As Long, ByVal channel As Byte, ByVal note As Byte, ByVal velocity As Byte)
            MyBase.New(MidiCommandCode.NoteOn, deltaTime, channel, note, velocity)
        End Sub

        Public Sub New(ByVal deltaTime As Long, ByVal percussion As GeneralMidiPercussion, ByVal velocity As Byte)
            MyBase.New(MidiCommandCode.NoteOn, deltaTime, 9, percussion, velocity)
        End Sub
    End Class

    Public Class NoteOff
        Inherits NoteMessage

        Public Sub New(ByVal deltaTime As Long, ByVal channel As Byte, ByVal note As Byte, ByVal velocity As Byte)
            MyBase.New(MidiCommandCode.NoteOff, deltaTime, channel, note, velocity)
        End Sub

        Public Sub New(ByVal deltaTime As Long, ByVal percussion As GeneralMidiPercussion, ByVal velocity As Byte)
            MyBase.New(MidiCommandCode.NoteOff, deltaTime, 9, percussion, velocity)
        End Sub
    End Class

    Public Class ProgramChange
        Inherits MidiEvent
        Private ReadOnly channel, program As Byte

        Public Sub New(ByVal deltaTime As Long, ByVal channel As Byte, ByVal program As Byte)
            MyBase.New(deltaTime)
            Me.channel = channel : Me.program = program
        End Sub

        Friend Overrides Function ToNAudio(ByVal absoluteTime As Long) As NAudio.Midi.MidiEvent
            Return New PatchChangeEvent(absoluteTime, channel + 1, program)
        End Function
    End Class

    Public Class EndOfTrack
        Inherits MidiEvent

        Public Sub New(ByVal deltaTime As Long)
            MyBase.New(deltaTime)
        End Sub

        Friend Overrides Function ToNAudio(ByVal absoluteTime As Long) As NAudio.Midi.MidiEvent
            Return New MetaEvent(MetaEventType.EndTrack, 0, absoluteTime)
        End Function
    End Class

    Public Class MidiTrack
        Public ReadOnly Events As New List(Of MidiEvent)
    End Class

    Public Class MidiSequence
        Private ReadOnly format, division As Integer
        Private ReadOnly tracks As New List(Of MidiTrack)

        ''' <summary>division: ticks per quarter note.</summary>
        Public Sub New(ByVal format As Integer, ByVal division As Integer)
            Me.format = format : Me.division = division
        End Sub

        Public Function AddTrack() As MidiTrack
            Dim track As New MidiTrack
            tracks.Add(track)
            Return track
        End Function

        Public Sub Save(ByVal path As String)
            Dim file As New MidiEventCollection(format, division)
            For Each track As MidiTrack In tracks
                Dim events As IList(Of NAudio.Midi.MidiEvent) = file.AddTrack()
                Dim absoluteTime As Long = 0
                For Each ev As MidiEvent In track.Events
                    absoluteTime += ev.DeltaTime
                    events.Add(ev.ToNAudio(absoluteTime))
                Next
            Next
            MidiFile.Export(path, file)
        End Sub
    End Class

End Namespace
