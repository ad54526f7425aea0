''' <summary>
''' Maps numeric phrase IDs to on-screen texts. An ID means the same phrase in all four language
''' functions, so new texts need the same ID in each function.
''' </summary>
Module md_language
    ''' <summary>
    ''' Returns the text for WortID in the current language, read from frm_main.AktuelleSprache on
    ''' every call. Texts fetched earlier do not change when the language is switched later.
    ''' </summary>
    Public Function Ü(ByVal WortID As Integer) As String
        ' Text starts empty so that an unknown language code still returns "" rather than Nothing.
        Dim Text As String = ""
        ' Language codes are 0 for German, 1 for English, 2 for Spanish and 3 for French. Any other
        ' value matches no branch and the function returns an empty text.
        If frm_main.AktuelleSprache = 0 Then
            ' With code 0 every lookup goes through GERMAN, which has no cases for 87, 88 and 89.
            ' Those three IDs therefore come back as an empty text only while German is selected.
            ' The other languages return a real sentence for them.
            Text = GERMAN(WortID)
        ElseIf frm_main.AktuelleSprache = 1 Then
            ' Example: AktuelleSprache = 1 and WortID = 58 take this branch. ENGLISH(58) matches
            ' its case and "Cancel" is passed back unchanged.
            Text = ENGLISH(WortID)
        ElseIf frm_main.AktuelleSprache = 2 Then
            ' Code 2 selects SPANISH. Its cases are not in ascending order, but lookup by value
            ' still finds each ID.
            Text = SPANISH(WortID)
        ElseIf frm_main.AktuelleSprache = 3 Then
            ' Code 3 is the last accepted value. Codes 4 and above, and negative codes, skip every
            ' branch.
            Text = FRENCH(WortID)
        End If
        ' The result is never Nothing, whatever branch ran, because each language function also
        ' starts from "" and only assigns string literals. Callers can concatenate the result
        ' directly without a null check.
        Return Text
    End Function
    ''' <summary>
    ''' Returns the German text for ID, or an empty text when no case matches. The same applies to
    ''' negative IDs and IDs above 129.
    ''' </summary>
    Public Function GERMAN(ByVal ID As Integer) As String
        ' Every case label in this Select is a single constant and no label repeats. The order of
        ' the cases therefore has no effect on which text is found, and adding an ID means adding
        ' one more case line.
        Dim Text As String = ""
        ' There is no Case Else, so Text stays "" for any ID without a case. The gap from 87
        ' to 89 is covered by the same rule.
        Select Case ID
            ' IDs 0 to 3 are the file commands. Entry 2 and entry 45 both read "Speichern" but are
            ' separate IDs, so editing one leaves the other unchanged.
            Case 0 : Text = "Neu"
            Case 1 : Text = "Öffnen"
            Case 2 : Text = "Speichern"
            Case 3 : Text = "Speichern Unter"
            ' "Play" is kept as the English word here, in ENGLISH and in SPANISH. Only FRENCH uses
            ' its own word for this ID.
            Case 4 : Text = "Play"
            Case 5 : Text = "Stopp"
            ' Entries 27 and 38 carry the same text in every language. Each keeps its own ID, so
            ' changing one leaves the other as it is.
            Case 6 : Text = "MIDI Export"
            Case 7 : Text = "Hilfe"
            Case 8 : Text = "Info"
            Case 9 : Text = "Homepage"
            ' This text leaves a bracket open after "(bar: ". The caller has to append the bar
            ' number and the closing bracket itself. Entry 37 ends the same way.
            Case 10 : Text = "Arrangement Infos"
            ' Entry 11 is "Name:" in German and English, but "Título:" and "Titre :" in Spanish
            ' and French. The same ID can carry a different label per language.
            Case 11 : Text = "Name:"
            Case 12 : Text = "Einen Takt vorzählen"
            ' Entries 34, 35 and 36 form one message as "Error: Bar " + bar number + tail. Either
            ' 35 or 36 is the tail, so the trailing space here and the leading space there keep
            ' the number apart from the words.
            Case 13 : Text = "Swing"
            ' This tail follows entry 34 and a bar number and lists divisors 1, 2, 4 and 8. Entry
            ' 36 is the alternative tail with 1, 2, 3 and 6.
            Case 14 : Text = "Tempo:"
            Case 15 : Text = "Anzahl Takte:"
            Case 16 : Text = "Style:"
            Case 17 : Text = "Stylemanager Öffnen"
            Case 18 : Text = "Reihenfolge / Wiederholungen"
            ' The leading space and slash let this text be appended directly after another value
            ' on the same line.
            Case 19 : Text = "Hinzuf."
            ' Entries 19 and 20 are shortened with a trailing period in German, while the other
            ' languages spell the words out in full.
            Case 20 : Text = "Entf."
            Case 21 : Text = "Leeren"
            ' Entries 22 and 23 are plain labels without spaces at their edges. They are not built
            ' to be concatenated with numbers the way 105 to 107 are.
            Case 22 : Text = "Von"
            Case 23 : Text = "bis"
            Case 24 : Text = "Anzahl:"
            Case 25 : Text = "Verfügbare Styles:"
            Case 26 : Text = "Fehler: Es ist kein IxbeRa Style verfügbar. Bitte installieren Sie IxbeRa erneut."
            Case 27 : Text = "Wollen Sie die Änderungen speichern?"
            Case 28 : Text = "Fehler: Bitte geben Sie eine korrekte Taktzahl ein."
            Case 29 : Text = "Fehler: Sie müssen für den ersten Takt einen Substyle festlegen. Klicken Sie hierzu im Takt 1 auf das kleine Rechteck rechts oben und wählen Sie anschließend einen Substyle aus, z.B. 'Style A'"
            Case 30 : Text = "Fehler: Sie haben noch keine Reihenfolge/Wiederholung festgelegt."
            ' This text ends with an open bracket after "(Takt: ". The caller appends the bar
            ' number and the closing ")" itself; entry 37 ends in "(" the same way.
            Case 31 : Text = "Fehler: Bitte geben Sie eine Akkordbezeichnung ein (Takt: "
            ' The trailing space after the colon lets the unknown chord name follow directly, e.g.
            ' "...unbekannt: " + "Xm7".
            Case 32 : Text = "Fehler: Der folgende Akkord ist unbekannt: "
            Case 33 : Text = "Takt"
            ' Entries 34 and 35 or 36 make one sentence around a bar number. For example, "Fehler:
            ' Takt " + "5" + " muss entweder durch 1, 2, 4 oder 8 geteilt werden." reads "Fehler:
            ' Takt 5 muss entweder durch 1, 2, 4 oder 8 geteilt werden."
            Case 34 : Text = "Fehler: Takt "
            ' The numbers 1, 2, 4 and 8 listed here are exactly the divisors of 8. The alternative
            ' tail in entry 36 lists the divisors of 6.
            Case 35 : Text = " muss entweder durch 1, 2, 4 oder 8 geteilt werden."
            Case 36 : Text = " muss entweder durch 1, 2, 3 oder 6 geteilt werden."
            Case 37 : Text = "Fehler: Bitte überprüfen Sie Ihre Wiederholungseinträge ("
            ' Entries 27 and 38 carry the same question in every language. Each ID can be changed
            ' on its own, so keeping them equal is up to whoever edits them.
            Case 38 : Text = "Wollen Sie die Änderungen speichern?"
            Case 39 : Text = "In diesem Arrangement wird kein Style verwendet."
            ' This text starts with " / " and ends with a space, so it sits between two values.
            ' For example, "Swing" + " / Anzahl: " + "3" gives "Swing / Anzahl: 3".
            Case 40 : Text = " / Anzahl: "
            Case 41 : Text = "Verfügbare Styles"
            Case 42 : Text = "Instrumente"
            Case 43 : Text = "Schließen"
            Case 44 : Text = "Style verwenden"
            Case 45 : Text = "Speichern"
            ' Entries 67 and 68 make one message with a bar number between them. 67 ends and 68
            ' starts with a space for that number.
            Case 46 : Text = "Standart Instrument"
            Case 47 : Text = "Gewähltes Instrument"
            Case 48 : Text = "Style Name:"
            Case 49 : Text = "Beschreibung:"
            ' Twenty-one keys joined by '*', in fifths order from Fb to B#, so C sits ninth with
            ' eight flat keys before it and twelve sharp keys after it. ENGLISH uses the same
            ' count and order, so a given position names the same key in both languages.
            Case 50 : Text = "Instrumente:"
            ' Entries 72 to 75 group instruments by the key they sound in: concert C, then Bb,
            ' then Eb, then F (horn and English horn). This is the same order as the C, Bb, Eb and
            ' F keys in entry 71.
            Case 51 : Text = "Sie haben noch keinen Style festgelegt. Bitte wählen Sie zunächst einen Style für Ihr Arrangement aus."
            Case 52 : Text = "Auf Updates überprüfen"
            Case 53 : Text = "Substylebereich löschen..."
            Case 54 : Text = "Bitte wählen Sie den Taktbereich aus, bei dem der zugewiesene Substyle gelöscht werden soll."
            ' Entry 55 ends with a space for the bar number that follows. Entry 61 below has no
            ' trailing space, so the two are not interchangeable when building a line.
            Case 55 : Text = "Substyles Löschen von Takt "
            Case 56 : Text = "bis"
            Case 57 : Text = "Okay"
            Case 58 : Text = "Abbrechen"
            Case 59 : Text = "Taktartenbereich löschen..."
            ' Entries 81 and 84 each start a message that goes on with the chord name, then 82, a
            ' bar number and 83. For example "...transposed: " + chord + " (bar no. " + 12 + ")
            ' Please make sure...". The bracket opened in 82 is closed by the leading ")" in 83.
            Case 60 : Text = "Bitte wählen Sie den Taktbereich aus, bei dem die zugewiesenen Taktart gelöscht werden soll."
            Case 61 : Text = "Taktarten Löschen von Takt"
            Case 62 : Text = "Substyle Löschen"
            Case 63 : Text = "Substylebereich löschen..."
            Case 64 : Text = "Taktart Festlegen"
            ' There are no cases for IDs 87 to 89 in this function, so in German those IDs come
            ' back as an empty text.
            Case 65 : Text = "Taktart Löschen"
            Case 66 : Text = "Taktartenbereich löschen..."
            ' Entries 67 and 68 form one message around a bar number. For example, 67 + "12" + 68
            ' gives "...Die Taktart in Takt Nr. 12 ist mit dem ausgewählten Style nicht
            ' kompatibel...". The trailing space of 67 and the leading space of 68 keep the number
            ' apart.
            Case 67 : Text = "Fehler: Der ausgewählte Style kann nicht für dieses Arrangement verwendet werden. Die Taktart in Takt Nr. "
            Case 68 : Text = " ist mit dem ausgewählten Style nicht kompatibel. Bitte ändern Sie entweder die Taktart in dem/den entsprechenden Takt(en) oder wählen Sie einen anderen Style für dieses Arrangement. Das Arrangement wird bis zu diesem Takt abgespielt."

            Case 69 : Text = "Die eingegebenen Akkorde sind in:"
            Case 70 : Text = "Die häufigsten Instrumente:"
            ' German note naming is used: "B" is B flat and "H" is B natural. Splitting on '*'
            ' gives 21 parts, and zero-based index 8 is the C entry; each neighbour is a fifth
            ' away. This puts B flat ("B") at index 6, E flat ("Es") at index 5 and F at index 7.
            Case 71 : Text = "Fes*Ces*Ges*Des*As*Es*B*F*C (Klingend)*G*D*A*E*H*Fis*Cis*Gis*Dis*Ais*Eis*His"
            ' Entries 72 to 75 are four separate comma-joined texts. Each is shown as one piece;
            ' nothing in this module splits them.
            Case 72 : Text = "Klavier, Gitarre, Bass, Streicher, Flöte, Posaune, C-Trompete, Oboe"
            Case 73 : Text = "B-Klarinette, Tenor Sax, Sopran Sax, B-Trompete"
            Case 74 : Text = "Alt Sax, Bariton Sax, Alt Klarinette, Es-Tuba"
            Case 75 : Text = "Horn, English horn"
            Case 76 : Text = "Transponieren"
            Case 77 : Text = "Akkorde anzeigen in:"
            Case 78 : Text = "Akkorde abspielen in:"
            Case 79 : Text = "Eingabeeinstellungen"
            Case 80 : Text = "Ausgabeeinstellungen"
            ' Entries 81 and 84 start a message that continues with the chord name, then 82, the
            ' bar number and 83. The bracket that 82 opens is closed by the ")" at the start of
            ' 83.
            Case 81 : Text = "Fehler: Der folgende Akkord kann nicht transponiert werden: "
            ' This text begins with a space so it can follow the chord name directly. It ends with
            ' a space before the bar number.
            Case 82 : Text = " (Takt Nr. "
            ' Entries 105, 106 and 107 build one repeat line with values between them, e.g. "From
            ' bar " + 1 + " to " + 8 + ". Times: " + 2. The leading and trailing spaces separate
            ' the numbers.
            Case 83 : Text = ") Bitte stellen Sie sicher, dass der eingegebene Akkord korrekt ist und dass seine Transponierung nicht zu viele Vorzeichen besitzt."
            ' This is the playback counterpart of entry 81 and has the same tail. It is followed
            ' by the chord name, entry 82, the bar number and entry 83.
            Case 84 : Text = "Fehler: Der folgende Akkord kann für die Wiedergabe nicht transponiert werden: "
            Case 85 : Text = "Info: Das Arrangement, welches Sie öffnen wollen, verwendet einen Style, der nicht auf diesem Computer installiert ist. Bitte wählen Sie für dieses Arrangement einen anderen Style aus."
            ' The German text ends with ": " and the other three languages end with a bar label
            ' and space. In every language, whatever the caller appends follows without a further
            ' separator.
            Case 86 : Text = "Fehler: Der gewählte Substyle ist nicht im gewählten Style enthalten. Bitte wählen Sie für den folgenden Takt einen neuen Substyle: "

            ' The German cases jump from 86 to 90. IDs 87 to 89 fall through to the empty starting
            ' text.
            Case 90 : Text = "Komponist:"
            ' Entries 111 and 112 wrap a version value. For example 111 + "3" + 112 reads "(v
            ' 2.3). Would you like...". The fixed "2." means only the part after it is supplied.
            Case 91 : Text = "Arrangeur: "
            ' Entries 91 and 92 keep a trailing space in German, while entries 90 and 93 do not. A
            ' caller concatenating a value after them gets different spacing per ID.
            Case 92 : Text = "Instrument: "
            Case 93 : Text = "Copyright Hinweis:"
            Case 94 : Text = "Lassen Sie einfach die Felder leer, die nicht gedruckt werden sollen."
            ' The trailing space separates the label from a count placed after it, e.g. "Takte pro
            ' Zeile: " + "4".
            Case 95 : Text = "Takte pro Zeile: "
            Case 96 : Text = "Titel drucken"
            Case 97 : Text = "Wiederholungen drucken"
            ' The six-bar figure is plain text here. Changing the demo length anywhere else leaves
            ' this message as it is.
            Case 98 : Text = "Taktzahlen drucken"
            Case 99 : Text = "Tempoinformation drucken"
            Case 100 : Text = "Seitenzahlen drucken"
            Case 101 : Text = "Drucken"
            Case 102 : Text = "Vorschau"
            Case 103 : Text = "Schließen"
            ' The trailing space is there for the page number, e.g. "Seite " + "2" gives "Seite
            ' 2".
            Case 104 : Text = "Seite "
            Case 105 : Text = "Von Takt "
            Case 106 : Text = " bis "
            ' The leading period closes the range sentence before the repeat count, so the caller
            ' appends only the number.
            Case 107 : Text = ". Anzahl: "

            ' Entry 108 ends with a space, while 109 and 110 end at the colon. That space is part
            ' of the stored text.
            Case 108 : Text = "Hintergrundfarbe Takt: "
            Case 109 : Text = "Textfarbe Takt:"
            Case 110 : Text = "Textfarbe anderer Text:"

            ' This text ends inside an open bracket. The caller appends the remaining version
            ' digits and then entry 112, whose leading ")" closes the bracket.
            Case 111 : Text = "Es ist ein neues Update von IxbeRa verfügbar (v 2."
            Case 112 : Text = "). Wollen Sie dieses jetzt herunterladen und installieren?"
            Case 113 : Text = "Einstellungen"
            ' Entries 114 and 116 are the refusals for removing the substyle or the time of the
            ' first bar. Entry 29 separately demands a substyle for that bar.
            Case 114 : Text = "Fehler: Der Substyle des ersten Taktes kann nicht gelöscht werden."
            Case 115 : Text = "Fehler: Bitte geben Sie korrekte Taktzahlen ein."
            Case 116 : Text = "Fehler: Die Taktart des ersten Taktes kann nicht gelöscht werden."
            ' The text ends with "Takt Nr. " and a space, so the bar number is appended right
            ' after it.
            Case 117 : Text = "Fehler: Vor einem Platzhalter muss im gleichen Takt mindestens eine Akkordbezeichnung stehen. Takt Nr. "
            Case 118 : Text = "In der Demoversion werden nur die ersten 6 Takte abgespielt/gedruckt."
            Case 119 : Text = "Bitte geben Sie mindestens einen Akkord ein."

            Case 120 : Text = "Takt löschen"
            Case 121 : Text = "Taktbereich löschen..."
            Case 122 : Text = "Takt(e) davor einfügen..."
            Case 123 : Text = "Takt(e) danach einfügen..."
            ' Entries 120 to 124 are the bar editing commands. Entries 122 and 123 end with "..."
            ' while 120 does not.
            Case 124 : Text = "Fehler: Dieser Takt kann nicht gelöscht werden."

            Case 125 : Text = "Bitte wählen Sie den bereich aus, um die Takte zu löschen."
            ' The German text ends with a space after "Takt", but the English, Spanish and French
            ' texts for this ID do not. Any spacing the caller adds must suit both forms.
            Case 126 : Text = "Alle Takte von Takt "
            Case 127 : Text = "Anzahl an einzufügenden Takten:"
            ' The limit 1000 is fixed wording inside each language's text for ID 128. All four
            ' texts carry the same number.
            Case 128 : Text = "Fehler: Die maximale Anzahl an Takten des Arrangements beträgt 1000."
            Case 129 : Text = "Fehler: Bitte geben Sie eine korrekte Zahl ein."
        End Select
        Return Text
    End Function


    ''' <summary>
    ''' Returns the English text for ID, or an empty text when no case matches. ENGLISH, SPANISH and
    ''' FRENCH have every ID from 0 to 129.
    ''' </summary>
    Public Function ENGLISH(ByVal ID As Integer) As String
        ' Like GERMAN, this starts from "" so an unmatched ID returns an empty text rather than
        ' Nothing.
        Dim Text As String = ""
        Select Case ID
            Case 0 : Text = "New"
            Case 1 : Text = "Open"
            Case 2 : Text = "Save"
            Case 3 : Text = "Save As"
            Case 4 : Text = "Play"
            Case 5 : Text = "Stop"
            ' ID 6 reads "Save MIDI" here but "MIDI Export" in German. Wording may differ between
            ' languages as long as the ID keeps its meaning.
            Case 6 : Text = "Save MIDI"
            Case 7 : Text = "Help"
            Case 8 : Text = "Info"
            Case 9 : Text = "Homepage"
            Case 10 : Text = "Arrangement Infos"
            Case 11 : Text = "Name:"
            Case 12 : Text = "Pre-count one bar"
            Case 13 : Text = "Swing"
            Case 14 : Text = "Tempo:"
            Case 15 : Text = "Bars count:"
            Case 16 : Text = "Style:"
            Case 17 : Text = "Open Stylemanager"
            Case 18 : Text = "Repeat / Progressions"
            Case 19 : Text = "Add"
            Case 20 : Text = "Remove"
            Case 21 : Text = "Clear"
            Case 22 : Text = "From"
            Case 23 : Text = "to"
            Case 24 : Text = "Times:"
            Case 25 : Text = "Available Styles:"
            Case 26 : Text = "Error: There is no IxbeRa Style available. Please reinstall IxbeRa."
            Case 27 : Text = "Would you like to save changes?"
            Case 28 : Text = "Error: Please enter a correct bar number."
            Case 29 : Text = "Error: You must select a substyle for the first bar. To do this, click on the small rectangle in the top-right corner of bar 1 and select a Substyle, eg 'Style A'"
            Case 30 : Text = "Error: You have not entered a repeat/progression yet."
            Case 31 : Text = "Error: Please enter a chord name (bar: "
            Case 32 : Text = "Error: The following chord is unknown: "
            ' Entry 33 is lower case here and in French but capitalised in German and Spanish,
            ' following each language's rules for nouns.
            Case 33 : Text = "bar"
            ' English form of the split message: "Error: Bar " + "5" + " must be split by 1, 2, 4
            ' or 8." gives "Error: Bar 5 must be split by 1, 2, 4 or 8."
            Case 34 : Text = "Error: Bar "
            Case 35 : Text = " must be split by 1, 2, 4 or 8."
            Case 36 : Text = " must be split by 1, 2, 3 or 6."
            Case 37 : Text = "Error: Please check your repeat entries ("
            Case 38 : Text = "Would you like to save changes?"
            Case 39 : Text = "There is no style used in this arrangement."
            ' Like the other languages, this starts with " / " and ends with a space so a count
            ' can follow.
            Case 40 : Text = " / Times: "
            Case 41 : Text = "Available Styles"
            Case 42 : Text = "Instruments"
            Case 43 : Text = "Close"
            Case 44 : Text = "Use Style"
            Case 45 : Text = "Save"
            Case 46 : Text = "Default Instrument"
            Case 47 : Text = "Selected Instrument"
            Case 48 : Text = "Style name:"
            Case 49 : Text = "Description:"
            Case 50 : Text = "Instruments:"
            Case 51 : Text = "You have not selected a style yet. Please first select the style to be used in your arrangement."
            Case 52 : Text = "Check for updates"
            Case 53 : Text = "Clear substyle range..."
            Case 54 : Text = "Please select the range of bars where the assigned substyles shall be deleted."
            Case 55 : Text = "Delete assigned styles from bar "
            ' Entry 56 reads "to bar" here but only "bis", "hasta" or "à la mesure" elsewhere. The
            ' word bar is in this text and not added by the caller.
            Case 56 : Text = "to bar"
            Case 57 : Text = "Okay"
            Case 58 : Text = "Cancel"
            Case 59 : Text = "Clear time range..."
            Case 60 : Text = "Please select the range of bars where the assigned time shall be deleted."
            Case 61 : Text = "Delete assigned time from bar"
            Case 62 : Text = "Clear Substyle"
            Case 63 : Text = "Clear Substyle Range..."
            Case 64 : Text = "Set Time"
            Case 65 : Text = "Clear Time"
            Case 66 : Text = "Clear Time Range..."
            ' English example of 67 and 68 joined: "...The time in bar no. " + "12" + " is not
            ' compatible...". This relies on the trailing space of 67 and the leading space of 68.
            Case 67 : Text = "Error: This style can not be used for this arrangement. The time in bar no. "
            Case 68 : Text = " is not compatible to the time supported by the selected style. Please change either the time of the corresponding bar(s) or select another style. The Arrangement will be played back until this bar."


            Case 69 : Text = "The chords you entered are transposing in:"
            Case 70 : Text = "Most common instruments:"
            ' Same 21 '*'-separated keys in the same fifths order as the German entry, so position
            ' 9 is C here too. Keep both lists aligned when editing either.
            Case 71 : Text = "Fb*Cb*Gb*Db*Ab*Eb*Bb*F*C (Concert C)*G*D*A*E*B*F#*C#*G#*D#*A#*E#*B#"
            ' Entries 72 to 75 list instruments in C, B flat, E flat and F. These match keys at
            ' indexes 8, 6, 5 and 7 of entry 71.
            Case 72 : Text = "Piano, guitar, bass, strings, flute, trombone, c-trumpet, oboe"
            Case 73 : Text = "Bb-clarinet, tenor sax, soprano sax, Bb-trumpet"
            Case 74 : Text = "alto sax, bariton sax, alto clarinet, Eb-tuba"
            Case 75 : Text = "French horn, English horn"
            Case 76 : Text = "Transpose"
            Case 77 : Text = "Show the chords in:"
            Case 78 : Text = "Playback the chords in:"
            Case 79 : Text = "Input Settings"
            Case 80 : Text = "Output Settings"
            Case 81 : Text = "Error: The following chord can not be transposed: "
            ' Joined example: "Error: The following chord can not be transposed: " + "Gm" + " (bar
            ' no. " + "7" + entry 83 reads "... Gm (bar no. 7) Please make sure...".
            Case 82 : Text = " (bar no. "
            Case 83 : Text = ") Please make sure that the chord you entered is correct and that its transposition doesn't contain to many accidentals."
            Case 84 : Text = "Error: The following chord can not be transposed for playback: "

            Case 85 : Text = "Info: The arrangement you are going to open uses a style which is not installed on this computer. Please select a new style for this arrangement or install the corresponding style."
            ' Like entries 82 and 117, this text ends in "bar no. " with a space, so the caller
            ' appends only the number.
            Case 86 : Text = "Error: The selected substyle is not available in the selected style. Please re-select  another substyle at bar no. "

            ' GERMAN has no entries 87 to 89 and returns an empty text for these IDs.
            Case 87 : Text = "Please enter the serial number you have recieved (incl. hyphens):"
            Case 88 : Text = "The serial number you entered is not correct. Please check your input."
            ' Entries 87 to 89 exist in ENGLISH, SPANISH and FRENCH only.
            Case 89 : Text = "Thank you. Now you can use IxbeRa 2"

            Case 90 : Text = "Composer name:"
            Case 91 : Text = "Arranger name:"
            Case 92 : Text = "Instrument name:"
            Case 93 : Text = "Copyright information:"
            ' Entries 94 to 100 are print option labels. Only 95 has a trailing space, for a count
            ' after it.
            Case 94 : Text = "Please just leave the fields above blank if you don't want to print its content."
            Case 95 : Text = "Bars per line: "
            Case 96 : Text = "Print title"
            Case 97 : Text = "Print repeat/progression list"
            Case 98 : Text = "Print bar numbers"
            Case 99 : Text = "Print tempo information"
            Case 100 : Text = "Print page numbers"
            Case 101 : Text = "Print"
            Case 102 : Text = "Preview"
            Case 103 : Text = "Close"
            ' Same as the German entry 104: the trailing space is there for the page number.
            Case 104 : Text = "Page "
            ' With other numbers, "From bar " + 3 + " to " + 6 + ". Times: " + 4 gives "From bar 3
            ' to 6. Times: 4". Entry 106 needs spaces on both sides because numbers come on both
            ' sides.
            Case 105 : Text = "From bar "
            Case 106 : Text = " to "
            Case 107 : Text = ". Times: "

            Case 108 : Text = "Backcolor bar:"
            Case 109 : Text = "Textcolor bar:"
            Case 110 : Text = "Color other text:"

            ' This English text starts with "Info: ", which GERMAN leaves out. It is still
            ' followed by the version digits and entry 112.
            Case 111 : Text = "Info: Theres a new update of IxbeRa available (v 2."
            Case 112 : Text = "). Would you like to download and install it now?"
            Case 113 : Text = "Settings"

            Case 114 : Text = "Error: The substyle of the first bar can not be deleted."
            Case 115 : Text = "Error: Please enter correct bar numbers."
            Case 116 : Text = "Error: The time of the first bar can not be deleted."
            Case 117 : Text = "Error: There must be at least one chord name before a place holder in the same bar. Bar no. "
            ' The six-bar figure is fixed wording, like the matching German entry 118.
            Case 118 : Text = "Info: In the demo version, only the first six bars will pe played back/printed."
            ' Entry 119 has "Error: " in English, but the German text has no such prefix.
            Case 119 : Text = "Error: Please enter at least one chord."

            Case 120 : Text = "Delete bar"
            Case 121 : Text = "Delete bar range..."
            Case 122 : Text = "Add bar(s) before..."
            Case 123 : Text = "Add bar(s) behind..."
            Case 124 : Text = "Error: This bar can not be deleted."

            Case 125 : Text = "Please select the range of bars to be deleted."
            ' The English text ends at "bar" without a trailing space, unlike the German entry for
            ' the same ID.
            Case 126 : Text = "Delete all bars from bar"
            Case 127 : Text = "Number of bars you want to insert:"
            ' The 1000 is fixed wording, like the matching German entry 128. Both texts need
            ' editing if the bar limit changes.
            Case 128 : Text = "Error: The maximum number of bars of this arrangement is 1000."
            ' Entry 129 is the generic number error. Entries 28 and 115 cover bar numbers
            ' specifically.
            Case 129 : Text = "Error: Please enter a correct number."
        End Select
        Return Text
    End Function
    ''' <summary>
    ''' Returns the Spanish text for ID, or an empty text when no case matches.
    ''' </summary>
    Public Function SPANISH(ByVal ID As Integer) As String
        ' Unmatched IDs, including negatives and values above 129, leave this "" untouched.
        Dim Text As String = ""
        ' There is no Case Else here either, so unmatched IDs fall through with Text left as
        ' "".
        Select Case ID
            Case 0 : Text = "Nuevo"
            Case 1 : Text = "Abrir"
            Case 2 : Text = "Guardar"
            Case 3 : Text = "Guardar Como"
            Case 4 : Text = "Play"
            Case 5 : Text = "Stop"
            Case 6 : Text = "Guardar MIDI"
            Case 7 : Text = "Ayuda"
            Case 8 : Text = "Info"
            Case 9 : Text = "Homepage"
            Case 10 : Text = "Informaciones del arreglo"
            ' ID 11 is a title label in Spanish and French while German and English say "Name:".
            ' Translations follow meaning, not the literal word.
            Case 11 : Text = "Título:"
            Case 12 : Text = "Pre-contar un tacto"
            Case 13 : Text = "Swing"
            Case 14 : Text = "Tempo:"
            Case 15 : Text = "Número de tactos:"
            Case 16 : Text = "Style:"
            Case 17 : Text = "Abrir Stylemanager"
            Case 18 : Text = "Orden / Repeticiones"
            Case 19 : Text = "Agregar"
            Case 20 : Text = "Remover"
            Case 21 : Text = "Vaciar"
            Case 22 : Text = "De"
            Case 23 : Text = "hasta"
            Case 24 : Text = "Cantidad:"
            Case 25 : Text = "Styles disponibles:"
            Case 26 : Text = "Error: No existe un IxbeRa style. Por favor instale IxbeRa de nuevo."
            Case 27 : Text = "Desea guardar los cambios?"
            Case 28 : Text = "Error: Por favor, introduzca un número correcto de los tactos."
            Case 29 : Text = "Error: Es necesario seleccionar el substyle del primero tacto."
            Case 30 : Text = "Error: No han establecidio ningún orden / repetición."
            Case 31 : Text = "Error: Por favor, introduzca un nombre de un acorde (compás: "
            Case 32 : Text = "Error: El acorde siguiente no es conocido: "
            ' Entries 33, 34 and 82 use "compás" for bar, so the split message reads "Error:
            ' Compás 5 debe ser dividido por 1, 2, 4 o 8."
            Case 33 : Text = "Compás"
            Case 34 : Text = "Error: Compás "
            Case 35 : Text = " debe ser dividido por 1, 2, 4 o 8."
            Case 36 : Text = " debe ser dividido por 1, 2, 3 o 6."
            Case 37 : Text = "Error: Por favor, revise a sus entradas de repetición ("
            Case 38 : Text = "Desea guardar los cambios?"
            Case 39 : Text = "En este Arrangement no se utiliza ningún style."
            Case 40 : Text = " / Cantidad: "
            Case 41 : Text = "Styles disponsibles"
            Case 42 : Text = "Instrumentos"
            Case 43 : Text = "Cerrar"
            Case 44 : Text = "Usar style"
            Case 45 : Text = "Guardar"
            Case 46 : Text = "Instrumento estándar"
            Case 47 : Text = "Instrumento seleccionado"
            Case 48 : Text = "Nombre del style:"
            Case 49 : Text = "Descripción:"
            Case 50 : Text = "Instrumentos:"
            Case 51 : Text = "No han establecido un style. Por favor, elige un style para su arrangement."
            Case 52 : Text = "Comprobar si hay actualizaciones"
            Case 53 : Text = "Eleminar área de substyle..."
            Case 54 : Text = "Por favor, seleccione el área de compases cuyos substyles asignados deben eliminarse."
            Case 55 : Text = "Eliminar los substyles asignados desde el compás "
            Case 56 : Text = "hasta"
            Case 57 : Text = "Okay"
            Case 58 : Text = "Cancelar"
            Case 59 : Text = "Eliminar área de métrica..."
            Case 60 : Text = "Por favor, seleccione el área de compases cuya métrica asignada debe eliminarse."
            Case 61 : Text = "Eliminar la métrica asignada desde el compás"
            Case 62 : Text = "Eliminar substyle"
            Case 63 : Text = "Eliminar área de substyle..."
            Case 64 : Text = "Establecer métrica"
            Case 65 : Text = "Eliminar métrica"
            Case 66 : Text = "Eliminar área de métrica..."
            Case 67 : Text = "Error: Este style no se puede usar para este arreglo. La métrica del compás nº "
            Case 68 : Text = " no es compatible con el style seleccionado. Por favor, cambie la métrica del compás o de los compases correspondientes o seleccione otro style. El arreglo se reproducirá hasta este compás."

            Case 69 : Text = "Los acordes introducidos están en:"
            Case 70 : Text = "Instrumentos más comunes:"
            ' Spanish uses solfège names with "b" for flat and "#" for sharp. The list still has
            ' 21 '*'-separated parts with "Do (sonido real)" at index 8, aligned with the other
            ' languages.
            Case 71 : Text = "Fab*Dob*Solb*Reb*Lab*Mib*Sib*Fa*Do (sonido real)*Sol*Re*La*Mi*Si*Fa#*Do#*Sol#*Re#*La#*Mi#*Si#"
            Case 72 : Text = "Piano, guitarra, bajo, cuerdas, flauta, trombón, trompeta en do, oboe"
            Case 73 : Text = "Clarinete en sib, saxo tenor, saxo soprano, trompeta en sib"
            Case 74 : Text = "Saxo alto, saxo barítono, clarinete alto, tuba en mib"
            Case 75 : Text = "Trompa, corno inglés"
            Case 76 : Text = "Transponer"
            Case 77 : Text = "Mostrar los acordes en:"
            Case 78 : Text = "Reproducir los acordes en:"
            Case 79 : Text = "Ajustes de entrada"
            Case 80 : Text = "Ajustes de salida"
            Case 81 : Text = "Error: El acorde siguiente no se puede transponer: "
            Case 82 : Text = " (compás nº "
            Case 83 : Text = ") Por favor, asegúrese de que el acorde introducido es correcto y de que su transposición no tiene demasiadas alteraciones."
            Case 84 : Text = "Error: El acorde siguiente no se puede transponer para la reproducción: "
            Case 85 : Text = "Info: El arreglo que va a abrir usa un style que no está instalado en este ordenador. Por favor, seleccione otro style para este arreglo o instale ese style."
            Case 86 : Text = "Error: El substyle seleccionado no existe en el style seleccionado. Por favor, seleccione otro substyle en el compás nº "

            ' Entries 90 to 93 have no trailing space in Spanish, unlike the German 91 and 92.
            Case 90 : Text = "Compositor:"
            Case 91 : Text = "Arreglista:"
            Case 92 : Text = "Instrumento:"
            Case 93 : Text = "Copyright:"
            Case 94 : Text = "Deje vacíos los campos de arriba que no desee imprimir."
            Case 95 : Text = "Compases por línea: "
            Case 96 : Text = "Imprimir el título"
            Case 97 : Text = "Imprimir la lista de repeticiones"
            Case 98 : Text = "Imprimir los números de compás"
            Case 99 : Text = "Imprimir el tempo"
            Case 100 : Text = "Imprimir los números de página"
            Case 101 : Text = "Imprimir"
            Case 102 : Text = "Vista previa"
            Case 103 : Text = "Cerrar"
            Case 104 : Text = "Página "
            Case 105 : Text = "Del compás "
            Case 106 : Text = " al "
            ' "Del compás " + 3 + " al " + 6 + ". Veces: " + 4 gives "Del compás 3 al 6. Veces:
            ' 4".
            Case 107 : Text = ". Veces: "

            Case 108 : Text = "Fondo de los compases:"
            Case 109 : Text = "Texto de los compases:"
            Case 110 : Text = "Otro texto:"

            ' Cases 87 to 89 sit after 110 here, but Select Case matches by value, so their
            ' position in the list has no effect on lookup.
            Case 87 : Text = "Por favor, introduzca el número de serie que ha recibido (con guiones):"
            Case 88 : Text = "El número de serie introducido no es correcto. Por favor, compruebe su entrada."
            Case 89 : Text = "Gracias. Ahora puede usar IxbeRa 2"

            ' As in the other languages, this opens a bracket that entry 112 closes after the
            ' appended digits.
            Case 111 : Text = "Info: Hay una nueva actualización de IxbeRa disponible (v 2."
            Case 112 : Text = "). ¿Desea descargarla e instalarla ahora?"
            Case 113 : Text = "Configuración"
            Case 114 : Text = "Error: El substyle del primer compás no se puede eliminar."
            Case 115 : Text = "Error: Por favor, introduzca números de compás correctos."
            Case 116 : Text = "Error: El compás (métrica) del primer compás no se puede eliminar."
            Case 117 : Text = "Error: Antes de un marcador de posición debe haber al menos un acorde en el mismo compás. Compás nº "
            Case 118 : Text = "Info: En la versión de demostración solo se reproducen/imprimen los primeros seis compases."
            Case 119 : Text = "Error: Por favor, introduzca al menos un acorde."

            Case 120 : Text = "Eliminar compás"
            Case 121 : Text = "Eliminar área de compases..."
            Case 122 : Text = "Agregar compás(es) antes..."
            Case 123 : Text = "Agregar compás(es) después..."
            Case 124 : Text = "Error: Este compás no se puede eliminar."

            Case 125 : Text = "Por favor, seleccione el área de compases que desea eliminar."
            Case 126 : Text = "Eliminar todos los compases desde el compás"
            Case 127 : Text = "Número de compases que desea agregar:"
            ' This has the same fixed limit of 1000 as the other languages' texts for ID 128.
            Case 128 : Text = "Error: El número máximo de compases de un arreglo es 1000."
            Case 129 : Text = "Error: Por favor, introduzca un número correcto."
        End Select
        Return Text
    End Function
    ''' <summary>
    ''' Returns the French text for ID, or an empty text when no case matches.
    ''' </summary>
    Public Function FRENCH(ByVal ID As Integer) As String
        ' FRENCH follows the same rule: "" stays as the result for any ID without a case.
        Dim Text As String = ""
        Select Case ID
            Case 0 : Text = "Nouveau"
            Case 1 : Text = "Ouvrir"
            Case 2 : Text = "Enregistrer"
            Case 3 : Text = "Enregistrer sous"
            ' French is the only language with its own word for ID 4 rather than "Play".
            Case 4 : Text = "Lecture"
            Case 5 : Text = "Arrêt"
            Case 6 : Text = "Exporter MIDI"
            Case 7 : Text = "Aide"
            Case 8 : Text = "Info"
            Case 9 : Text = "Site web"
            Case 10 : Text = "Infos de l'arrangement"
            ' French texts put a space before a colon, so labels end in " :" and appendable parts
            ' end in " : ".
            Case 11 : Text = "Titre :"
            Case 12 : Text = "Décompte d'une mesure"
            Case 13 : Text = "Swing"
            Case 14 : Text = "Tempo :"
            Case 15 : Text = "Mesures :"
            Case 16 : Text = "Style :"
            Case 17 : Text = "Ouvrir le Stylemanager"
            Case 18 : Text = "Ordre / Reprises"
            Case 19 : Text = "Ajouter"
            Case 20 : Text = "Retirer"
            Case 21 : Text = "Vider"
            Case 22 : Text = "De"
            Case 23 : Text = "à"
            Case 24 : Text = "Fois :"
            Case 25 : Text = "Styles disponibles :"
            Case 26 : Text = "Erreur : Aucun style IxbeRa n'est disponible. Veuillez réinstaller IxbeRa."
            Case 27 : Text = "Voulez-vous enregistrer les modifications ?"
            Case 28 : Text = "Erreur : Veuillez saisir un nombre de mesures correct."
            Case 29 : Text = "Erreur : Vous devez choisir un substyle pour la première mesure. Cliquez pour cela sur le petit rectangle en haut à droite de la mesure 1 et choisissez un substyle, p. ex. 'Style A'"
            Case 30 : Text = "Erreur : Vous n'avez pas encore saisi d'ordre / de reprise."
            Case 31 : Text = "Erreur : Veuillez saisir un nom d'accord (mesure : "
            Case 32 : Text = "Erreur : L'accord suivant est inconnu : "
            Case 33 : Text = "mesure"
            ' French split message: "Erreur : La mesure " + "5" + " doit être divisée par 1, 2, 4
            ' ou 8." reads "Erreur : La mesure 5 doit être divisée par 1, 2, 4 ou 8."
            Case 34 : Text = "Erreur : La mesure "
            Case 35 : Text = " doit être divisée par 1, 2, 4 ou 8."
            Case 36 : Text = " doit être divisée par 1, 2, 3 ou 6."
            Case 37 : Text = "Erreur : Veuillez vérifier vos reprises ("
            Case 38 : Text = "Voulez-vous enregistrer les modifications ?"
            Case 39 : Text = "Aucun style n'est utilisé dans cet arrangement."
            ' Built like the other languages: " / " in front, and a space after the colon for the
            ' count.
            Case 40 : Text = " / Fois : "
            Case 41 : Text = "Styles disponibles"
            Case 42 : Text = "Instruments"
            Case 43 : Text = "Fermer"
            Case 44 : Text = "Utiliser le style"
            Case 45 : Text = "Enregistrer"
            Case 46 : Text = "Instrument par défaut"
            Case 47 : Text = "Instrument choisi"
            Case 48 : Text = "Nom du style :"
            Case 49 : Text = "Description :"
            Case 50 : Text = "Instruments :"
            Case 51 : Text = "Vous n'avez pas encore choisi de style. Veuillez d'abord choisir le style de votre arrangement."
            Case 52 : Text = "Rechercher des mises à jour"
            Case 53 : Text = "Effacer les substyles d'une plage..."
            Case 54 : Text = "Veuillez choisir la plage de mesures dont les substyles doivent être effacés."
            Case 55 : Text = "Effacer les substyles de la mesure "
            Case 56 : Text = "à la mesure"
            ' French uses "OK" where the other three languages return "Okay" for ID 57.
            Case 57 : Text = "OK"
            Case 58 : Text = "Annuler"
            Case 59 : Text = "Effacer les métriques d'une plage..."
            Case 60 : Text = "Veuillez choisir la plage de mesures dont la métrique doit être effacée."
            Case 61 : Text = "Effacer la métrique de la mesure"
            Case 62 : Text = "Effacer le substyle"
            Case 63 : Text = "Effacer les substyles d'une plage..."
            Case 64 : Text = "Choisir la métrique"
            Case 65 : Text = "Effacer la métrique"
            Case 66 : Text = "Effacer les métriques d'une plage..."
            Case 67 : Text = "Erreur : Ce style ne peut pas être utilisé pour cet arrangement. La métrique de la mesure nº "
            Case 68 : Text = " n'est pas prise en charge par le style choisi. Veuillez changer la métrique de la ou des mesures concernées ou choisir un autre style. L'arrangement sera joué jusqu'à cette mesure."

            Case 69 : Text = "Les accords saisis sont en :"
            Case 70 : Text = "Instruments les plus courants :"
            ' Same 21 '*'-separated keys in the same fifths order as the German and English entries.
            Case 71 : Text = "Fab*Dob*Solb*Réb*Lab*Mib*Sib*Fa*Do (son réel)*Sol*Ré*La*Mi*Si*Fa#*Do#*Sol#*Ré#*La#*Mi#*Si#"
            Case 72 : Text = "Piano, guitare, basse, cordes, flûte, trombone, trompette en ut, hautbois"
            Case 73 : Text = "Clarinette en sib, sax ténor, sax soprano, trompette en sib"
            Case 74 : Text = "Sax alto, sax baryton, clarinette alto, tuba en mib"
            Case 75 : Text = "Cor, cor anglais"
            Case 76 : Text = "Transposer"
            Case 77 : Text = "Afficher les accords en :"
            Case 78 : Text = "Jouer les accords en :"
            Case 79 : Text = "Réglages d'entrée"
            Case 80 : Text = "Réglages de sortie"
            Case 81 : Text = "Erreur : L'accord suivant ne peut pas être transposé : "
            ' This opens the bracket that entry 83 closes with its leading ")", after the caller
            ' appends the bar number.
            Case 82 : Text = " (mesure nº "
            Case 83 : Text = ") Veuillez vérifier que l'accord saisi est correct et que sa transposition n'a pas trop d'altérations."
            Case 84 : Text = "Erreur : L'accord suivant ne peut pas être transposé pour la lecture : "
            Case 85 : Text = "Info : L'arrangement que vous ouvrez utilise un style qui n'est pas installé sur cet ordinateur. Veuillez choisir un autre style pour cet arrangement ou installer ce style."
            Case 86 : Text = "Erreur : Le substyle choisi n'existe pas dans le style choisi. Veuillez choisir un autre substyle à la mesure nº "

            ' French has entries 87 to 89 in ascending order, while SPANISH lists them after 110.
            ' Both are found by value.
            Case 87 : Text = "Veuillez saisir le numéro de série que vous avez reçu (avec les tirets) :"
            Case 88 : Text = "Le numéro de série saisi n'est pas correct. Veuillez vérifier votre saisie."
            Case 89 : Text = "Merci. Vous pouvez maintenant utiliser IxbeRa 2"

            Case 90 : Text = "Compositeur :"
            Case 91 : Text = "Arrangeur :"
            Case 92 : Text = "Instrument :"
            Case 93 : Text = "Copyright :"
            Case 94 : Text = "Laissez simplement vides les champs ci-dessus que vous ne voulez pas imprimer."
            Case 95 : Text = "Mesures par ligne : "
            Case 96 : Text = "Imprimer le titre"
            Case 97 : Text = "Imprimer la liste des reprises"
            Case 98 : Text = "Imprimer les numéros de mesure"
            Case 99 : Text = "Imprimer le tempo"
            Case 100 : Text = "Imprimer les numéros de page"
            Case 101 : Text = "Imprimer"
            Case 102 : Text = "Aperçu"
            Case 103 : Text = "Fermer"
            Case 104 : Text = "Page "
            Case 105 : Text = "De la mesure "
            Case 106 : Text = " à "
            ' "De la mesure " + 3 + " à " + 6 + ". Fois : " + 4 gives "De la mesure 3 à 6. Fois :
            ' 4".
            Case 107 : Text = ". Fois : "

            Case 108 : Text = "Fond des mesures :"
            Case 109 : Text = "Texte des mesures :"
            Case 110 : Text = "Autre texte :"

            ' This ends inside an open bracket, like entry 111 in the other languages, and is
            ' completed by the digits and entry 112.
            Case 111 : Text = "Info : Une nouvelle mise à jour d'IxbeRa est disponible (v 2."
            Case 112 : Text = "). Voulez-vous la télécharger et l'installer maintenant ?"
            Case 113 : Text = "Réglages"

            Case 114 : Text = "Erreur : Le substyle de la première mesure ne peut pas être effacé."
            Case 115 : Text = "Erreur : Veuillez saisir des numéros de mesure corrects."
            Case 116 : Text = "Erreur : La métrique de la première mesure ne peut pas être effacée."
            ' This ends with "Mesure nº " and a space, so the caller appends only the bar number.
            Case 117 : Text = "Erreur : Il doit y avoir au moins un accord avant un signe de répétition dans la même mesure. Mesure nº "
            Case 118 : Text = "Info : Dans la version de démonstration, seules les six premières mesures sont jouées/imprimées."
            Case 119 : Text = "Erreur : Veuillez saisir au moins un accord."

            Case 120 : Text = "Supprimer la mesure"
            Case 121 : Text = "Supprimer une plage de mesures..."
            Case 122 : Text = "Insérer des mesures avant..."
            Case 123 : Text = "Insérer des mesures après..."
            Case 124 : Text = "Erreur : Cette mesure ne peut pas être supprimée."

            Case 125 : Text = "Veuillez choisir la plage des mesures à supprimer."
            Case 126 : Text = "Supprimer toutes les mesures de la mesure"
            Case 127 : Text = "Nombre de mesures à insérer :"
            ' The 1000 here is wording inside the French text only. The same number appears
            ' separately in each language's text for ID 128.
            Case 128 : Text = "Erreur : Un arrangement compte au plus 1000 mesures."
            Case 129 : Text = "Erreur : Veuillez saisir un nombre correct."
        End Select
        ' Whatever case matched, or none, the value returned is a literal or the starting "",
        ' never Nothing.
        Return Text
    End Function
End Module
