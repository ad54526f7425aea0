Imports System.Security.AccessControl
Imports Toub.Sound.Midi
Imports System.IO
Imports System.Drawing
Imports System.Windows.Forms
Imports System.Runtime.InteropServices
Imports Microsoft.Win32


''' <summary>
''' Main editing window for chord arrangements. Styles() holds the style definitions parsed from the
''' .b2p files, TaktFelder holds one ctl_eingabefeld per bar on pnl_main, and lst_repeats holds the
''' play order as "from - to ... : count" text. Arrangement files are written by Speichern and
''' Speichern_Unter and read back by the Open handler and by Form1_Load. PrePareMIDI turns bars,
''' repeats, style and InsRender into an md_ixbera.Arrangement_Info and a temporary .mid file.
''' SaveChanges marks unsaved edits, and New, Open, Exit and closing the window ask about it first.
''' </summary>
Public Class frm_main
    ''' <summary>
    ''' Set_Language stores 1 for "us", 0 for "de", 2 for "es" and 3 for "fr". btn_help only finds
    ''' manuals for the values 0 and 1.
    ''' </summary>
    Public AktuelleSprache As Integer = 0 '0 = deutsch, 1 = englisch
    ''' <summary>
    ''' Base address for the version check. Form1_Load navigates WebBrowser1 to this plus "ver.txt",
    ''' and WebBrowser1_DocumentCompleted compares the page's number with ver.dat.
    ''' </summary>
    Private UpdatePath As String = "http://updates.example/ixbera/updates/"
    ''' <summary>
    ''' Set once in Form1_Load to the startup folder plus "Styles\". LoadStyles appends file names
    ''' directly, so the trailing backslash must stay.
    ''' </summary>
    Public StylePath As String = ""
    ''' <summary>
    ''' One style, parsed from one .b2p file by LoadStyles. Name is taken from the file name and the
    ''' other text fields from attribute lines inside the style block. Instruments grows by one per
    ''' instrument line, in file order.
    ''' </summary>
    Public Structure Style_Info
        Public Name As String
        Public Genre As String
        Public Description As String
        Public RecommandedTempo As String
        Public TrySameID As Boolean
        Public Author As String
        ''' <summary>
        ''' Instrument 0 is the reference for substyle names. The bar substyle lists,
        ''' Update_Substyle_Colors and Supports34 all read only Instruments(0).
        ''' </summary>
        Public Instruments() As Instrument_Info
    End Structure
    ''' <summary>
    ''' Filled from the four comma-separated quoted values of an instrument line, in the order name,
    ''' sound ID, voices, velocity. SoundID and Velocity are Bytes converted from that text.
    ''' </summary>
    Public Structure Instrument_Info
        Public Name As String
        Public SoundID As Byte
        Public Voices As Integer
        Public SubStyles() As SubStyle_Info
        Public Velocity As Byte
    End Structure
    ''' <summary>
    ''' A named section of an instrument. A bar's substyle label refers to this name, and
    ''' PrePareMIDI requires the name to exist in every instrument of the style.
    ''' </summary>
    Public Structure SubStyle_Info
        Public Name As String
        Public BarStyles() As BarStyle_Info
    End Structure
    ''' <summary>
    ''' One barstyle(...) line. The bracket content gives a quoted ID, a probability, a bar count
    ''' and a quoted time signature such as "3/4". Conditions gets one entry per condition block
    ''' under it, and ElseCondition collects the playnote lines of an elsecondition block.
    ''' </summary>
    Public Structure BarStyle_Info
        Public ID As String
        Public Probabilty As Long
        Public Conditions() As BarUnit_Info
        Public ElseCondition As BarUnit_Info
        Public BarsCount As Integer
        Public Time As String
    End Structure
    ''' <summary>
    ''' One condition block. Conditions holds the comparisons from its header line, and Notes holds
    ''' the playnote lines inside it.
    ''' </summary>
    Public Structure BarUnit_Info
        Public Conditions() As Conditions_Info
        Public Notes() As PlayNotes_Info
    End Structure
    ''' <summary>
    ''' Keys chosen in frm_transpose. They are saved as one "input/output/playback" line and shown
    ''' in frm_transpose's combo boxes at key + 8. PrePareMIDI transposes every chord from InputKey
    ''' to PlaybackKey.
    ''' </summary>
    Public Structure Transposing_Info
        Public InputKey As Integer
        Public OutputKey As Integer
        Public PlaybackKey As Integer
    End Structure
    ''' <summary>
    ''' Sized by LoadStyles to the number of .b2p files. Form1_Load adds the names to cbo_styles in
    ''' the same order, so a combo index is also an index into this array.
    ''' </summary>
    Public Styles() As Style_Info
    ''' <summary>
    ''' One control per bar, indexed by bar number minus one. It starts with a single Nothing slot,
    ''' which UpdateBars or cbo_styles_SelectedIndexChanged fills with the first control. UpdateBars
    ''' and DeleteBar add or remove each panel control together with its slot.
    ''' </summary>
    Public TaktFelder(0) As ctl_eingabefeld
    ''' <summary>
    ''' Name of the style selected in cbo_styles. PrePareMIDI copies it into every note's
    ''' AssignedStyle.
    ''' </summary>
    Public AktuellerStyle As String = "Chicken soup"
    ''' <summary>
    ''' Index into Styles of the selected style. The cbo_styles change handler keeps it in step with
    ''' cbo_styles.SelectedIndex.
    ''' </summary>
    Public AktuellerStyleIndex As Integer = 0
    Public Transponieren As Transposing_Info
    ''' <summary>
    ''' Set only by AskUpdate. FormClosing starts the updater when this is still True and the close
    ''' was not cancelled, and it clears the flag whenever the user keeps the window open.
    ''' </summary>
    Private StartUpdate As Boolean = False
    ''' <summary>
    ''' When True, PrePareMIDI gives each instrument with SoundID 250 a whole-bar counting code in
    ''' bars without "." tokens, instead of the bar's own code.
    ''' </summary>
    Private DrumPlaysFullBars As Boolean = True
    ''' <summary>
    ''' File name, without folder, of the open arrangement. An empty value means it has never been
    ''' saved, and every save prompt then goes to Speichern_Unter instead of Speichern.
    ''' </summary>
    Private Akt_Dateiname As String = ""
    ''' <summary>
    ''' Full path that Speichern overwrites. It is set together with Akt_Dateiname on save-as and on
    ''' load.
    ''' </summary>
    Private Akt_Dateipfad As String = ""
    ''' <summary>
    ''' Dirty flag. Edit handlers set it, and a successful save, load or New clears it. Callers test
    ''' it again after a save to detect a cancelled save dialog.
    ''' </summary>
    Public SaveChanges As Boolean = False
    ''' <summary>
    ''' When True, several things change. Startup skips the file association, the serial and the
    ''' update check, play shows a notice, and PrePareMIDI renders only bars 1 to at most 6, once,
    ''' ignoring the repeat list.
    ''' </summary>
    Public DEMOVERSION As Boolean = True
    ''' <summary>
    ''' Rebuilt by Form1_Load from ver.dat. The window title is either this alone or this plus " - "
    ''' and the file name.
    ''' </summary>
    Private TitleDefault As String = "IxbeRa 2.0"
    ''' <summary>
    ''' One comparison from a condition line, split at "/=" or "=". Value1 is the text left of the
    ''' operator and Value2 the text right of it.
    ''' </summary>
    Public Structure Conditions_Info
        Public Value1 As String
        Public Value2 As String
        Public Oper As String
    End Structure
    ''' <summary>
    ''' The seven comma-separated fields of one playnote line, in file order. The numeric fields are
    ''' converted from text on assignment.
    ''' </summary>
    Public Structure PlayNotes_Info
        Public NoteNr As String
        Public PlayMode As String
        Public BeginUnit As Integer
        Public Begin As Integer
        Public DurationUnit As Integer
        Public Duration As Integer
        Public VoiceNr As Integer

    End Structure
    ''' <summary>
    ''' Per-instrument sound ID, name and volume. These are read from the tail of an arrangement
    ''' file, written back on save, and read by PrePareMIDI at the same index as the style's
    ''' instruments. There must therefore be at least as many entries as the style has instruments.
    ''' </summary>
    Public InsRender() As InstrumentsRender_Info
    Public Structure InstrumentsRender_Info
        Public Name As String
        Public ID As Byte
        Public Volume As Byte
    End Structure
    ''' <summary>
    ''' Substyle colours, filled with 21 entries in Form1_Load. The substyle at position i of
    ''' instrument 0 is drawn with StyleFarben(i).
    ''' </summary>
    Public StyleFarben() As Drawing.Color

    ''' <summary>
    ''' Keeps the characters between "(" and ")" and drops the brackets. Nesting is not tracked, and
    ''' the contents of several bracket pairs are concatenated. For barstyle("a",50,2,"4/4") the
    ''' result is "a",50,2,"4/4", with its quotes intact and ready to split on commas.
    ''' </summary>
    Private Function Get_Content_Of_Brackets(ByVal Inhalt As String) As String
        Dim ContentBack As String = ""
        Dim InBrackets As Boolean
        Dim Zeichen As Char
        For Each Zeichen In Inhalt
            If Zeichen = "(" Then
                InBrackets = True
            ElseIf Zeichen = ")" Then
                InBrackets = False
            ElseIf InBrackets Then
                ContentBack &= Zeichen
            End If
        Next
        Return ContentBack
    End Function

    ''' <summary>
    ''' Toggles at each double quote and keeps only the characters inside quotes, concatenating
    ''' several quoted runs. For "bass","33" the result is bass33, so callers split on commas first
    ''' and pass one field at a time. Text without quotes gives "".
    ''' </summary>
    Private Function Get_Content_Anführungszeichen(ByVal Inhalt As String) As String
        Dim ContentBack As String = ""
        Dim InQuotes As Boolean = False
        For i As Integer = 1 To Len(Inhalt)
            If Mid(Inhalt, i, 1) = Chr(34) Then
                InQuotes = Not (InQuotes)
            ElseIf InQuotes Then
                ContentBack &= Mid(Inhalt, i, 1)
            End If
        Next
        Return ContentBack
    End Function

    ''' <summary>
    ''' Normalises a style-file line. Outside quotes, spaces are removed and letters lower-cased;
    ''' inside quotes, the text is kept as written. Instrument "Bass Guitar", "33" becomes
    ''' instrument"Bass Guitar","33", the form that every keyword test in LoadStyles expects. A
    ''' Nothing line has length 0 and gives "".
    ''' </summary>
    Private Function Code_Make_Up(ByVal Inhalt As String) As String
        Dim InQuotes As Boolean
        Dim CodeBack As String = ""
        Dim i As Integer = 0
        InQuotes = False
        For i = 1 To Len(Inhalt)
            If Mid(Inhalt, i, 1) = Chr(34) Then InQuotes = Not (InQuotes)
            If Mid(Inhalt, i, 1) = " " And InQuotes = False Then Continue For
            If InQuotes = False Then CodeBack = CodeBack & LCase(Mid(Inhalt, i, 1)) Else CodeBack = CodeBack & Mid(Inhalt, i, 1)
        Next
        Return Trim(CodeBack)
    End Function

    ''' <summary>
    ''' Parses every *.b2p file into Styles. StyleMode is a stack of open block headers, and its top
    ''' entry decides how attribute and playnote lines are stored. GetIns, GetBar, GetBarStyle and
    ''' GetCon point at the element currently being filled, and each is reset when a parent block
    ''' starts. The return value is "" when the files were read.
    ''' </summary>
    Private Function LoadStyles() As String 'zur sicherheit: Return leerer String means alles klar
        On Error GoTo Fehler
        Dim LineCount As Integer
        Dim GetBarStyle As Integer
        Dim ModeName As String = ""

        Dim StyleMode As New Collection
        Dim FileNames() As String
        Dim FileName As String = ""
        Dim i As Integer
        Dim Inhalt As String
        Dim GetIns As Integer
        Dim GetBar As Integer
        Dim GetCon As Integer

        'Zuerst die Dateinamen einlesen - Anhand dieser wird das Array dimensioniert
        Dim NamesOnly As New Collection
        ' Style files are looked up only directly in StylePath, not in subfolders. The order of
        ' Styles follows the order Directory.GetFiles returns.
        FileNames = Directory.GetFiles(StylePath, "*.b2p")
        ' With no style files the program shows Ü(26), and End stops it at once, so nothing later
        ' in Form1_Load runs.
        If FileNames.Length = 0 Then
            MsgBox(Ü(26))
            End
        End If
        For Each Datei As String In FileNames
            NamesOnly.Add(IO.Path.GetFileNameWithoutExtension(Datei))
        Next
        If NamesOnly.Count = 0 Then
            FileName = Ü(39)
            Return FileName
        Else
            ' This ReDim has no Preserve, so any styles loaded before are discarded.
            ReDim Styles(NamesOnly.Count - 1)
        End If

        i = 0
        StyleMode = New Collection
        ModeName = ""
        GetIns = -1
        GetBar = -1
        GetBarStyle = -1
        GetCon = -1
        LineCount = 0

        ' NamesOnly is a VB Collection and therefore 1-based, hence NamesOnly(i + 1) for style i.
        For i = 0 To NamesOnly.Count - 1
            ' The counters start at -1 for every file, so the first instrument, substyle, barstyle
            ' and condition each land at index 0.
            GetIns = -1
            GetBar = -1
            GetBarStyle = -1
            GetCon = -1
            Styles(i).Name = NamesOnly(i + 1).ToString 'Erst Stylename einlesen
            Dim Datei As StreamReader = File.OpenText(StylePath & NamesOnly(i + 1).ToString & ".b2p")
            ' Do ... Loop Until checks EndOfStream only after a line has been processed, so even
            ' an empty file gets one pass with a "" line.
            Do
                Inhalt = Code_Make_Up(Datei.ReadLine)
                ' Header lines are pushed onto StyleMode, and the matching end keyword pops them
                ' again.
                If Inhalt = "style" Then
                    StyleMode.Add(Inhalt)
                End If
                ' For example, instrument"Bass","33","2","100" splits into four parts. Each part
                ' is unquoted separately, giving Bass, 33, 2 and 100; Val reads the numbers and
                ' the result is narrowed to the field type.
                If Mid(Inhalt, 1, 10) = "instrument" Then
                    StyleMode.Add(Inhalt)
                    'Instrument
                    GetIns += 1
                    ' A new instrument restarts substyle, barstyle and condition numbering at 0.
                    GetBar = -1
                    GetBarStyle = -1
                    GetCon = -1
                    ' ReDim Preserve grows the instrument array by one while keeping the earlier
                    ' instruments.
                    ReDim Preserve Styles(i).Instruments(GetIns)
                    Dim InstrInfos() As String = Inhalt.Split(",")
                    Styles(i).Instruments(GetIns).Name = Get_Content_Anführungszeichen(InstrInfos(0))
                    Styles(i).Instruments(GetIns).SoundID = Val(Get_Content_Anführungszeichen(InstrInfos(1)))
                    Styles(i).Instruments(GetIns).Voices = Val(Get_Content_Anführungszeichen(InstrInfos(2)))
                    Styles(i).Instruments(GetIns).Velocity = Val(Get_Content_Anführungszeichen(InstrInfos(3)))
                End If

                ' GetBar counts the substyles of the current instrument, not bars. The substyle
                ' name is all quoted text of the line.
                If Mid(Inhalt, 1, 8) = "substyle" Then
                    StyleMode.Add(Inhalt)
                    'Instrument \ Substyle
                    GetBar = GetBar + 1
                    GetBarStyle = -1
                    GetCon = -1
                    ReDim Preserve Styles(i).Instruments(GetIns).SubStyles(GetBar)
                    Styles(i).Instruments(GetIns).SubStyles(GetBar).Name = Get_Content_Anführungszeichen(Inhalt)
                End If
                ' For barstyle("intro",50,2,"4/4") the bracket content splits into "intro", 50, 2
                ' and "4/4". That gives ID intro, probability 50, two bars and time 4/4.
                If Mid(Inhalt, 1, 8) = "barstyle" Then
                    StyleMode.Add(Inhalt)
                    'Instrument \ Substyle \ Barstyle
                    GetBarStyle = GetBarStyle + 1
                    GetCon = -1
                    ReDim Preserve Styles(i).Instruments(GetIns).SubStyles(GetBar).BarStyles(GetBarStyle)
                    Dim BarstyleInfo() As String
                    Dim CodeInhalt As String = Get_Content_Of_Brackets(Inhalt)
                    BarstyleInfo = CodeInhalt.Split(",")
                    Styles(i).Instruments(GetIns).SubStyles(GetBar).BarStyles(GetBarStyle).ID = Get_Content_Anführungszeichen(BarstyleInfo(0))
                    Styles(i).Instruments(GetIns).SubStyles(GetBar).BarStyles(GetBarStyle).Probabilty = Val(BarstyleInfo(1))
                    Styles(i).Instruments(GetIns).SubStyles(GetBar).BarStyles(GetBarStyle).BarsCount = Val(BarstyleInfo(2))
                    Styles(i).Instruments(GetIns).SubStyles(GetBar).BarStyles(GetBarStyle).Time = Get_Content_Anführungszeichen(BarstyleInfo(3))
                End If

                ' Each condition line opens a new BarUnit_Info. Its bracket content is split on
                ' commas, and every part becomes one comparison.
                If Mid(Inhalt, 1, 9) = "condition" Then
                    StyleMode.Add(Inhalt)
                    'Instrument \ Substyle \ Barstyle \ condition
                    GetCon = GetCon + 1
                    ReDim Preserve Styles(i).Instruments(GetIns).SubStyles(GetBar).BarStyles(GetBarStyle).Conditions(GetCon)
                    Dim ConditionInfo() As String
                    Dim CodeInhalt As String = Get_Content_Of_Brackets(Inhalt)
                    ConditionInfo = CodeInhalt.Split(",")
                    ' This ReDim has no Preserve; it sizes the comparison array to the number of
                    ' comma parts. A part holding neither operator leaves its entry empty.
                    ReDim Styles(i).Instruments(GetIns).SubStyles(GetBar).BarStyles(GetBarStyle).Conditions(GetCon).Conditions(ConditionInfo.Length - 1)
                    For LoopCon As Integer = 0 To ConditionInfo.Length - 1
                        ' "/=" is tested before "=" because it contains "=". So a/=2 gives a, /=,
                        ' 2 rather than a/, =, 2, while a=1 gives a, =, 1.
                        If InStr(ConditionInfo(LoopCon), "/=") > 0 Then
                            Styles(i).Instruments(GetIns).SubStyles(GetBar).BarStyles(GetBarStyle).Conditions(GetCon).Conditions(LoopCon).Value1 = Mid(ConditionInfo(LoopCon), 1, InStr(ConditionInfo(LoopCon), "/=") - 1)
                            Styles(i).Instruments(GetIns).SubStyles(GetBar).BarStyles(GetBarStyle).Conditions(GetCon).Conditions(LoopCon).Oper = "/="
                            Styles(i).Instruments(GetIns).SubStyles(GetBar).BarStyles(GetBarStyle).Conditions(GetCon).Conditions(LoopCon).Value2 = Mid(ConditionInfo(LoopCon), InStr(ConditionInfo(LoopCon), "/=") + 2)
                        ElseIf InStr(ConditionInfo(LoopCon), "=") > 0 Then
                            Styles(i).Instruments(GetIns).SubStyles(GetBar).BarStyles(GetBarStyle).Conditions(GetCon).Conditions(LoopCon).Value1 = Mid(ConditionInfo(LoopCon), 1, InStr(ConditionInfo(LoopCon), "=") - 1)
                            Styles(i).Instruments(GetIns).SubStyles(GetBar).BarStyles(GetBarStyle).Conditions(GetCon).Conditions(LoopCon).Oper = "="
                            Styles(i).Instruments(GetIns).SubStyles(GetBar).BarStyles(GetBarStyle).Conditions(GetCon).Conditions(LoopCon).Value2 = Mid(ConditionInfo(LoopCon), InStr(ConditionInfo(LoopCon), "=") + 1)
                        End If
                    Next
                End If

                ' Entering an elsecondition block clears ElseCondition, so notes from an earlier
                ' elsecondition block in the same barstyle are dropped.
                If Mid(Inhalt, 1, 13) = "elsecondition" Then
                    StyleMode.Add(Inhalt)
                    'Instrument \ Substyle \ Barstyle \ elsecondition - Für Notes auf der ebene von condition
                    Styles(i).Instruments(GetIns).SubStyles(GetBar).BarStyles(GetBarStyle).ElseCondition = Nothing
                End If
                ' Every end keyword removes the last pushed header without checking its kind;
                ' Count is the top because the Collection is 1-based. Block nesting in the file
                ' must therefore be balanced for later lines to reach the right level.
                If Inhalt = "endcondition" Then
                    StyleMode.Remove(StyleMode.Count)
                End If
                If Inhalt = "endelsecondition" Then
                    StyleMode.Remove(StyleMode.Count)
                End If
                If Inhalt = "endbarstyle" Then
                    StyleMode.Remove(StyleMode.Count)
                End If
                If Inhalt = "endsubstyle" Then
                    StyleMode.Remove(StyleMode.Count)
                End If
                If Inhalt = "endinstrument" Then
                    StyleMode.Remove(StyleMode.Count)
                End If
                If Inhalt = "endstyle" Then
                    StyleMode.Remove(StyleMode.Count)
                End If

                'So far we just know the modes playing
                If StyleMode.Count > 0 And Len(Inhalt) > 0 Then
                    ' Only non-empty lines inside an open block are interpreted. ModeName is the
                    ' full text of the innermost header, including any bracket content.
                    ModeName = StyleMode(StyleMode.Count)
                    If ModeName = "style" Then
                        ' Attribute values are the quoted text after the keyword, so genre="Swing"
                        ' stores Swing. These lines count only while "style" is the innermost open
                        ' block.
                        If Mid(Inhalt, 1, 6) = "genre=" Then Styles(i).Genre = Get_Content_Anführungszeichen(Inhalt)
                        If Mid(Inhalt, 1, 12) = "description=" Then Styles(i).Description = Get_Content_Anführungszeichen(Inhalt)
                        If Mid(Inhalt, 1, 17) = "recommandedtempo=" Then Styles(i).RecommandedTempo = Get_Content_Anführungszeichen(Inhalt)
                        If Mid(Inhalt, 1, 7) = "author=" Then Styles(i).Author = Get_Content_Anführungszeichen(Inhalt)
                        If Mid(Inhalt, 1, 9) = "trysameid" Then Styles(i).TrySameID = Mid(Inhalt, InStr(Inhalt, "=") + 1) 'Must come from an 1 or true!
                    End If
                    ' Only the first nine characters are compared. Any header beginning with
                    ' condition, whatever its bracket content, therefore routes playnote lines to
                    ' the current condition GetCon.
                    If Mid(ModeName, 1, 9) = "condition" Then
                        'Condition Part
                        If Mid(Inhalt, 1, 8) = "playnote" Then
                            ' Mid from position 10 for Len - 10 characters removes the nine
                            ' characters of playnote( and the closing bracket. For example,
                            ' playnote(a,b,1,2,3,4,5) has length 23 and yields the 13 characters
                            ' a,b,1,2,3,4,5.
                            Dim GetNoteInfo As String = Mid(Inhalt, 10, Len(Inhalt) - 10)
                            Dim NoteInfo() As String = GetNoteInfo.Split(",")
                            ' Notes starts as Nothing. The current length is the index of the next
                            ' slot, so the array grows by one per playnote line.
                            If IsNothing(Styles(i).Instruments(GetIns).SubStyles(GetBar).BarStyles(GetBarStyle).Conditions(GetCon).Notes) Then
                                LineCount = 0
                            Else
                                LineCount = Styles(i).Instruments(GetIns).SubStyles(GetBar).BarStyles(GetBarStyle).Conditions(GetCon).Notes.Length
                            End If
                            ReDim Preserve Styles(i).Instruments(GetIns).SubStyles(GetBar).BarStyles(GetBarStyle).Conditions(GetCon).Notes(LineCount)
                            With Styles(i).Instruments(GetIns).SubStyles(GetBar).BarStyles(GetBarStyle).Conditions(GetCon).Notes(LineCount)
                                .NoteNr = NoteInfo(0)
                                .PlayMode = NoteInfo(1)
                                ' BeginUnit, Begin, DurationUnit, Duration and VoiceNr are
                                ' Integers converted from the text fields, while NoteNr and
                                ' PlayMode stay text.
                                .BeginUnit = NoteInfo(2)
                                .Begin = NoteInfo(3)
                                .DurationUnit = NoteInfo(4)
                                .Duration = NoteInfo(5)
                                .VoiceNr = NoteInfo(6)
                            End With
                        End If
                    End If
                    ' Same parsing as above, but the note is appended to the barstyle's
                    ' ElseCondition.
                    If Mid(ModeName, 1, 13) = "elsecondition" Then
                        'Condition Part
                        If Mid(Inhalt, 1, 8) = "playnote" Then
                            Dim GetNoteInfo As String = Mid(Inhalt, 10, Len(Inhalt) - 10)
                            Dim NoteInfo() As String = GetNoteInfo.Split(",")
                            If IsNothing(Styles(i).Instruments(GetIns).SubStyles(GetBar).BarStyles(GetBarStyle).ElseCondition.Notes) Then
                                LineCount = 0
                            Else
                                LineCount = Styles(i).Instruments(GetIns).SubStyles(GetBar).BarStyles(GetBarStyle).ElseCondition.Notes.Length
                            End If
                            ReDim Preserve Styles(i).Instruments(GetIns).SubStyles(GetBar).BarStyles(GetBarStyle).ElseCondition.Notes(LineCount)
                            With Styles(i).Instruments(GetIns).SubStyles(GetBar).BarStyles(GetBarStyle).ElseCondition.Notes(LineCount)
                                .NoteNr = NoteInfo(0)
                                .PlayMode = NoteInfo(1)
                                .BeginUnit = NoteInfo(2)
                                .Begin = NoteInfo(3)
                                .DurationUnit = NoteInfo(4)
                                .Duration = NoteInfo(5)
                                .VoiceNr = NoteInfo(6)
                            End With
                        End If
                    End If


                End If

            Loop Until Datei.EndOfStream
            Datei.Close()

        Next
        Return FileName
' With On Error GoTo Fehler followed by Resume Next, a failing statement such as one reading a
' missing comma field is skipped. Parsing continues with the next statement and leaves that field
' at its default.
Fehler: 'Error occured - continue with the next statement
        Resume Next
    End Function

    ''' <summary>
    ''' Colours each bar-number label by the substyle in effect for it. A bar with a non-empty
    ''' substyle label starts a run, and following bars with empty labels take the same colour. The
    ''' colour index is the name's position in instrument 0's substyle list, compared
    ''' case-insensitively. With IndexBegin 0 and labels A, "", B, "", where A and B are substyles 0
    ''' and 1, the bars become Blue, Blue, Red, Red. A run before any named bar stays DarkGray.
    ''' </summary>
    Public Sub Update_Substyle_Colors(ByVal IndexBegin As Integer)
        Dim Letzter As String
        Dim akt As Integer
        Dim AktColor As Drawing.Color = Color.DarkGray
        Dim i_substyle As Integer

        ' Letzter and AktColor are seeded from bar IndexBegin, but the recolouring loop below
        ' still walks all bars from 0.
        Letzter = LCase(TaktFelder(IndexBegin).lbl_substyle.Text)
        'Start with the substyle this bar is belongin to
        For i_substyle = 0 To Styles(AktuellerStyleIndex).Instruments(0).SubStyles.Length - 1
            If LCase(TaktFelder(IndexBegin).lbl_substyle.Text) = LCase(Styles(AktuellerStyleIndex).Instruments(0).SubStyles(i_substyle).Name) Then
                AktColor = StyleFarben(i_substyle)
                Exit For
            End If
        Next
        TaktFelder(IndexBegin).lbl_barnr.BackColor = AktColor
        'Now scroll thrugh the bars so to update
        For akt = 0 To TaktFelder.Length - 1
            If LCase(TaktFelder(akt).lbl_substyle.Text) = Letzter Or LCase(TaktFelder(akt).lbl_substyle.Text) = "" Then
                'Hintergrundfarbe aktualisieren
                If Letzter <> "" Then
                    TaktFelder(akt).lbl_barnr.BackColor = AktColor
                Else
                    TaktFelder(akt).lbl_barnr.BackColor = Color.DarkGray
                End If
            Else
                Letzter = LCase(TaktFelder(akt).lbl_substyle.Text)
                For i_substyle = 0 To Styles(AktuellerStyleIndex).Instruments(0).SubStyles.Length - 1
                    If LCase(Letzter) = LCase(Styles(AktuellerStyleIndex).Instruments(0).SubStyles(i_substyle).Name) Then
                        AktColor = StyleFarben(i_substyle)
                        Exit For
                    End If
                Next
                If Letzter <> "" Then
                    TaktFelder(akt).lbl_barnr.BackColor = AktColor
                Else
                    TaktFelder(akt).lbl_barnr.BackColor = Color.DarkGray
                End If
            End If
        Next
    End Sub
    ''' <summary>
    ''' Runs on every close of the window. Yes saves, using Save As when there is no file yet; No
    ''' closes without saving; Cancel keeps the window open. Whenever the window stays open, a
    ''' pending update is dropped.
    ''' </summary>
    Private Sub frm_main_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        If SaveChanges = True Then
            Dim Msg As MsgBoxResult
            Msg = MsgBox(Ü(27), MsgBoxStyle.YesNoCancel Or MsgBoxStyle.Question)
            If Msg = MsgBoxResult.Yes Then
                If Akt_Dateiname = "" Then Speichern_Unter() Else Speichern()
                ' A save dialog that is cancelled keeps the window open, as Cancel does.
                If SaveChanges Then e.Cancel = True : StartUpdate = False
            ElseIf Msg = MsgBoxResult.Cancel Then
                e.Cancel = True
                StartUpdate = False
            End If
        End If
        ' Runs only after the close is confirmed: it starts the updater executable from the
        ' startup folder, and End then stops this process. If starting fails, the exception is
        ' swallowed and the window closes normally.
        If e.Cancel = False And StartUpdate = True Then
            Try
                Dim Path As String
                Path = Application.StartupPath
                ' Application.StartupPath is given a trailing backslash so that file names can be
                ' appended directly.
                If Mid(Path, Path.Length, 1) <> "\" Then Path = Path & "\"
                Dim myProcess As New Process
                myProcess.StartInfo.FileName = Path & "IxbeRaUpdater.exe"
                myProcess.Start()
                End
            Catch ex As Exception
            End Try
        End If
    End Sub


    ''' <summary>
    ''' Called from WebBrowser1_DocumentCompleted with the newer version as a three-digit string.
    ''' Yes sets StartUpdate and closes the form, so FormClosing first runs its save prompt and then
    ''' launches the updater.
    ''' </summary>
    Public Sub AskUpdate(ByVal NeuV As String, ByVal AppPfad As String)
        If MsgBox(Ü(111) & NeuV & Ü(112), MsgBoxStyle.Information + MsgBoxStyle.YesNo) = MsgBoxResult.Yes Then
            StartUpdate = True
            Me.Close()
        End If
    End Sub
    Private Sub frm_main_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.LostFocus
    End Sub

    ''' <summary>
    ''' Removes bar BarNr (1-based) by shifting the following bars' content one place down and
    ''' dropping the last control. With four bars, DeleteBar(2) copies bar 3 into bar 2 and bar 4
    ''' into bar 3, then removes the fourth control. A single remaining bar is only cleared, never
    ''' removed.
    ''' </summary>
    Public Sub DeleteBar(ByVal BarNr As Integer)
        Dim index As Integer
        If TaktFelder.Length = 1 Then
            TaktFelder(0).txt_chord.Text = ""
            TaktFelder(0).lbl_substyle.Text = ""
            Update_Substyle_Colors(0)
            Exit Sub
        End If
        For index = BarNr - 1 To TaktFelder.Length - 2
            TaktFelder(index).txt_chord.Text = TaktFelder(index + 1).txt_chord.Text
            ' Substyle and time labels are copied only when the next bar has them. An empty label
            ' on the next bar therefore leaves the current bar's old value in place.
            If TaktFelder(index + 1).lbl_substyle.Text <> "" Then TaktFelder(index).lbl_substyle.Text = TaktFelder(index + 1).lbl_substyle.Text
            If TaktFelder(index + 1).lbl_ta1.Text <> "" Then
                TaktFelder(index).lbl_ta1.Text = TaktFelder(index + 1).lbl_ta1.Text
                TaktFelder(index).lbl_ta2.Text = TaktFelder(index + 1).lbl_ta2.Text
            End If
            ' Renumbers the shifted bar's visible label to match its new position.
            TaktFelder(index).lbl_barnr.Text = (index + 1).ToString
            TaktFelder(index).UpdateTaktArt()
        Next index

        ' The control is taken off pnl_main before the array shrinks; otherwise it would stay on
        ' screen without an array slot.
        pnl_main.Controls.Remove(TaktFelder(TaktFelder.Length - 1))

        ReDim Preserve TaktFelder(TaktFelder.Length - 2)
        ' Recolours all bars, because the runs of substyle colours have moved.
        Update_Substyle_Colors(0)
    End Sub
    ''' <summary>
    ''' Startup sequence, in an order that matters. It runs the single-instance check, paths and
    ''' version, LoadStyles, and the colour table. Next comes the style combo, whose change handler
    ''' needs Styles and creates bar 0. Then UpdateBars, language, serial and update check follow,
    ''' and finally any arrangement passed on the command line is loaded.
    ''' </summary>
    Private Sub Form1_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim SubstyleOld As Integer
        Dim Path As String
        Dim CodeInhalt As String, Updates As StreamReader
        Dim VERDAT As String

        Dim RunningApps() As System.Diagnostics.Process
        ' Processes with this name are counted; with more than one, End quits this instance before
        ' anything is loaded.
        RunningApps = System.Diagnostics.Process.GetProcessesByName("IxbeRa")
        If IsNothing(RunningApps) Then
        Else
            If RunningApps.Length > 1 Then
                'If there is already a runnning process abort
                End
            End If
        End If


        frm_print.txt_copyright.Text = "© " & Now.Year.ToString
        Path = Application.StartupPath
        ' Full version only. The .b2pa keys under HKEY_CLASSES_ROOT are deleted and recreated so
        ' that opening such a file starts this executable with the file path as its first
        ' argument, which the command-line branch below loads. Registry errors, such as missing
        ' rights, are ignored.
        If DEMOVERSION = False Then
            'Registry-Eintrag zu *.b2pa suchen, löschen und neu machen!
            Try
                My.Computer.Registry.ClassesRoot.DeleteSubKeyTree(".b2pa")  'Alle infos löschen
            Catch ex As Exception
            End Try
            Try
                Dim FileTypeKey As Microsoft.Win32.RegistryKey
                FileTypeKey = My.Computer.Registry.ClassesRoot.CreateSubKey(".b2pa")
                FileTypeKey.SetValue("", "b2pa", Microsoft.Win32.RegistryValueKind.String)
                FileTypeKey = My.Computer.Registry.ClassesRoot.CreateSubKey("b2pa\shell\open\command")
                FileTypeKey.SetValue("", Application.ExecutablePath & " ""%l"" ", Microsoft.Win32.RegistryValueKind.String)
            Catch ex As Exception
            End Try
        End If
        If Mid(Path, Path.Length, 1) <> "\" Then Path = Path & "\"
        'Styles laden welche im Unterordner Styles/ liegen
        StylePath = Path & "Styles\"
        'Versionsnummer aus ver.dat lesen
        VERDAT = Path & "ver.dat"
        ' ver.dat holds the installed build number on its first line; a missing file counts as 0.
        If Not File.Exists(VERDAT) Then
            SubstyleOld = 0
        Else
            Updates = File.OpenText(VERDAT)
            SubstyleOld = Val(Updates.ReadLine)
            Updates.Close()
        End If
        CodeInhalt = SubstyleOld.ToString
        ' The number is padded to three digits, so 5 becomes 005 and 42 becomes 042; longer
        ' numbers are kept. The title uses only the first digit, so 123 gives "2.1", while
        ' frm_info shows all three, 2.123.
        If CodeInhalt.Length = 1 Then CodeInhalt = "00" & CodeInhalt
        If CodeInhalt.Length = 2 Then CodeInhalt = "0" & CodeInhalt

        TitleDefault = "IxbeRa 2." & Mid(CodeInhalt, 1, 1)
        If DEMOVERSION Then TitleDefault = "IxbeRa DEMOVERSION 2." & Mid(CodeInhalt, 1, 1)
        Me.Text = TitleDefault
        frm_info.Label1.Text = "IxbeRa Version 2." & CodeInhalt

        ' The return value is not checked; a style folder without .b2p files has already ended the
        ' program inside LoadStyles.
        LoadStyles() 'Inhalte aus Style-Dateien laden

        ' Index i colours substyle i of instrument 0. The table is filled before the combo
        ' selection below triggers Update_Substyle_Colors.
        ReDim StyleFarben(20)
        StyleFarben(0) = Color.Blue
        StyleFarben(1) = Color.Red
        StyleFarben(2) = Color.DarkGreen
        StyleFarben(3) = Color.Violet
        StyleFarben(4) = Color.Orange
        StyleFarben(5) = Color.LightBlue
        StyleFarben(6) = Color.LightGreen
        StyleFarben(7) = Color.DarkGray
        StyleFarben(8) = Color.Pink
        StyleFarben(9) = Color.Black
        StyleFarben(10) = Color.Brown
        StyleFarben(11) = Color.DeepPink
        StyleFarben(12) = Color.Gray
        StyleFarben(13) = Color.Beige
        StyleFarben(14) = Color.OrangeRed
        StyleFarben(15) = Color.SteelBlue
        StyleFarben(16) = Color.Silver
        StyleFarben(17) = Color.SandyBrown
        StyleFarben(18) = Color.Olive
        StyleFarben(19) = Color.DarkTurquoise
        StyleFarben(20) = Color.DarkKhaki


        lbl_anzahlstyles.Text = Styles.Length.ToString
        ' The combo order equals the Styles order, which cbo_styles_SelectedIndexChanged relies on
        ' when it copies SelectedIndex into AktuellerStyleIndex.
        For Each Style As Style_Info In Styles
            cbo_styles.Items.Add(Style.Name)
        Next
        ' Selecting index 0 fires cbo_styles_SelectedIndexChanged, which creates bar 0 if needed.
        ' UpdateBars then builds as many bars as txt_bars currently holds.
        cbo_styles.SelectedIndex = 0
        UpdateBars()

        'Nop length and reinit takte
        For Each Taktfeld As ctl_eingabefeld In TaktFelder
            ' Every bar is blanked and only bar 0 gets 4/4. When PrePareMIDI runs, later bars
            ' without a time take the previous one.
            Taktfeld.lbl_substyle.Text = ""
            Taktfeld.txt_chord.Text = ""
            Taktfeld.lbl_ta1.Text = ""
            Taktfeld.lbl_ta2.Text = ""
            Taktfeld.Taktart = ""
            Taktfeld.UpdateTaktArt()
        Next Taktfeld
        TaktFelder(0).lbl_ta1.Text = "4"
        TaktFelder(0).lbl_ta2.Text = "4"
        TaktFelder(0).Taktart = "4/4"
        TaktFelder(0).UpdateTaktArt()

        Me.Text = TitleDefault
        frm_stylemanager.NewStyleSelected()
        ' The session starts unmodified, even if the setup above changed any control.
        SaveChanges = False
        ' On first start there is no stored language, so the dialog asks once; if neither option
        ' is checked, "us" is used. The choice is stored so that later starts skip the dialog.
        Dim RegLang As String = ReadRegistry("lang")
        If RegLang = "" Then
            frm_language.ShowDialog()
            If frm_language.rdb_us.Checked Then
                RegLang = "us"
            ElseIf frm_language.rdb_de.Checked Then
                RegLang = "de"
            Else
                RegLang = "us"
            End If
            WriteRegistry("lang", RegLang)
        End If


        'Seriel number
        If DEMOVERSION = False Then
            ' An empty stored serial opens frm_serial and stores whatever TextBox1 holds, trimmed.
            ' A stored value that fails CheckSerial is cleared and frm_serial is shown again.
            Dim RegSerial As String = ReadRegistry("serial")
            If RegSerial = "" Then
                frm_serial.ShowDialog()
                WriteRegistry("serial", frm_serial.TextBox1.Text.Trim)
            Else
                If CheckSerial(RegSerial) Then
                    'OK
                Else
                    WriteRegistry("serial", "")
                    frm_serial.ShowDialog()
                End If
            End If
        End If

        ' Prefers the style "Jazz 1" when it was loaded. The assignment fires the style change
        ' handler again.
        If cbo_styles.Items.Contains("Jazz 1") Then cbo_styles.SelectedItem = "Jazz 1"

        ' Set_Language also writes the language back to the registry and relabels this form and
        ' the other forms.
        Set_Language(RegLang)

        If DEMOVERSION = False Then
            ' An empty "updates" value means automatic checks are on. The result arrives later, in
            ' WebBrowser1_DocumentCompleted.
            Dim Reg As String = ReadRegistry("updates")
            If Reg = "" Then
                WebBrowser1.Navigate(UpdatePath & "ver.txt")
                AutoUpdateToolStripMenuItem.Checked = True
            Else
                AutoUpdateToolStripMenuItem.Checked = False
            End If
        End If


        ' Opening a .b2pa file through the file association passes its path as the first argument.
        ' It is read with the same format and steps as in ÖffnenToolStripButton_Click.
        If My.Application.CommandLineArgs.Count > 0 Then
            'Really: at least one arg
            If My.Application.CommandLineArgs(0) <> "" Then
                If SaveChanges = True Then
                    Dim Msg2 As MsgBoxResult
                    Msg2 = MsgBox(Ü(38), MsgBoxStyle.YesNoCancel Or MsgBoxStyle.Question)
                    If Msg2 = MsgBoxResult.Yes Then
                        If Akt_Dateiname = "" Then Speichern_Unter() Else Speichern()
                    ElseIf Msg2 = MsgBoxResult.Cancel Then
                        Exit Sub
                    End If
                End If

                Dim StyleWasAltered As Boolean = False
                Dim index As Integer
                Dim Datei2 As StreamReader = File.OpenText(My.Application.CommandLineArgs(0).Trim)
                ' The header line holds name|precount|swing|tempo|bar count|style, in that order.
                Dim Werte2() As String = Datei2.ReadLine.Split("|")
                Dim TaktNr As Integer = -1
                txt_name.Text = Werte2(0)
                ' The strings "True"/"False" written by Speichern convert to Boolean on
                ' assignment.
                chk_precount.Checked = Werte2(1)
                chk_swing.Checked = Werte2(2)
                txt_tempo.Text = Werte2(3)
                ' txt_bars is set before UpdateBars, so the bar array has the saved length before
                ' the bar lines are read.
                txt_bars.Text = Werte2(4)
                ' A style that is not installed is replaced by the first one. StyleWasAltered then
                ' blanks the loaded substyle names, since they belong to the missing style.
                If cbo_styles.Items.Contains(Werte2(5)) = False Then
                    MsgBox(Ü(85))
                    cbo_styles.SelectedIndex = 0
                    StyleWasAltered = True
                End If
                cbo_styles.SelectedItem = Werte2(5)
                lst_repeats.Items.Clear()
                UpdateBars()
                Dim Repeat As String
                ' Repeat lines are copied verbatim until the "#" separator.
                Do
                    Repeat = Datei2.ReadLine
                    If Repeat <> "#" Then
                        lst_repeats.Items.Add(Repeat)
                    End If
                Loop Until Repeat = "#"

                ' Bar lines of the form chords|time|substyle fill the bars from 0 upward. The "*"
                ' terminator has only one field, so the Length test keeps it from being stored as
                ' a bar.
                Do
                    Werte2 = Datei2.ReadLine.Split("|")
                    If Werte2.Length > 1 Then
                        TaktNr += 1
                        TaktFelder(TaktNr).TaktNr = (TaktNr + 1).ToString
                        TaktFelder(TaktNr).txt_chord.Text = Werte2(0)
                        TaktFelder(TaktNr).Taktart = Werte2(1)
                        ' A time such as 3/4 is split into the two labels. Anything without
                        ' exactly one "/" leaves both labels blank.
                        Dim ref() As String = Werte2(1).Split("/")
                        If ref.Length = 2 Then
                            TaktFelder(TaktNr).lbl_ta1.Text = ref(0)
                            TaktFelder(TaktNr).lbl_ta2.Text = ref(1)
                        Else
                            TaktFelder(TaktNr).lbl_ta1.Text = ""
                            TaktFelder(TaktNr).lbl_ta2.Text = ""
                        End If
                        TaktFelder(TaktNr).UpdateTaktArt()
                        TaktFelder(TaktNr).lbl_substyle.Text = Werte2(2)
                        TaktFelder(TaktNr).check_chords()
                        If StyleWasAltered = True Then
                            TaktFelder(TaktNr).lbl_substyle.Text = ""
                        End If
                    End If
                Loop Until Werte2(0) = "*"

                'Transponieren info
                Werte2 = Datei2.ReadLine.Split("/")
                ' The transposition line holds input/output/playback, separated by "/".
                Transponieren.InputKey = Val(Werte2(0))
                Transponieren.OutputKey = Val(Werte2(1))
                Transponieren.PlaybackKey = Val(Werte2(2))
                TaktNr = -1
                frm_stylemanager.NewStyleSelected()
                ' Each remaining line id|name|volume becomes one InsRender entry until end of
                ' file. The loop body runs at least once.
                Do
                    TaktNr += 1
                    ReDim Preserve InsRender(TaktNr)
                    Werte2 = Datei2.ReadLine.Split("|")
                    InsRender(TaktNr).ID = Val(Werte2(0))
                    InsRender(TaktNr).Name = Werte2(1)
                    InsRender(TaktNr).Volume = Werte2(2)
                Loop Until Datei2.EndOfStream
                ' When the style was replaced, bar 0 gets the first substyle of style 0, so
                ' playback has a starting substyle.
                If StyleWasAltered Then
                    TaktFelder(0).lbl_substyle.Text = Styles(0).Instruments(0).SubStyles(0).Name
                End If


                Datei2.Close()

                'Aktualisiere Substyles
                For index = 0 To TaktFelder.Length - 1
                    ' Each bar with its own substyle starts a colour run, so recolouring runs from
                    ' each of them.
                    If TaktFelder(index).lbl_substyle.Text <> "" Then
                        Update_Substyle_Colors(index)
                    End If
                Next

                ' Keeps only the part after the last backslash, for the title and the save
                ' prompts.
                Akt_Dateiname = Mid(My.Application.CommandLineArgs(0), InStrRev(My.Application.CommandLineArgs(0), "\") + 1)
                Akt_Dateipfad = My.Application.CommandLineArgs(0)
                Me.Text = TitleDefault & " - " & Akt_Dateiname
                'Load midi settings (Instrument sound and volume
                For index = 0 To InsRender.Length - 1
                    ' grd_s2 and tbr_volume are indexed like InsRender. Entries whose current
                    ' value reads drums or drum keep their value; the others select the item at
                    ' position ID.
                    If frm_stylemanager.grd_s2(index).Value.ToString.ToLower = "drums" Or frm_stylemanager.grd_s2(index).Value.ToString.ToLower = "drum" Then Continue For
                    frm_stylemanager.grd_s2(index).Value = frm_stylemanager.grd_s2(index).Items(InsRender(index).ID)
                Next index

                'do volume
                frm_stylemanager.ResetMixer()
                For index = 0 To InsRender.Length - 1
                    frm_stylemanager.tbr_volume(index).Value = InsRender(index).Volume
                Next
                ' Loading sets controls whose change handlers mark the arrangement dirty, such as
                ' txt_name, so the flag is cleared at the end.
                SaveChanges = False

            End If
        End If
    End Sub
    ''' <summary>
    ''' Stores a string value under the application's subkey of HKEY_CURRENT_USER\Software, creating
    ''' that subkey on first use. CreateSubKey's result is not kept, so the new key is opened again
    ''' before writing.
    ''' </summary>
    Private Sub WriteRegistry(ByVal KeyName As String, ByVal Value As String)
        Dim SoftwareKey As Microsoft.Win32.RegistryKey = Registry.CurrentUser.OpenSubKey("Software\IxbeRa_2", True)
        If IsNothing(SoftwareKey) Then
            SoftwareKey = Registry.CurrentUser.OpenSubKey("Software", True)
            SoftwareKey.CreateSubKey("IxbeRa_2", RegistryKeyPermissionCheck.ReadWriteSubTree)
            SoftwareKey = SoftwareKey.OpenSubKey("IxbeRa_2", True)
        End If
        SoftwareKey.SetValue(KeyName, Value)
    End Sub
    ''' <summary>
    ''' Returns "" both for a missing value and for an empty one. GetValue gives Nothing for an
    ''' absent name, ToString then throws, and the Catch turns that into "". Callers treat "" as
    ''' "not set yet".
    ''' </summary>
    Private Function ReadRegistry(ByVal KeyName As String) As String
        Dim SoftwareKey As Microsoft.Win32.RegistryKey = Registry.CurrentUser.OpenSubKey("Software\IxbeRa_2", True)
        If IsNothing(SoftwareKey) Then
            'Key existiert noch nicht
            SoftwareKey = Registry.CurrentUser.OpenSubKey("Software", True)
            SoftwareKey.CreateSubKey("IxbeRa_2", RegistryKeyPermissionCheck.ReadWriteSubTree)
            SoftwareKey = Registry.CurrentUser.OpenSubKey("Software\IxbeRa_2", True)
        End If
        Try
            ReadRegistry = SoftwareKey.GetValue(KeyName).ToString
        Catch ex As Exception
            ReadRegistry = ""
        End Try
    End Function

    Private Sub ArrangementAssistenToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        frm_stylemanager.ShowDialog()
    End Sub

    ''' <summary>
    ''' Val gives 0 for text that is not a number, so empty or non-numeric input is rejected with
    ''' Ü(28) like any count below 1.
    ''' </summary>
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_update.Click
        If Val(txt_bars.Text) < 1 Then
            MsgBox(Ü(28), MsgBoxStyle.Information)
        Else
            UpdateBars()
            SaveChanges = True
        End If
    End Sub

    ''' <summary>
    ''' Replaces the bar's list of selectable substyles with the names from instrument 0 of the
    ''' current style. The list is cleared first, so changing style does not duplicate names.
    ''' </summary>
    Public Sub UpdateSubstylesBar(ByVal BarIndex As Integer)
        Dim SubStyle As SubStyle_Info
        TaktFelder(BarIndex).SubStyles.Clear()
        For Each SubStyle In Styles(AktuellerStyleIndex).Instruments(0).SubStyles
            TaktFelder(BarIndex).SubStyles.Add(SubStyle.Name)
        Next
    End Sub

    ''' <summary>
    ''' Makes the number of bar controls equal txt_bars. New bars are laid out four per row below
    ''' bar 0 and start with no time and no substyle. Surplus bars are removed from the panel, and
    ''' their content is lost.
    ''' </summary>
    Public Sub UpdateBars()
        Dim BarIst As Integer
        Dim BarSoll As Integer
        Dim LNumber As Integer
        Dim CCount As Integer
        Dim CoordX As Integer
        Dim CoordY As Integer

        ' Bar 0 may still be Nothing if this runs before any style was selected. It is then
        ' created with 4/4 and placed at 3,3.
        If IsNothing(TaktFelder(0)) Then
            TaktFelder(0) = New ctl_eingabefeld
            TaktFelder(0).TaktNr = 1
            TaktFelder(0).Location = New Point(3, 3)

            TaktFelder(0).lbl_barnr.BackColor = Color.DarkGray
            TaktFelder(0).Taktart = "4/4"
            TaktFelder(0).lbl_ta1.Text = "4"
            TaktFelder(0).lbl_ta2.Text = "4"
            TaktFelder(0).UpdateTaktArt()
            TaktFelder(0).BackColor = Color.White
            TaktFelder(0).txt_chord.BackColor = Color.White
            UpdateSubstylesBar(0)
            pnl_main.Controls.Add(TaktFelder(0))
        End If

        BarIst = TaktFelder.Length
        BarSoll = txt_bars.Text

        ' A count of 0 leaves the bars unchanged; Button1_Click already refuses counts below 1.
        If BarSoll = 0 Then
            Exit Sub
        End If
        If BarIst = BarSoll Then
            Exit Sub
        ElseIf BarSoll > BarIst Then
            ReDim Preserve TaktFelder(BarSoll - 1)

            'Wenn mehr benötigt werden - hinzufügen

            For LNumber = BarIst + 1 To BarSoll
                TaktFelder(LNumber - 1) = New ctl_eingabefeld
                TaktFelder(LNumber - 1).TaktNr = LNumber
                ' Bar n (1-based) goes to column (n + 3) Mod 4, which equals (n - 1) Mod 4, and to
                ' row (n - 1) \ 4, with 3 pixels between bars. For example, bar 6 is column 1, row
                ' 1, at X = 3 + 1 * (width + 3) and Y = bar 0's Y + 1 * (height + 3).
                CCount = (LNumber + 3) Mod 4
                CoordX = 3 + CCount * (TaktFelder(0).Width + 3)
                CCount = (LNumber - 1) \ 4
                CoordY = TaktFelder(0).Location.Y + CCount * (TaktFelder(0).Height + 3)
                TaktFelder(LNumber - 1).Location = New Point(CoordX, CoordY)
                UpdateSubstylesBar(LNumber - 1)
                TaktFelder(LNumber - 1).lbl_barnr.BackColor = Color.DarkGray
                pnl_main.Controls.Add(TaktFelder(LNumber - 1))
                TaktFelder(LNumber - 1).Taktart = ""
                TaktFelder(LNumber - 1).lbl_ta1.Text = ""
                TaktFelder(LNumber - 1).lbl_ta2.Text = ""
                TaktFelder(LNumber - 1).UpdateTaktArt()
                TaktFelder(LNumber - 1).BackColor = Color.White
                TaktFelder(LNumber - 1).txt_chord.BackColor = Color.White
            Next LNumber

        Else
            'Nehmen wir weg, verringern wir nur, die rest werden ignoriet
            For LNumber = BarSoll + 1 To BarIst
                ' Controls beyond the new count are detached from the panel and their slots set to
                ' Nothing before ReDim Preserve cuts the array.
                pnl_main.Controls.Remove(TaktFelder(LNumber - 1))
                TaktFelder(LNumber - 1) = Nothing
            Next LNumber
            ReDim Preserve TaktFelder(BarSoll - 1)
        End If
    End Sub

    ''' <summary>
    ''' True when any barstyle of the first substyle of instrument 0 is marked 3/4. PrePareMIDI uses
    ''' the codes 100 and 101 only when this holds.
    ''' </summary>
    Private Function Supports34() As Boolean
        Supports34 = False
        For Each BarStyle As BarStyle_Info In Styles(AktuellerStyleIndex).Instruments(0).SubStyles(0).BarStyles
            If BarStyle.Time = "3/4" Then
                Supports34 = True
                Exit For
            End If
        Next
    End Function
    ''' <summary>
    ''' Builds the MIDI file for the current arrangement and returns its path, or "" after showing a
    ''' message when a check fails. It finds the last bar with chords, checks substyle names and
    ''' encodes each bar's chord pattern as a counting code. It then expands the repeat list into a
    ''' flat bar sequence, tags every instrument bar with style and substyle, and transposes all
    ''' chords. Finally md_ixbera.StartConversion writes the file, and with PlayBack, Wmp starts
    ''' playing it.
    ''' </summary>
    Private Function PrePareMIDI(ByVal PlayBack As Boolean) As String
        ' Bar 0 must name a substyle, because later bars without one take the nearest earlier
        ' substyle.
        If TaktFelder(0).lbl_substyle.Text = "" Then
            MsgBox(Ü(29), MsgBoxStyle.Information)
            Return ""
        End If
        Dim SubStyleFound As Boolean = False
        Dim LastFilledBar As Integer = -1
        Dim index As Integer
        ' Scans backwards for the last bar with chord text; bars after it are ignored. With 16
        ' bars and chords only in bars 1 to 8, LastFilledBar is 7.
        For index = TaktFelder.Length - 1 To 0 Step -1
            If TaktFelder(index).txt_chord.Text.Trim <> "" Then
                LastFilledBar = index
                Exit For
            End If
        Next
        If LastFilledBar < 0 Then
            MsgBox(Ü(119))
            Return "" 'We have to leave this function if no chords are entered!
        End If

        'Check for correct substyle names
        For index = 0 To LastFilledBar  'substyle-names
            ' Every substyle named on a bar must exist in every instrument of the style, spelled
            ' exactly the same, because this comparison is case-sensitive. The message names the
            ' 1-based bar.
            Dim i_instrument As Integer, i_substyle As Integer
            If TaktFelder(index).lbl_substyle.Text = "" Then Continue For
            For i_instrument = 0 To Styles(AktuellerStyleIndex).Instruments.Length - 1
                SubStyleFound = False
                For i_substyle = 0 To Styles(AktuellerStyleIndex).Instruments(i_instrument).SubStyles.Length - 1
                    If Styles(AktuellerStyleIndex).Instruments(i_instrument).SubStyles(i_substyle).Name = TaktFelder(index).lbl_substyle.Text Then
                        SubStyleFound = True
                    End If
                Next
                If SubStyleFound = False Then
                    MsgBox(Ü(86) & (index + 1).ToString)
                    Return "" 'Error - no file created
                End If

            Next i_instrument
        Next index

        'Setting time information as string
        Dim Taktfeld As ctl_eingabefeld
        ' Rebuilds each bar's Taktart from its two labels. A bar without labels gets "" and takes
        ' the previous bar's time below.
        For Each Taktfeld In TaktFelder
            If Taktfeld.lbl_ta1.Text = "" Then
                Taktfeld.Taktart = ""
            Else
                Taktfeld.Taktart = Taktfeld.lbl_ta1.Text & "/" & Taktfeld.lbl_ta2.Text
            End If
        Next Taktfeld

        'Create new Array with bars and chords as format for mid-creation
        Dim NeueTakte() As Integer
        ' One counting code per bar up to LastFilledBar, chosen from the time signature and the
        ' chord tokens.
        ReDim NeueTakte(LastFilledBar)
        Dim Einzelchords() As String
        Dim LastChord As String = ""
        Dim LastTakt As String = ""
        Dim RepeatsWereEmpty As Boolean = False 'True if the repeat list is empty and a full run is added temporarily
        Dim count As Integer

        If lst_repeats.Items.Count = 0 Then RepeatsWereEmpty = True

        For index = 0 To LastFilledBar
            ' Tokens are separated by single spaces. Two spaces in a row produce an empty token,
            ' which the check below rejects with Ü(31).
            Einzelchords = TaktFelder(index).txt_chord.Text.Split(" ")

            'Check for correct chord-names and that all beats are complete (all words have to be chord names or ".")
            For Each ref As String In Einzelchords
                ref.Trim()
                ' ".", ":" and "%" are beat placeholders, not chord names. Every other token must
                ' be known to md_ixbera.Akkord_Töne; a one-element result is treated as an unknown
                ' chord.
                If ref = "." Or ref = ":" Or ref = "%" Then Continue For
                Dim Töne() As md_ixbera.Ton_Info = md_ixbera.Akkord_Töne(ref)
                If ref = "" Then
                    MsgBox(Ü(31) & (index + 1).ToString & ")", MsgBoxStyle.Information)
                    Return "" 'Error - no file created
                ElseIf Töne.Length = 1 Then
                    MsgBox(Ü(32) & ref & " (" & Ü(33) & ": " & (index + 1).ToString & ")", MsgBoxStyle.Information)
                    Return ""
                End If
            Next ref
            'Copy Previous Chords + same function as in "laden" but shorter
            Dim PrevChord As String = ""
            ' "%" repeats the previous token of the same bar, so C % G % becomes C C G G.
            ' PrevChord restarts for each bar, so "%" as a bar's first token is an error.
            For count = 0 To Einzelchords.Length - 1
                If Einzelchords(count) = "%" Then
                    If PrevChord = "" Then
                        MsgBox(Ü(117) & (index + 1).ToString)
                        Return "" 'Error - no file created
                    Else
                        Einzelchords(count) = PrevChord
                    End If
                Else
                    PrevChord = Einzelchords(count)
                End If

            Next count

            'If No time array is entered on this bar, use time array of last one.
            If TaktFelder(index).Taktart = "" Then
                ' A bar without its own time takes the last time seen in an earlier bar.
                TaktFelder(index).Taktart = LastTakt
            Else
                LastTakt = TaktFelder(index).Taktart
            End If

            'Takt(Zählweise) finden
            If TaktFelder(index).Taktart = "2/2" Or TaktFelder(index).Taktart = "4/4" Then
                ' For 4/4 and 2/2, one token gives 1, two give 2, and four give a pattern code
                ' compared case-insensitively; any other count is an error. C C C G gives 100 and
                ' C G G G gives 101, both only when Supports34 holds. C C G A gives 105, C G A A
                ' gives 104, and anything else gives 4. Without Supports34, C C C G falls through
                ' to 105.
                If Einzelchords.Length = 1 Then
                    NeueTakte(index) = 1
                ElseIf Einzelchords.Length = 2 Then
                    NeueTakte(index) = 2
                ElseIf Einzelchords.Length = 4 Then
                    If Einzelchords(0).ToLower = Einzelchords(1).ToLower And Einzelchords(0).ToLower = Einzelchords(2).ToLower And Einzelchords(1).ToLower <> Einzelchords(3).ToLower And Supports34() Then
                        NeueTakte(index) = 100
                    ElseIf Einzelchords(0).ToLower <> Einzelchords(1).ToLower And Einzelchords(1).ToLower = Einzelchords(2).ToLower And Einzelchords(1).ToLower = Einzelchords(3).ToLower And Supports34() Then
                        NeueTakte(index) = 101
                    ElseIf Einzelchords(0).ToLower = Einzelchords(1).ToLower And Einzelchords(2).ToLower <> Einzelchords(3).ToLower Then
                        NeueTakte(index) = 105
                    ElseIf Einzelchords(0).ToLower <> Einzelchords(1).ToLower And Einzelchords(2).ToLower = Einzelchords(3).ToLower Then
                        NeueTakte(index) = 104
                    Else
                        NeueTakte(index) = 4
                    End If
                Else
                    MsgBox(Ü(34) & (index + 1).ToString & Ü(35), MsgBoxStyle.Information)
                    Return "" 'Error - no file created
                End If
            ElseIf TaktFelder(index).Taktart = "3/4" Or TaktFelder(index).Taktart = "6/8" Then
                If Einzelchords.Length = 1 And TaktFelder(index).Taktart = "3/4" Then
                    NeueTakte(index) = 3
                ElseIf Einzelchords.Length = 1 And TaktFelder(index).Taktart = "6/8" Then
                    NeueTakte(index) = 20 '2 x 8 Takteinheiten
                ElseIf Einzelchords.Length = 2 Then
                    NeueTakte(index) = 5
                ElseIf Einzelchords.Length = 3 Then
                    If Einzelchords(0).ToLower = Einzelchords(1).ToLower And Einzelchords(0).ToLower <> Einzelchords(2).ToLower Then
                        NeueTakte(index) = 102
                    ElseIf Einzelchords(0).ToLower <> Einzelchords(1).ToLower And Einzelchords(1).ToLower = Einzelchords(2).ToLower Then
                        NeueTakte(index) = 103
                    Else
                        NeueTakte(index) = 4
                    End If
                Else
                    MsgBox(Ü(34) & (index + 1).ToString & Ü(36), MsgBoxStyle.Information)
                    Return "" 'Error - no file created
                End If
            ElseIf TaktFelder(index).Taktart = "5/4" Then
                If Einzelchords.Length = 1 Then
                    NeueTakte(index) = 110
                ElseIf Einzelchords.Length = 2 Then
                    NeueTakte(index) = 111
                ElseIf Einzelchords.Length = 5 Then
                    NeueTakte(index) = 112
                Else
                    MsgBox(Ü(34) & (index + 1).ToString & Ü(36), MsgBoxStyle.Information)
                    Return "" 'Error - no file created
                End If
            ElseIf TaktFelder(index).Taktart = "2/4" Or TaktFelder(index).Taktart = "1/2" Then
                If Einzelchords.Length = 1 Then
                    NeueTakte(index) = 2
                ElseIf Einzelchords.Length = 2 Then
                    NeueTakte(index) = 4
                Else
                    MsgBox(Ü(34) & (index + 1).ToString & Ü(36), MsgBoxStyle.Information)
                    Return "" 'Error - no file created
                End If
            End If
        Next index


        'Currently prepare info as arrangement
        Dim NeueTakte2 As md_ixbera.Arrangement_Info
        ' The arrangement header copies name, precount, swing and tempo; the tempo text is scaled
        ' by the constant before it is stored.
        NeueTakte2.Name = txt_name.Text
        NeueTakte2.PreCount = chk_precount.Checked
        NeueTakte2.Swing = chk_swing.Checked
        NeueTakte2.Tempo = Val(txt_tempo.Text) * 1.3333333333
        index = -1
        ' One output instrument per style instrument, each taking its sound ID and volume from
        ' InsRender at the same index.
        ReDim NeueTakte2.Instruments(Styles(AktuellerStyleIndex).Instruments.Length - 1)
        For count = 0 To NeueTakte2.Instruments.Length - 1
            NeueTakte2.Instruments(count).Name = Styles(AktuellerStyleIndex).Instruments(count).Name
            NeueTakte2.Instruments(count).SoundID = InsRender(count).ID
            NeueTakte2.Instruments(count).Volume = InsRender(count).Volume
        Next


        'Erstelle NeueTakte2.Instruments(x).Bars.Notes
        Dim LastSubstyle As String = ""

        ' With an empty repeat list, a temporary entry plays bars 1 to LastFilledBar + 1 once. It
        ' is removed again after the loop.
        If RepeatsWereEmpty Then 'Add 1 - x wenn loop leer ist.
            lst_repeats.Items.Add("1 - " & (LastFilledBar + 1).ToString & " anzahl: 1")
        End If

        Dim BarFrom As Integer
        Dim BarTo As Integer
        Dim Count2 As Integer
        Dim Count3 As Integer
        Dim BarNr As Integer
        Dim chinfo As md_ixbera.ChordInfo
        For Each Repeat As Object In lst_repeats.Items
            ' Entries are parsed by position: the number before "-", the number after "-", and the
            ' number after the first ":". For "3 - 6 anzahl: 2" that gives 3, 6 and 2, since Val
            ' skips spaces and stops at the first other non-numeric character.
            BarFrom = Val(Mid(Repeat, 1, InStr(Repeat, "-") - 1))
            BarTo = Val(Mid(Repeat, InStr(Repeat, "-") + 1))
            count = Val(Mid(Repeat, InStr(Repeat, ":") + 1))

            ' The demo plays bars 1 to at most 6 exactly once, whatever the entry says, and leaves
            ' the loop after the first entry.
            If DEMOVERSION Then
                BarFrom = 1
                count = 1
                If LastFilledBar + 1 > 6 Then
                    BarTo = 6
                Else
                    BarTo = LastFilledBar + 1
                End If
            End If

            ' Both ends must lie within 1 to LastFilledBar + 1, with from not after to, and the
            ' count must be at least 1.
            If BarFrom > BarTo Or BarFrom < 1 Or BarTo < 1 Or BarFrom > LastFilledBar + 1 Or BarTo > LastFilledBar + 1 Or count < 1 Then
                MsgBox(Ü(37) & Repeat.ToString & ")", MsgBoxStyle.Information)
                Return ""
            End If
            Count2 = 0 'Anzahl wiederholungen
            Count3 = 0
            ' The loop limit count is evaluated once, when the loop starts, so reusing count as a
            ' loop variable further down does not change the number of repetitions. Each pass
            ' appends bars BarFrom to BarTo, so "1 - 2 anzahl: 2" yields output bars 1, 2, 1, 2.
            ' index is the position in this flat sequence.
            For Count2 = 1 To count
                For Count3 = BarFrom To BarTo
                    index += 1
                    ReDim Preserve NeueTakte2.Bars(index)
                    NeueTakte2.Bars(index).Break = False
                    NeueTakte2.Bars(index).Time = TaktFelder(Count3 - 1).Taktart
                    NeueTakte2.Bars(index).ZählEinheit = NeueTakte(Count3 - 1)
                    'Frag wieviele Akkorde
                    Dim Akk() As String = TaktFelder(Count3 - 1).txt_chord.Text.Split(" ")
                    ' The chord text is split and "%" resolved again, because NeueTakte kept only
                    ' the codes, not the expanded tokens.
                    ReDim Preserve NeueTakte2.Bars(index).Chords(Akk.Length - 1)
                    LastChord = ""
                    For count = 0 To Akk.Length - 1
                        If Akk(count) = "%" Then
                            If LastChord = "" Then
                                MsgBox(Ü(117) & Count3.ToString)
                                Return ""
                            Else
                                NeueTakte2.Bars(index).Chords(count).FullChordName = LastChord
                                Akk(count) = LastChord
                            End If

                        Else
                            NeueTakte2.Bars(index).Chords(count).FullChordName = Akk(count)
                            LastChord = Akk(count)
                        End If
                    Next count
                    'TaktnewFeatures
                    If NeueTakte2.Bars(index).ZählEinheit = 100 Then
                        ' Pattern codes reduce the token list to the chords actually played. 100
                        ' keeps tokens 1 and 4, 101 gives token 1 then token 4 twice, 102 and 103
                        ' keep tokens 1 and 3, 104 keeps the first three, 105 keeps tokens 1, 3
                        ' and 4, and 110 plays token 1 twice. For example, C G A A (104) becomes
                        ' C, G, A.
                        ReDim Preserve NeueTakte2.Bars(index).Chords(1)
                        NeueTakte2.Bars(index).Chords(1).FullChordName = Akk(3)
                    ElseIf NeueTakte2.Bars(index).ZählEinheit = 101 Then
                        ReDim Preserve NeueTakte2.Bars(index).Chords(2)
                        NeueTakte2.Bars(index).Chords(1).FullChordName = Akk(3)
                        NeueTakte2.Bars(index).Chords(2).FullChordName = Akk(3)
                    ElseIf NeueTakte2.Bars(index).ZählEinheit = 102 Then '1 0.5 0.5 / 1 0.5 0.5
                        ReDim Preserve NeueTakte2.Bars(index).Chords(1)
                        NeueTakte2.Bars(index).Chords(1).FullChordName = Akk(2)
                    ElseIf NeueTakte2.Bars(index).ZählEinheit = 103 Then
                        ReDim Preserve NeueTakte2.Bars(index).Chords(1)
                        NeueTakte2.Bars(index).Chords(1).FullChordName = Akk(2)
                    ElseIf NeueTakte2.Bars(index).ZählEinheit = 104 Then '1 1 0.5 0.5
                        ReDim Preserve NeueTakte2.Bars(index).Chords(2)
                    ElseIf NeueTakte2.Bars(index).ZählEinheit = 105 Then '1 0.5 0.5 1
                        ReDim Preserve NeueTakte2.Bars(index).Chords(2)
                        NeueTakte2.Bars(index).Chords(1).FullChordName = Akk(2)
                        NeueTakte2.Bars(index).Chords(2).FullChordName = Akk(3)
                    ElseIf NeueTakte2.Bars(index).ZählEinheit = 110 Then
                        ReDim Preserve NeueTakte2.Bars(index).Chords(1)
                        NeueTakte2.Bars(index).Chords(1).FullChordName = Akk(0)
                    End If
                    ' The substyle in effect is the bar's own or the nearest non-empty one before
                    ' it. Bar 0 always has one because of the check at the start.
                    If TaktFelder(Count3 - 1).lbl_substyle.Text <> "" Then
                        LastSubstyle = TaktFelder(Count3 - 1).lbl_substyle.Text
                    Else
                        For BarNr = Count3 To 1 Step -1
                            If TaktFelder(BarNr - 1).lbl_substyle.Text <> "" Then
                                LastSubstyle = TaktFelder(BarNr - 1).lbl_substyle.Text
                                Exit For
                            End If
                        Next BarNr
                    End If

                    ' Each instrument gets a bar with the same counting code and one note slot per
                    ' chord, except in the SoundID 250 case below.
                    For count = 0 To NeueTakte2.Instruments.Length - 1
                        ReDim Preserve NeueTakte2.Instruments(count).Bars(index)
                        If DrumPlaysFullBars Then
                            'Drums - Change style
                            If NeueTakte2.Instruments(count).SoundID = 250 Then
                                'only play time informations (1234/234 --> All times)- Full bar!!!
                                LastChord = ""

                                ' The chord names are concatenated only to test for "." tokens.
                                ' LastChord is reset before the next bar is read.
                                For Each chinfo In NeueTakte2.Bars(index).Chords
                                    LastChord = LastChord & chinfo.FullChordName
                                Next

                                ' Without any "." the instrument plays one whole-bar unit whose
                                ' code depends only on the time signature, with a single note
                                ' slot. 4/4 or 2/2 gives 1, 3/4 gives 3, 6/8 gives 20, 5/4 gives
                                ' 113 and 2/4 gives 2.
                                If InStr(LastChord, ".") = 0 Then
                                    'Only time keeping informations during a whole bar.
                                    If NeueTakte2.Bars(index).Time = "4/4" Or NeueTakte2.Bars(index).Time = "2/2" Then
                                        NeueTakte2.Instruments(count).Bars(index).ZählEinheit = 1
                                    ElseIf NeueTakte2.Bars(index).Time = "3/4" Then
                                        NeueTakte2.Instruments(count).Bars(index).ZählEinheit = 3
                                    ElseIf NeueTakte2.Bars(index).Time = "6/8" Then
                                        NeueTakte2.Instruments(count).Bars(index).ZählEinheit = 20
                                    ElseIf NeueTakte2.Bars(index).Time = "5/4" Then
                                        NeueTakte2.Instruments(count).Bars(index).ZählEinheit = 113
                                    ElseIf NeueTakte2.Bars(index).Time = "2/4" Then
                                        NeueTakte2.Instruments(count).Bars(index).ZählEinheit = 2
                                    End If
                                    ReDim Preserve NeueTakte2.Instruments(count).Bars(index).Notes(0)
                                Else
                                    NeueTakte2.Instruments(count).Bars(index).ZählEinheit = NeueTakte2.Bars(index).ZählEinheit 'Same Looks (Drums oder nicht ist egal!)
                                    ReDim Preserve NeueTakte2.Instruments(count).Bars(index).Notes(NeueTakte2.Bars(index).Chords.Length - 1) 'Alte Methode
                                End If
                            Else
                                NeueTakte2.Instruments(count).Bars(index).ZählEinheit = NeueTakte2.Bars(index).ZählEinheit 'Same Looks (Drums oder nicht ist egal!)
                                ReDim Preserve NeueTakte2.Instruments(count).Bars(index).Notes(NeueTakte2.Bars(index).Chords.Length - 1) 'Alte Methode
                            End If
                        Else
                            NeueTakte2.Instruments(count).Bars(index).ZählEinheit = NeueTakte2.Bars(index).ZählEinheit 'Same Looks (Drums oder nicht ist egal!)
                            ReDim Preserve NeueTakte2.Instruments(count).Bars(index).Notes(NeueTakte2.Bars(index).Chords.Length - 1) 'Alte Methode
                        End If
                        ' Every note slot records the style, instrument and substyle it is
                        ' rendered from.
                        For lnIndex As Integer = 0 To NeueTakte2.Instruments(count).Bars(index).Notes.Length - 1
                            NeueTakte2.Instruments(count).Bars(index).Notes(lnIndex).AssignedStyle = AktuellerStyle
                            NeueTakte2.Instruments(count).Bars(index).Notes(lnIndex).AssignedStyleInstrument = NeueTakte2.Instruments(count).Name
                            NeueTakte2.Instruments(count).Bars(index).Notes(lnIndex).AssignedSubStyle = LastSubstyle
                            NeueTakte2.Instruments(count).Bars(index).Notes(lnIndex).BelongsToLastNote = True
                        Next
                    Next
                Next Count3
            Next Count2
            If DEMOVERSION Then Exit For
        Next Repeat

        ' Removes the temporary full-run entry, so the visible list is left as the user had it.
        If RepeatsWereEmpty Then 'Repeat-liste löschen wenn leer war und hinzugefügt wurde
            lst_repeats.Items.Clear()
        End If

        ' Each chord is transposed from InputKey to PlaybackKey. An empty result from
        ' TransposeChord aborts with a message whose bar number counts positions in the expanded
        ' sequence, so with repeats it can exceed the number of bars in the editor.
        For count = 0 To NeueTakte2.Bars.Length - 1
            For Count2 = 0 To NeueTakte2.Bars(count).Chords.Length - 1
                'Transpose chords
                Dim TransposedChord As String = md_ixbera.TransposeChord(NeueTakte2.Bars(count).Chords(Count2).FullChordName, Transponieren.InputKey, Transponieren.PlaybackKey)
                If TransposedChord = "" Then
                    'Fehlermeldung - Akkord unbekannt
                    MsgBox(Ü(84) & NeueTakte2.Bars(count).Chords(Count2).FullChordName & Ü(82) & (count + 1).ToString & Ü(83))
                    Return ""
                Else
                    NeueTakte2.Bars(count).Chords(Count2).FullChordName = TransposedChord
                End If
            Next
        Next

        'Chord for return value - For dowload midi
        Dim DateiwmidName As String = ""

        ' Playback and export write to two different fixed names in the temp folder, and an
        ' existing file of that name is deleted before conversion.
        If PlayBack = True Then DateiwmidName = My.Computer.FileSystem.SpecialDirectories.Temp & "\b2ptmpplbckmid.mid" Else DateiwmidName = My.Computer.FileSystem.SpecialDirectories.Temp & "\b2ptmpmid.mid"
        If File.Exists(DateiwmidName) Then File.Delete(DateiwmidName)
        'midi dateitabelle aufbauen
        md_ixbera.StartConversion(NeueTakte2, DateiwmidName)
        ' Playback hands the file to Wmp and starts it at once.
        If PlayBack Then Wmp.URL = DateiwmidName : Wmp.Ctlcontrols.play()
        Return DateiwmidName

    End Function
    ''' <summary>
    ''' Each press regenerates the MIDI from the current bars. The player's URL is cleared before
    ''' PrePareMIDI deletes and rewrites the temp file.
    ''' </summary>
    Private Sub ToolStripButton1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_play.Click
        If DEMOVERSION Then MsgBox(Ü(118))
        Wmp.URL = ""
        PrePareMIDI(True)

    End Sub

    ''' <summary>
    ''' Stores the entry as "from - to" plus Ü(40) plus the count. PrePareMIDI reads the count after
    ''' the first ":", so that text must contain one. The fields are not checked for numbers here;
    ''' PrePareMIDI checks the ranges when playing.
    ''' </summary>
    Private Sub Button4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_add.Click
        If txt_from.Text.Trim = "" Or txt_to.Text.Trim = "" Or txt_times.Text.Trim = "" Then
            ' Shows Ü(37) without its last character.
            MsgBox(Mid(Ü(37), 1, Len(Ü(37)) - 1))
            Exit Sub
        End If
        lst_repeats.Items.Add(txt_from.Text & " - " & txt_to.Text & Ü(40) & txt_times.Text)

        txt_from.Text = ""
        txt_to.Text = ""
        txt_times.Text = ""
        SaveChanges = True
    End Sub

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_clear.Click
        lst_repeats.Items.Clear()
        SaveChanges = True
    End Sub

    ''' <summary>
    ''' Removes only the selected entry; with nothing selected, nothing happens.
    ''' </summary>
    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_remove.Click
        If lst_repeats.SelectedIndex < 0 Then Exit Sub
        lst_repeats.Items.RemoveAt(lst_repeats.SelectedIndex)
        SaveChanges = True
    End Sub

    ''' <summary>
    ''' Opening or clicking the style list counts as an edit, even if the same style stays selected.
    ''' </summary>
    Private Sub cbo_styles_MouseUp(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles cbo_styles.MouseUp
        SaveChanges = True
    End Sub

    ''' <summary>
    ''' Applies a newly selected style and updates the index and name. It makes sure bar 0 exists,
    ''' because this handler can run during Form1_Load before UpdateBars. It refills every bar's
    ''' substyle list from the new style and blanks all substyle labels, since the old names may not
    ''' exist in it.
    ''' </summary>
    Private Sub cbo_styles_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cbo_styles.SelectedIndexChanged
        AktuellerStyleIndex = cbo_styles.SelectedIndex
        AktuellerStyle = cbo_styles.SelectedItem
        If IsNothing(TaktFelder(0)) Then
            ReDim TaktFelder(0)
            TaktFelder(0) = New ctl_eingabefeld
            TaktFelder(0).TaktNr = 1
            TaktFelder(0).Location = New Point(3, 3)
            UpdateSubstylesBar(0)
            pnl_main.Controls.Add(TaktFelder(0))
        End If
        For index As Integer = 0 To TaktFelder.Length - 1
            UpdateSubstylesBar(index)
            TaktFelder(index).lbl_substyle.Text = ""
        Next
        ' All labels are now blank, so every bar returns to DarkGray.
        Update_Substyle_Colors(0)
        frm_stylemanager.NewStyleSelected()
    End Sub

    Private Sub ToolStripButton2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub

    Private Sub ToolStripButton3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub

    ''' <summary>
    ''' Loads an arrangement file written by Speichern or Speichern_Unter. Unsaved work is offered
    ''' for saving first, and a cancelled save dialog aborts the open. Any runtime error while
    ''' reading jumps to Fehler, which shows a message and resets the editor through
    ''' NeuToolStripButton_Click.
    ''' </summary>
    Private Sub ÖffnenToolStripButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_open.Click
        'Wenn geänderte Dateien vorhanden ist
        On Error GoTo Fehler
        If SaveChanges = True Then
            Dim Msg As MsgBoxResult
            Msg = MsgBox(Ü(38), MsgBoxStyle.YesNoCancel Or MsgBoxStyle.Question)
            If Msg = MsgBoxResult.Yes Then
                If Akt_Dateiname = "" Then Speichern_Unter() Else Speichern()
                If SaveChanges Then Exit Sub
            ElseIf Msg = MsgBoxResult.Cancel Then
                Exit Sub
            End If
        End If

        If OpenFileDialog1.ShowDialog = Windows.Forms.DialogResult.OK Then
            Dim StyleWasAltered As Boolean = False
            Dim index As Integer
            Dim Datei2 As StreamReader = File.OpenText(OpenFileDialog1.FileName)
            Dim Werte2() As String = Datei2.ReadLine.Split("|")
            Dim TaktNr As Integer = -1
            txt_name.Text = Werte2(0)
            chk_precount.Checked = Werte2(1)
            chk_swing.Checked = Werte2(2)
            txt_tempo.Text = Werte2(3)
            txt_bars.Text = Werte2(4)
            If cbo_styles.Items.Contains(Werte2(5)) = False Then
                MsgBox(Ü(85))
                cbo_styles.SelectedIndex = 0
                StyleWasAltered = True
            End If
            cbo_styles.SelectedItem = Werte2(5)
            lst_repeats.Items.Clear()
            UpdateBars()
            Dim Repeat As String
            Do
                Repeat = Datei2.ReadLine
                If Repeat <> "#" Then
                    lst_repeats.Items.Add(Repeat)
                End If
            Loop Until Repeat = "#"

            Do
                Werte2 = Datei2.ReadLine.Split("|")
                If Werte2.Length > 1 Then
                    TaktNr += 1
                    TaktFelder(TaktNr).TaktNr = (TaktNr + 1).ToString
                    TaktFelder(TaktNr).txt_chord.Text = Werte2(0)
                    TaktFelder(TaktNr).Taktart = Werte2(1)
                    Dim ref() As String = Werte2(1).Split("/")
                    If ref.Length = 2 Then
                        TaktFelder(TaktNr).lbl_ta1.Text = ref(0)
                        TaktFelder(TaktNr).lbl_ta2.Text = ref(1)
                    Else
                        TaktFelder(TaktNr).lbl_ta1.Text = ""
                        TaktFelder(TaktNr).lbl_ta2.Text = ""
                    End If
                    TaktFelder(TaktNr).UpdateTaktArt()
                    TaktFelder(TaktNr).lbl_substyle.Text = Werte2(2)
                    TaktFelder(TaktNr).check_chords()
                    If StyleWasAltered = True Then
                        TaktFelder(TaktNr).lbl_substyle.Text = ""
                    End If
                End If
            Loop Until Werte2(0) = "*"

            'Transponieren info
            Werte2 = Datei2.ReadLine.Split("/")
            Transponieren.InputKey = Val(Werte2(0))
            Transponieren.OutputKey = Val(Werte2(1))
            Transponieren.PlaybackKey = Val(Werte2(2))
            TaktNr = -1
            frm_stylemanager.NewStyleSelected()
            Do
                TaktNr += 1
                ReDim Preserve InsRender(TaktNr)
                Werte2 = Datei2.ReadLine.Split("|")
                InsRender(TaktNr).ID = Val(Werte2(0))
                InsRender(TaktNr).Name = Werte2(1)
                InsRender(TaktNr).Volume = Werte2(2)
            Loop Until Datei2.EndOfStream
            If StyleWasAltered Then
                TaktFelder(0).lbl_substyle.Text = Styles(0).Instruments(0).SubStyles(0).Name
            End If


            Datei2.Close()

            'Aktualisiere Substyles
            For index = 0 To TaktFelder.Length - 1
                If TaktFelder(index).lbl_substyle.Text <> "" Then
                    Update_Substyle_Colors(index)
                End If
            Next

            Akt_Dateiname = Mid(OpenFileDialog1.FileName, InStrRev(OpenFileDialog1.FileName, "\") + 1)
            Akt_Dateipfad = OpenFileDialog1.FileName
            Me.Text = TitleDefault & " - " & Akt_Dateiname
            'Load midi settings (Instrument sound and volume
            For index = 0 To InsRender.Length - 1
                If frm_stylemanager.grd_s2(index).Value.ToString.ToLower = "drums" Or frm_stylemanager.grd_s2(index).Value.ToString.ToLower = "drum" Then Continue For
                frm_stylemanager.grd_s2(index).Value = frm_stylemanager.grd_s2(index).Items(InsRender(index).ID)
            Next index

            'do volume
            frm_stylemanager.ResetMixer()
            For index = 0 To InsRender.Length - 1
                frm_stylemanager.tbr_volume(index).Value = InsRender(index).Volume
            Next
            SaveChanges = False
        End If
        Exit Sub
Fehler:
        MsgBox("Error: The file you are going to to open is not a valid ixbera arrangement.", MsgBoxStyle.OkOnly)
        NeuToolStripButton_Click(New Object, New System.EventArgs)
    End Sub

    ''' <summary>
    ''' Asks for a file name and writes the arrangement as text lines. The file holds a header
    ''' name|precount|swing|tempo|bar count|style, the repeat entries, "#", then one
    ''' chords|time|substyle line per bar. After that come "*", the keys as input/output/playback,
    ''' and one id|name|volume line per InsRender entry. The loaders read exactly this order. A
    ''' cancelled dialog changes nothing and leaves SaveChanges set.
    ''' </summary>
    Public Sub Speichern_Unter()
        If SaveFileDialog1.ShowDialog = Windows.Forms.DialogResult.OK Then
            Dim str As String

            Dim DateiW As StreamWriter = File.CreateText(SaveFileDialog1.FileName)
            Dim Änderung As String 'Ob Takt angepasst werden soll oder nicht
            ' The bar count written is the number of bar controls, including empty trailing bars,
            ' so loading restores the same length.
            str = txt_name.Text & "|" & chk_precount.Checked.ToString & "|" & chk_swing.Checked.ToString & "|" & txt_tempo.Text & "|" & TaktFelder.Length.ToString & "|" & cbo_styles.SelectedItem.ToString
            DateiW.WriteLine(str)
            For Each Repeat As Object In lst_repeats.Items
                DateiW.WriteLine(Repeat.ToString)
            Next
            DateiW.WriteLine("#")
            For Each Taktfeld As ctl_eingabefeld In TaktFelder
                ' A bar's time is written only when its first label is set. After loading, an
                ' empty field makes PrePareMIDI reuse the previous bar's time.
                If Taktfeld.lbl_ta1.Text = "" Then
                    Änderung = ""
                Else
                    Änderung = Taktfeld.lbl_ta1.Text & "/" & Taktfeld.lbl_ta2.Text
                End If
                str = Taktfeld.txt_chord.Text & "|" & Änderung & "|" & Taktfeld.lbl_substyle.Text
                DateiW.WriteLine(str)
            Next Taktfeld

            DateiW.WriteLine("*")
            DateiW.WriteLine(Transponieren.InputKey.ToString & "/" & Transponieren.OutputKey.ToString & "/" & Transponieren.PlaybackKey.ToString)
            For Each itm As frm_main.InstrumentsRender_Info In InsRender
                str = itm.ID.ToString & "|" & itm.Name & "|" & itm.Volume.ToString
                DateiW.WriteLine(str)
            Next

            DateiW.Close()
            Akt_Dateiname = Mid(SaveFileDialog1.FileName, InStrRev(SaveFileDialog1.FileName, "\") + 1)
            Akt_Dateipfad = SaveFileDialog1.FileName
            Me.Text = TitleDefault & " - " & Akt_Dateiname
            SaveChanges = False
        End If
    End Sub
    ''' <summary>
    ''' Rewrites the current file in the same layout as Speichern_Unter; File.CreateText replaces
    ''' its previous content. Without a file name it falls back to Speichern_Unter.
    ''' </summary>
    Public Sub Speichern()
        If Akt_Dateiname = "" Then Speichern_Unter() : Exit Sub
        Dim str As String

        Dim DateiW As StreamWriter = File.CreateText(Akt_Dateipfad)
        Dim Änderung As String 'Ob Takt angepasst werden soll oder nicht
        str = txt_name.Text & "|" & chk_precount.Checked.ToString & "|" & chk_swing.Checked.ToString & "|" & txt_tempo.Text & "|" & TaktFelder.Length.ToString & "|" & cbo_styles.SelectedItem.ToString
        DateiW.WriteLine(str)
        For Each Repeat As Object In lst_repeats.Items
            DateiW.WriteLine(Repeat.ToString)
        Next
        DateiW.WriteLine("#")
        For Each Taktfeld As ctl_eingabefeld In TaktFelder
            If Taktfeld.lbl_ta1.Text = "" Then
                Änderung = ""
            Else
                Änderung = Taktfeld.lbl_ta1.Text & "/" & Taktfeld.lbl_ta2.Text
            End If
            str = Taktfeld.txt_chord.Text & "|" & Änderung & "|" & Taktfeld.lbl_substyle.Text
            DateiW.WriteLine(str)
        Next Taktfeld

        DateiW.WriteLine("*")
        DateiW.WriteLine(Transponieren.InputKey.ToString & "/" & Transponieren.OutputKey.ToString & "/" & Transponieren.PlaybackKey.ToString)
        For Each itm As frm_main.InstrumentsRender_Info In InsRender
            str = itm.ID.ToString & "|" & itm.Name & "|" & itm.Volume.ToString
            DateiW.WriteLine(str)
        Next

        DateiW.Close()
        SaveChanges = False
    End Sub

    Private Sub SpeichernToolStripButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_saveas.Click
        Speichern_Unter()
    End Sub

    ''' <summary>
    ''' Resets the editor to a blank arrangement. That means 16 bars, tempo 120, precount on, swing
    ''' off, the first style and no repeats. The transposition keys become 0 and bar 0 is set to
    ''' 4/4. Unsaved work is offered for saving first, and a cancelled save leaves everything as it
    ''' was.
    ''' </summary>
    Private Sub NeuToolStripButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_new.Click
        Dim Msg As MsgBoxResult
        If SaveChanges = True Then
            Msg = MsgBox(Ü(38), MsgBoxStyle.YesNoCancel Or MsgBoxStyle.Question)
            If Msg = MsgBoxResult.Yes Then
                If Akt_Dateiname = "" Then Speichern_Unter() Else Speichern()
                If SaveChanges Then Exit Sub
            ElseIf Msg = MsgBoxResult.Cancel Then
                Exit Sub
            End If
        End If
        txt_name.Text = ""
        chk_precount.Checked = True
        chk_swing.Checked = False
        txt_tempo.Text = "120"
        ' txt_bars must be set before UpdateBars, which reads it to size the bar array.
        txt_bars.Text = "16"
        cbo_styles.SelectedIndex = 0
        lst_repeats.Items.Clear()
        UpdateBars()
        ' Assigning Nothing to the structure resets all three keys to 0.
        Transponieren = Nothing

        'Nop length and reinit takte
        For Each Taktfeld As ctl_eingabefeld In TaktFelder
            Taktfeld.lbl_substyle.Text = ""
            Taktfeld.txt_chord.Text = ""
            Taktfeld.lbl_ta1.Text = ""
            Taktfeld.lbl_ta2.Text = ""
            Taktfeld.Taktart = ""
            Taktfeld.UpdateTaktArt()
        Next Taktfeld
        TaktFelder(0).lbl_ta1.Text = "4"
        TaktFelder(0).lbl_ta2.Text = "4"
        TaktFelder(0).Taktart = "4/4"
        TaktFelder(0).UpdateTaktArt()
        Update_Substyle_Colors(0)
        Me.Text = TitleDefault
        Akt_Dateiname = ""
        Akt_Dateipfad = ""
        SaveChanges = False
        frm_stylemanager.NewStyleSelected()
    End Sub

    ''' <summary>
    ''' End stops the program immediately without raising FormClosing, so this handler repeats the
    ''' save prompt itself.
    ''' </summary>
    Private Sub ToolStripButton7_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_exit.Click
        If SaveChanges = True Then
            Dim Msg As MsgBoxResult
            Msg = MsgBox(Ü(38), MsgBoxStyle.YesNoCancel Or MsgBoxStyle.Question)
            If Msg = MsgBoxResult.Yes Then
                If Akt_Dateiname = "" Then Speichern_Unter() Else Speichern()
                If SaveChanges Then Exit Sub
            ElseIf Msg = MsgBoxResult.Cancel Then
                Exit Sub
            End If
        End If
        End
    End Sub

    Private Sub ToolStripButton5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_save.Click
        Speichern()
    End Sub

    Private Sub txt_name_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txt_name.TextChanged
        SaveChanges = True
    End Sub

    Private Sub chk_precount_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chk_precount.CheckedChanged
        SaveChanges = True
    End Sub

    Private Sub chk_swing_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chk_swing.CheckedChanged
        SaveChanges = True
    End Sub

    Private Sub txt_tempo_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txt_tempo.TextChanged
        SaveChanges = True
    End Sub

    Private Sub txt_bars_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txt_bars.TextChanged

    End Sub

    Private Sub lst_repeats_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lst_repeats.SelectedIndexChanged

    End Sub

    Private Sub Button7_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_stylemanager.Click
        frm_stylemanager.ShowDialog()
    End Sub

    Private Sub ToolStripButton2_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_stop.Click
        Wmp.Ctlcontrols.stop()
    End Sub

    ''' <summary>
    ''' Generates the MIDI without playback, then copies the temp file to the chosen name. An
    ''' existing target is deleted first, and delete or copy errors are shown in a message instead
    ''' of being thrown.
    ''' </summary>
    Private Sub ToolStripButton3_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_savemidi.Click
        Dim MidiDatei As String

        MidiDatei = PrePareMIDI(False)
        If MidiDatei <> "" Then
            If SaveFileDialog2.ShowDialog = Windows.Forms.DialogResult.OK Then
                If File.Exists(SaveFileDialog2.FileName) Then
                    Try
                        File.Delete(SaveFileDialog2.FileName)
                    Catch ex As Exception
                        MsgBox(ex.Message, MsgBoxStyle.Critical)
                    End Try
                End If
                Try
                    File.Copy(MidiDatei, SaveFileDialog2.FileName)
                Catch ex As Exception
                    MsgBox(ex.Message, MsgBoxStyle.Critical)
                End Try

            End If
        End If
    End Sub

    Private Sub ToolStripButton4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_info.Click
        frm_info.ShowDialog()
    End Sub

    Private Sub ToolStripButton6_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Process.Start("http://www.product.example")
    End Sub

    ''' <summary>
    ''' Moves the selected repeat entry one place down and keeps it selected; with the last entry or
    ''' no selection, nothing happens. The list order is the play order used by PrePareMIDI.
    ''' </summary>
    Private Sub Button6_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_down.Click
        If lst_repeats.SelectedIndex = lst_repeats.Items.Count - 1 Or lst_repeats.SelectedIndex = -1 Then Exit Sub
        Dim Repeat As String
        Dim RepeatIndex As Integer
        Repeat = lst_repeats.SelectedItem.ToString
        RepeatIndex = lst_repeats.SelectedIndex
        lst_repeats.Items.RemoveAt(lst_repeats.SelectedIndex)
        lst_repeats.Items.Insert(RepeatIndex + 1, Repeat)
        lst_repeats.SelectedIndex = RepeatIndex + 1
    End Sub

    ''' <summary>
    ''' Mirror of the move-down handler; with the first entry or no selection, nothing happens.
    ''' </summary>
    Private Sub Button5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_up.Click
        If lst_repeats.SelectedIndex <= 0 Then Exit Sub
        Dim Repeat As String
        Dim RepeatIndex As Integer
        Repeat = lst_repeats.SelectedItem.ToString
        RepeatIndex = lst_repeats.SelectedIndex
        lst_repeats.Items.RemoveAt(lst_repeats.SelectedIndex)
        lst_repeats.Items.Insert(RepeatIndex - 1, Repeat)
        lst_repeats.SelectedIndex = RepeatIndex - 1
    End Sub

    Private Sub btn_us_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_us.Click
        Set_Language("us")
    End Sub
    ''' <summary>
    ''' Switches the interface language. It sets the toolbar flag and check marks, stores the code
    ''' in AktuelleSprache and in the registry, and reassigns the captions of this form and the
    ''' other forms from Ü(n). An unknown code changes no flags but is still stored, and the
    ''' captions are still reassigned. Registry errors are shown but do not stop the relabelling.
    ''' </summary>
    Public Sub Set_Language(ByVal LangID As String)
        If LangID = "us" Then
            btn_lang.Image = My.Resources.us
            btn_us.Checked = True
            btn_de.Checked = False
            btn_fr.Checked = False
            btn_es.Checked = False
            AktuelleSprache = 1
        ElseIf LangID = "de" Then
            btn_lang.Image = My.Resources.de
            btn_us.Checked = False
            btn_de.Checked = True
            btn_fr.Checked = False
            btn_es.Checked = False
            AktuelleSprache = 0
        ElseIf LangID = "fr" Then
            btn_lang.Image = My.Resources.fr
            btn_us.Checked = False
            btn_de.Checked = False
            btn_fr.Checked = True
            btn_es.Checked = False
            AktuelleSprache = 3
        ElseIf LangID = "es" Then
            btn_lang.Image = My.Resources.es
            btn_us.Checked = False
            btn_de.Checked = False
            btn_fr.Checked = False
            btn_es.Checked = True
            AktuelleSprache = 2
        End If
        Try
            Dim SoftwareKey As Microsoft.Win32.RegistryKey = Registry.CurrentUser.OpenSubKey("Software\IxbeRa_2", True)
            If IsNothing(SoftwareKey) Then
                SoftwareKey = Registry.CurrentUser.OpenSubKey("Software", True)
                SoftwareKey.CreateSubKey("IxbeRa_2", RegistryKeyPermissionCheck.ReadWriteSubTree)
            End If
            ' The key is opened again after the optional create, because CreateSubKey's return
            ' value is not kept.
            SoftwareKey = Registry.CurrentUser.OpenSubKey("Software\IxbeRa_2", True)
            SoftwareKey.SetValue("lang", LangID)
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try


        'Main form
        'toolstrip
        btn_new.Text = Ü(0)
        btn_open.Text = Ü(1)
        btn_save.Text = Ü(2)
        btn_saveas.Text = Ü(3)

        btn_play.Text = Ü(4)
        btn_stop.Text = Ü(5)
        btn_savemidi.Text = Ü(6)

        btn_help.Text = Ü(7)
        btn_info.Text = Ü(8)

        'Main form
        grp_arrInfos.Text = Ü(10)
        lbl_arrName.Text = Ü(11)
        chk_precount.Text = Ü(12)
        chk_swing.Text = Ü(13)
        lbl_tempo.Text = Ü(14)
        lbl_barsCount.Text = Ü(15)
        lbl_style.Text = Ü(16)
        btn_stylemanager.Text = Ü(17)

        grp_repeats.Text = Ü(18)
        btn_add.Text = Ü(19)
        btn_remove.Text = Ü(20)
        btn_clear.Text = Ü(21)
        lbl_von.Text = Ü(22)
        lbl_bis.Text = Ü(23)
        lbl_times.Text = Ü(24)

        lbl_stylesav.Text = Ü(25)


        'Stylemanager
        With frm_stylemanager
            .TabPage1.Text = Ü(41)
            .TabPage2.Text = Ü(42)
            .Button6.Text = Ü(43)
            .Button1.Text = Ü(44)
            .Button2.Text = Ü(45)
            .Button4.Text = Ü(45)
            .grd_instruments.Columns.Item(0).HeaderText = Ü(46)
            .grd_instruments.Columns.Item(1).HeaderText = Ü(47)
        End With

        frm_clear_range.Text = Ü(53) 'clear_bars
        frm_clear_range.Label1.Text = Ü(54) 'title von
        frm_clear_range.Label2.Text = Ü(55) 'title bis
        frm_clear_range.Label3.Text = Ü(56) ': (Doppelpunk)
        frm_clear_range.Button1.Text = Ü(57) 'ok
        frm_clear_range.Button2.Text = Ü(58) 'abbrechen

        'Clear loop range
        frm_clear_time_range.Text = Ü(59)
        frm_clear_time_range.Label1.Text = Ü(60)
        frm_clear_time_range.Label2.Text = Ü(61) 'To
        frm_clear_time_range.Label3.Text = Ü(56)
        frm_clear_time_range.Button1.Text = Ü(57)
        frm_clear_time_range.Button2.Text = Ü(58)

        'Transpose vorform
        With frm_transpose
            .Text = Ü(76)
            .Label1.Text = Ü(69)
            .Label2.Text = Ü(70)
            .Label5.Text = Ü(70)
            .Label4.Text = Ü(70)
            ' Ü(71) is split on "*" into the key list. All three combo boxes get the same list, so
            ' an index means the same key in each.
            Dim Tonarten() As String = Ü(71).Split("*")
            .cbo_source.Items.Clear()
            .cbo_source.Items.AddRange(Tonarten)
            .cbo_chords.Items.Clear()
            .cbo_chords.Items.AddRange(Tonarten)
            .cbo_playback.Items.Clear()
            .cbo_playback.Items.AddRange(Tonarten)

            .GroupBox1.Text = Ü(79)
            .GroupBox2.Text = Ü(80)
            .Label3.Text = Ü(77)
            .Label7.Text = Ü(78)


            ' The combo index is the stored key plus 8: key 0 selects entry 8 and key -3 selects
            ' entry 5. Stored keys must therefore stay between -8 and the list length minus 9.
            .cbo_source.SelectedIndex = Me.Transponieren.InputKey + 8
            .cbo_chords.SelectedIndex = Me.Transponieren.OutputKey + 8
            .cbo_playback.SelectedIndex = Me.Transponieren.PlaybackKey + 8

            .Button1.Text = Ü(57)
            .Button2.Text = Ü(58)
        End With

        btn_transpose.Text = Ü(76)

        'Serial form
        With frm_serial
            .Button1.Text = Ü(57)
            .Button2.Text = Ü(58)
            .Label1.Text = Ü(87)
        End With

        'Print-Form
        With frm_print
            .Label3.Text = Ü(90)
            .Label2.Text = Ü(91)
            .Label1.Text = Ü(92)
            .Label4.Text = Ü(93)
            .Label5.Text = Ü(94)
            .Label6.Text = Ü(95)
            .chk_title.Text = Ü(96)
            .chk_repeat.Text = Ü(97)
            .chk_barnumbers.Text = Ü(98)
            .chk_tempo.Text = Ü(99)
            .chk_pagenumbers.Text = Ü(100)
            .Button1.Text = Ü(101)
            .Button3.Text = Ü(102)
            .Button2.Text = Ü(103)

            .Label7.Text = Ü(108)
            .Label9.Text = Ü(109)
            .Label11.Text = Ü(110)
        End With

        'Print button
        btn_print.Text = Ü(101)

        'Settings menu
        btn_settings.Text = Ü(113)

        'del bars
        With frm_delbars
            .Text = Ü(121)
            .Label1.Text = Ü(125)
            .Label2.Text = Ü(126)
            .Label3.Text = Ü(106)
            .Button1.Text = Ü(57)
            .Button2.Text = Ü(58)
        End With


    End Sub

    Private Sub btn_de_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_de.Click
        Set_Language("de")
    End Sub
    Private Sub btn_transpose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_transpose.Click
        frm_transpose.ShowDialog()
    End Sub
    ''' <summary>
    ''' Draws three random numbers until the first is a multiple of 13, the second of 17 and the
    ''' third of 9, then joins them with "-"; this is the shape CheckSerial accepts. Random.Next
    ''' excludes its upper bound, so the groups always have five, five and three digits.
    ''' </summary>
    Public Function CreateSerial() As String
        Randomize()
        Dim Nummer1 As Integer
        Dim Nummer2 As Integer
        Dim Nummer3 As Integer
        Dim rand As Random = New Random()
        Do
            Nummer1 = rand.Next(10000, 99999)
            Nummer2 = rand.Next(10000, 99999)
            Nummer3 = rand.Next(100, 999)
        Loop Until Nummer1 Mod 13 = 0 And Nummer2 Mod 17 = 0 And Nummer3 Mod 9 = 0
        Return Nummer1.ToString & "-" & Nummer2.ToString & "-" & Nummer3.ToString
    End Function
    ''' <summary>
    ''' Accepts a string of exactly three "-"-separated parts whose numeric values are multiples of
    ''' 13, 17 and 9, in that order. A string with fewer dashes, such as "123", fails at once on the
    ''' part count.
    ''' </summary>
    Public Function CheckSerial(ByVal Serial As String) As Boolean
        Dim Ref() As String = Serial.Split("-")
        If Ref.Length <> 3 Then Return False
        If Val(Ref(0)) Mod 13 = 0 And Val(Ref(1)) Mod 17 = 0 And Val(Ref(2)) Mod 9 = 0 Then
            Return True
        Else
            Return False
        End If
    End Function
    Private Sub btn_print_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_print.Click
        frm_print.ShowDialog()
    End Sub
    Private Sub btn_es_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_es.Click
        Set_Language("es")
    End Sub

    Private Sub btn_fr_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_fr.Click
        Set_Language("fr")
    End Sub
    Private Sub pnl_main_Paint(ByVal sender As System.Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles pnl_main.Paint

    End Sub

    ''' <summary>
    ''' Receives the version page requested in Form1_Load and reads the page text with Val. It
    ''' compares that number with the build number in ver.dat, and a larger remote number opens
    ''' AskUpdate with it padded to three digits. For example, 7 against an installed 5 asks about
    ''' "007". Text that is not a number gives 0 and never triggers an update.
    ''' </summary>
    Private Sub WebBrowser1_DocumentCompleted(ByVal sender As System.Object, ByVal e As System.Windows.Forms.WebBrowserDocumentCompletedEventArgs) Handles WebBrowser1.DocumentCompleted
        Dim SubstyleOld As Integer
        Dim Path As String
        Dim Updates As StreamReader
        Dim VERDAT As String
        Path = Application.StartupPath
        If Mid(Path, Path.Length, 1) <> "\" Then Path = Path & "\"
        'Installierte Versionsnummer aus ver.dat lesen
        VERDAT = Path & "ver.dat"

        If File.Exists(VERDAT) Then
            Updates = File.OpenText(VERDAT)
            SubstyleOld = Val(Updates.ReadLine)
            Updates.Close()
        Else
            SubstyleOld = 0
        End If
        Dim i As Integer = Val(WebBrowser1.Document.Body.InnerText)
        Dim CodeInhalt As String = i.ToString
        If CodeInhalt.Length = 1 Then CodeInhalt = "00" & CodeInhalt
        If CodeInhalt.Length = 2 Then CodeInhalt = "0" & CodeInhalt
        If SubstyleOld < i Then 'Update (download new version)
            AskUpdate(CodeInhalt, Path)
        End If

    End Sub

    ''' <summary>
    ''' Stores "" when the menu item is checked and "off" otherwise. Form1_Load starts the version
    ''' check only when the stored value is "".
    ''' </summary>
    Private Sub AutoUpdateToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AutoUpdateToolStripMenuItem.Click
        If AutoUpdateToolStripMenuItem.Checked = True Then
            WriteRegistry("updates", "")
        Else
            WriteRegistry("updates", "off")
        End If
    End Sub

    Private Sub ToolStrip1_ItemClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.ToolStripItemClickedEventArgs) Handles ToolStrip1.ItemClicked

    End Sub

    ''' <summary>
    ''' Opens the manual from the startup folder in frm_help: AktuelleSprache 0 uses Handbuch_de.pdf
    ''' and 1 uses Manual_en.pdf. For other values the name stays "", File.Exists on the bare folder
    ''' path is false, and the error message appears.
    ''' </summary>
    Private Sub btn_help_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_help.Click
        Dim Path As String = Application.StartupPath
        If Mid(Path, Path.Length, 1) <> "\" Then Path = Path & "\"
        Dim Language As String = ""
        If AktuelleSprache = 0 Then Language = "Handbuch_de.pdf"
        If AktuelleSprache = 1 Then Language = "Manual_en.pdf"
        If File.Exists(Path & Language) Then
            frm_help.Show()
            frm_help.Focus()
            frm_help.WebBrowser1.Navigate(Path & Language)
        Else
            MsgBox("Error - Manual not found!")
        End If


    End Sub
End Class
