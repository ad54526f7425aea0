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
        ' The $ suffix makes a a String. It starts empty so that an unknown language code still
        ' returns "" rather than Nothing.
        Dim a$ = ""
        ' Language codes are 0 for German, 1 for English, 2 for Spanish and 3 for French. Any other
        ' value matches no branch and the function returns an empty text.
        If frm_main.AktuelleSprache = 0 Then
            a = GERMAN(WortID)
        ElseIf frm_main.AktuelleSprache = 1 Then
            a = ENGLISH(WortID)
        ElseIf frm_main.AktuelleSprache = 2 Then
            a = SPANISH(WortID)
        ElseIf frm_main.AktuelleSprache = 3 Then
            a = FRENCH(WortID)
        End If
        Return a
    End Function
    ''' <summary>
    ''' Returns the German text for ID, or an empty text when no case matches. The same applies to
    ''' negative IDs and IDs above 129.
    ''' </summary>
    Public Function GERMAN(ByVal ID As Integer) As String
        Dim DateiName As String = ""
        ' There is no Case Else, so DateiName stays "" for any ID without a case. The gap from 87
        ' to 89 is covered by the same rule.
        Select Case ID
            Case 0 : DateiName = "Neu"
            Case 1 : DateiName = "Öffnen"
            Case 2 : DateiName = "Speichern"
            Case 3 : DateiName = "Speichern Unter"
            Case 4 : DateiName = "Play"
            Case 5 : DateiName = "Stopp"
            ' Entries 27 and 38 carry the same text in every language. Each keeps its own ID, so
            ' changing one leaves the other as it is.
            Case 6 : DateiName = "MIDI Export"
            Case 7 : DateiName = "Hilfe"
            Case 8 : DateiName = "Info"
            Case 9 : DateiName = "Homepage"
            ' This text leaves a bracket open after "(bar: ". The caller has to append the bar
            ' number and the closing bracket itself. Entry 37 ends the same way.
            Case 10 : DateiName = "Arrangement Infos"
            Case 11 : DateiName = "Name:"
            Case 12 : DateiName = "Einen Takt vorzählen"
            ' Entries 34, 35 and 36 form one message as "Error: Bar " + bar number + tail. Either
            ' 35 or 36 is the tail, so the trailing space here and the leading space there keep
            ' the number apart from the words.
            Case 13 : DateiName = "Swing"
            ' This tail follows entry 34 and a bar number and lists divisors 1, 2, 4 and 8. Entry
            ' 36 is the alternative tail with 1, 2, 3 and 6.
            Case 14 : DateiName = "Tempo:"
            Case 15 : DateiName = "Anzahl Takte:"
            Case 16 : DateiName = "Style:"
            Case 17 : DateiName = "Stylemanager Öffnen"
            Case 18 : DateiName = "Reihenfolge / Wiederholungen"
            ' The leading space and slash let this text be appended directly after another value
            ' on the same line.
            Case 19 : DateiName = "Hinzuf."
            Case 20 : DateiName = "Entf."
            Case 21 : DateiName = "Leeren"
            Case 22 : DateiName = "Von"
            Case 23 : DateiName = "bis"
            Case 24 : DateiName = "Anzahl:"
            Case 25 : DateiName = "Verfügbare Styles:"
            Case 26 : DateiName = "Fehler: Es ist kein IxbeRa Style verfügbar. Bitte installieren Sie IxbeRa erneut."
            Case 27 : DateiName = "Wollen Sie die Änderungen speichern?"
            Case 28 : DateiName = "Fehler: Bitte geben Sie eine korrekte Taktzahl ein."
            Case 29 : DateiName = "Fehler: Sie müssen für den ersten Takt einen Substyle festlegen. Klicken Sie hierzu im Takt 1 auf das kleine Rechteck rechts oben und wählen Sie anschließend einen Substyle aus, z.B. 'Style A'"
            Case 30 : DateiName = "Fehler: Sie haben noch keine Reihenfolge/Wiederholung festgelegt."
            Case 31 : DateiName = "Fehler: Bitte geben Sie eine Akkordbezeichnung ein (Takt: "
            Case 32 : DateiName = "Fehler: Der folgende Akkord ist unbekannt: "
            Case 33 : DateiName = "Takt"
            Case 34 : DateiName = "Fehler: Takt "
            Case 35 : DateiName = " muss entweder durch 1, 2, 4 oder 8 geteilt werden."
            Case 36 : DateiName = " muss entweder durch 1, 2, 3 oder 6 geteilt werden."
            Case 37 : DateiName = "Fehler: Bitte überprüfen Sie Ihre Wiederholungseinträge ("
            Case 38 : DateiName = "Wollen Sie die Änderungen speichern?"
            Case 39 : DateiName = "In diesem Arrangement wird kein Style verwendet."
            Case 40 : DateiName = " / Anzahl: "
            Case 41 : DateiName = "Verfügbare Styles"
            Case 42 : DateiName = "Instrumente"
            Case 43 : DateiName = "Schließen"
            Case 44 : DateiName = "Style verwenden"
            Case 45 : DateiName = "Speichern"
            ' Entries 67 and 68 make one message with a bar number between them. 67 ends and 68
            ' starts with a space for that number.
            Case 46 : DateiName = "Standart Instrument"
            Case 47 : DateiName = "Gewähltes Instrument"
            Case 48 : DateiName = "Style Name:"
            Case 49 : DateiName = "Beschreibung:"
            ' Twenty-one keys joined by '*', in fifths order from Fb to B#, so C sits ninth with
            ' eight flat keys before it and twelve sharp keys after it. ENGLISH uses the same
            ' count and order, so a given position names the same key in both languages.
            Case 50 : DateiName = "Instrumente:"
            ' Entries 72 to 75 group instruments by the key they sound in: concert C, then Bb,
            ' then Eb, then F (horn and English horn). This is the same order as the C, Bb, Eb and
            ' F keys in entry 71.
            Case 51 : DateiName = "Sie haben noch keinen Style festgelegt. Bitte wählen Sie zunächst einen Style für Ihr Arrangement aus."
            Case 52 : DateiName = "Auf Updates überprüfen"
            Case 53 : DateiName = "Substylebereich löschen..."
            Case 54 : DateiName = "Bitte wählen Sie den Taktbereich aus, bei dem der zugewiesene Substyle gelöscht werden soll."
            Case 55 : DateiName = "Substyles Löschen von Takt "
            Case 56 : DateiName = "bis"
            Case 57 : DateiName = "Okay"
            Case 58 : DateiName = "Abbrechen"
            Case 59 : DateiName = "Taktartenbereich löschen..."
            ' Entries 81 and 84 each start a message that goes on with the chord name, then 82, a
            ' bar number and 83. For example "...transposed: " + chord + " (bar no. " + 12 + ")
            ' Please make sure...". The bracket opened in 82 is closed by the leading ")" in 83.
            Case 60 : DateiName = "Bitte wählen Sie den Taktbereich aus, bei dem die zugewiesenen Taktart gelöscht werden soll."
            Case 61 : DateiName = "Taktarten Löschen von Takt"
            Case 62 : DateiName = "Substyle Löschen"
            Case 63 : DateiName = "Substylebereich löschen..."
            Case 64 : DateiName = "Taktart Festlegen"
            ' There are no cases for IDs 87 to 89 in this function, so in German those IDs come
            ' back as an empty text.
            Case 65 : DateiName = "Taktart Löschen"
            Case 66 : DateiName = "Taktartenbereich löschen..."
            Case 67 : DateiName = "Fehler: Der ausgewählte Style kann nicht für dieses Arrangement verwendet werden. Die Taktart in Takt Nr. "
            Case 68 : DateiName = " ist mit dem ausgewählten Style nicht kompatibel. Bitte ändern Sie entweder die Taktart in dem/den entsprechenden Takt(en) oder wählen Sie einen anderen Style für dieses Arrangement. Das Arrangement wird bis zu diesem Takt abgespielt."

            Case 69 : DateiName = "Die eingegebenen Akkorde sind in:"
            Case 70 : DateiName = "Die häufigsten Instrumente:"
            Case 71 : DateiName = "Fes*Ces*Ges*Des*As*Es*B*F*C (Klingend)*G*D*A*E*H*Fis*Cis*Gis*Dis*Ais*Eis*His"
            Case 72 : DateiName = "Klavier, Gitarre, Bass, Streicher, Flöte, Posaune, C-Trompete, Oboe"
            Case 73 : DateiName = "B-Klarinette, Tenor Sax, Sopran Sax, B-Trompete"
            Case 74 : DateiName = "Alt Sax, Bariton Sax, Alt Klarinette, Es-Tuba"
            Case 75 : DateiName = "Horn, English horn"
            Case 76 : DateiName = "Transponieren"
            Case 77 : DateiName = "Akkorde anzeigen in:"
            Case 78 : DateiName = "Akkorde abspielen in:"
            Case 79 : DateiName = "Eingabeeinstellungen"
            Case 80 : DateiName = "Ausgabeeinstellungen"
            Case 81 : DateiName = "Fehler: Der folgende Akkord kann nicht transponiert werden: "
            Case 82 : DateiName = " (Takt Nr. "
            ' Entries 105, 106 and 107 build one repeat line with values between them, e.g. "From
            ' bar " + 1 + " to " + 8 + ". Times: " + 2. The leading and trailing spaces separate
            ' the numbers.
            Case 83 : DateiName = ") Bitte stellen Sie sicher, dass der eingegebene Akkord korrekt ist und dass seine Transponierung nicht zu viele Vorzeichen besitzt."
            Case 84 : DateiName = "Fehler: Der folgende Akkord kann für die Wiedergabe nicht transponiert werden: "
            Case 85 : DateiName = "Info: Das Arrangement, welches Sie öffnen wollen, verwendet einen Style, der nicht auf diesem Computer installiert ist. Bitte wählen Sie für dieses Arrangement einen anderen Style aus."
            Case 86 : DateiName = "Fehler: Der gewählte Substyle ist nicht im gewählten Style enthalten. Bitte wählen Sie für den folgenden Takt einen neuen Substyle: "

            Case 90 : DateiName = "Komponist:"
            ' Entries 111 and 112 wrap a version value. For example 111 + "3" + 112 reads "(v
            ' 2.3). Would you like...". The fixed "2." means only the part after it is supplied.
            Case 91 : DateiName = "Arrangeur: "
            Case 92 : DateiName = "Instrument: "
            Case 93 : DateiName = "Copyright Hinweis:"
            Case 94 : DateiName = "Lassen Sie einfach die Felder leer, die nicht gedruckt werden sollen."
            Case 95 : DateiName = "Takte pro Zeile: "
            Case 96 : DateiName = "Titel drucken"
            Case 97 : DateiName = "Wiederholungen drucken"
            ' The six-bar figure is plain text here. Changing the demo length anywhere else leaves
            ' this message as it is.
            Case 98 : DateiName = "Taktzahlen drucken"
            Case 99 : DateiName = "Tempoinformation drucken"
            Case 100 : DateiName = "Seitenzahlen drucken"
            Case 101 : DateiName = "Drucken"
            Case 102 : DateiName = "Vorschau"
            Case 103 : DateiName = "Schließen"
            Case 104 : DateiName = "Seite "
            Case 105 : DateiName = "Von Takt "
            Case 106 : DateiName = " bis "
            Case 107 : DateiName = ". Anzahl: "

            Case 108 : DateiName = "Hintergrundfarbe Takt: "
            Case 109 : DateiName = "Textfarbe Takt:"
            Case 110 : DateiName = "Textfarbe anderer Text:"

            Case 111 : DateiName = "Es ist ein neues Update von IxbeRa verfügbar (v 2."
            Case 112 : DateiName = "). Wollen Sie dieses jetzt herunterladen und installieren?"
            Case 113 : DateiName = "Einstellungen"
            Case 114 : DateiName = "Fehler: Der Substyle des ersten Taktes kann nicht gelöscht werden."
            Case 115 : DateiName = "Fehler: Bitte geben Sie korrekte Taktzahlen ein."
            Case 116 : DateiName = "Fehler: Die Taktart des ersten Taktes kann nicht gelöscht werden."
            Case 117 : DateiName = "Fehler: Vor einem Platzhalter muss im gleichen Takt mindestens eine Akkordbezeichnung stehen. Takt Nr. "
            Case 118 : DateiName = "In der Demoversion werden nur die ersten 6 Takte abgespielt/gedruckt."
            Case 119 : DateiName = "Bitte geben Sie mindestens einen Akkord ein."

            Case 120 : DateiName = "Takt löschen"
            Case 121 : DateiName = "Taktbereich löschen..."
            Case 122 : DateiName = "Takt(e) davor einfügen..."
            Case 123 : DateiName = "Takt(e) danach einfügen..."
            Case 124 : DateiName = "Fehler: Dieser Takt kann nicht gelöscht werden."

            Case 125 : DateiName = "Bitte wählen Sie den bereich aus, um die Takte zu löschen."
            Case 126 : DateiName = "Alle Takte von Takt "
            Case 127 : DateiName = "Anzahl an einzufügenden Takten:"
            Case 128 : DateiName = "Fehler: Die maximale Anzahl an Takten des Arrangements beträgt 1000."
            Case 129 : DateiName = "Fehler: Bitte geben Sie eine korrekte Zahl ein."
        End Select
        Return DateiName
    End Function


    ''' <summary>
    ''' Returns the English text for ID, or an empty text when no case matches. ENGLISH, SPANISH and
    ''' FRENCH have every ID from 0 to 129.
    ''' </summary>
    Public Function ENGLISH(ByVal ID As Integer) As String
        Dim DateiName As String = ""
        Select Case ID
            Case 0 : DateiName = "New"
            Case 1 : DateiName = "Open"
            Case 2 : DateiName = "Save"
            Case 3 : DateiName = "Save As"
            Case 4 : DateiName = "Play"
            Case 5 : DateiName = "Stop"
            Case 6 : DateiName = "Save MIDI"
            Case 7 : DateiName = "Help"
            Case 8 : DateiName = "Info"
            Case 9 : DateiName = "Homepage"
            Case 10 : DateiName = "Arrangement Infos"
            Case 11 : DateiName = "Name:"
            Case 12 : DateiName = "Pre-count one bar"
            Case 13 : DateiName = "Swing"
            Case 14 : DateiName = "Tempo:"
            Case 15 : DateiName = "Bars count:"
            Case 16 : DateiName = "Style:"
            Case 17 : DateiName = "Open Stylemanager"
            Case 18 : DateiName = "Repeat / Progressions"
            Case 19 : DateiName = "Add"
            Case 20 : DateiName = "Remove"
            Case 21 : DateiName = "Clear"
            Case 22 : DateiName = "From"
            Case 23 : DateiName = "to"
            Case 24 : DateiName = "Times:"
            Case 25 : DateiName = "Available Styles:"
            Case 26 : DateiName = "Error: There is no IxbeRa Style available. Please reinstall IxbeRa."
            Case 27 : DateiName = "Would you like to save changes?"
            Case 28 : DateiName = "Error: Please enter a correct bar number."
            Case 29 : DateiName = "Error: You must select a substyle for the first bar. To do this, click on the small rectangle in the top-right corner of bar 1 and select a Substyle, eg 'Style A'"
            Case 30 : DateiName = "Error: You have not entered a repeat/progression yet."
            Case 31 : DateiName = "Error: Please enter a chord name (bar: "
            Case 32 : DateiName = "Error: The following chord is unknown: "
            Case 33 : DateiName = "bar"
            Case 34 : DateiName = "Error: Bar "
            Case 35 : DateiName = " must be split by 1, 2, 4 or 8."
            Case 36 : DateiName = " must be split by 1, 2, 3 or 6."
            Case 37 : DateiName = "Error: Please check your repeat entries ("
            Case 38 : DateiName = "Would you like to save changes?"
            Case 39 : DateiName = "There is no style used in this arrangement."
            Case 40 : DateiName = " / Times: "
            Case 41 : DateiName = "Available Styles"
            Case 42 : DateiName = "Instruments"
            Case 43 : DateiName = "Close"
            Case 44 : DateiName = "Use Style"
            Case 45 : DateiName = "Save"
            Case 46 : DateiName = "Default Instrument"
            Case 47 : DateiName = "Selected Instrument"
            Case 48 : DateiName = "Style name:"
            Case 49 : DateiName = "Description:"
            Case 50 : DateiName = "Instruments:"
            Case 51 : DateiName = "You have not selected a style yet. Please first select the style to be used in your arrangement."
            Case 52 : DateiName = "Check for updates"
            Case 53 : DateiName = "Clear substyle range..."
            Case 54 : DateiName = "Please select the range of bars where the assigned substyles shall be deleted."
            Case 55 : DateiName = "Delete assigned styles from bar "
            Case 56 : DateiName = "to bar"
            Case 57 : DateiName = "Okay"
            Case 58 : DateiName = "Cancel"
            Case 59 : DateiName = "Clear time range..."
            Case 60 : DateiName = "Please select the range of bars where the assigned time shall be deleted."
            Case 61 : DateiName = "Delete assigned time from bar"
            Case 62 : DateiName = "Clear Substyle"
            Case 63 : DateiName = "Clear Substyle Range..."
            Case 64 : DateiName = "Set Time"
            Case 65 : DateiName = "Clear Time"
            Case 66 : DateiName = "Clear Time Range..."
            Case 67 : DateiName = "Error: This style can not be used for this arrangement. The time in bar no. "
            Case 68 : DateiName = " is not compatible to the time supported by the selected style. Please change either the time of the corresponding bar(s) or select another style. The Arrangement will be played back until this bar."


            Case 69 : DateiName = "The chords you entered are transposing in:"
            Case 70 : DateiName = "Most common instruments:"
            ' Same 21 '*'-separated keys in the same fifths order as the German entry, so position
            ' 9 is C here too. Keep both lists aligned when editing either.
            Case 71 : DateiName = "Fb*Cb*Gb*Db*Ab*Eb*Bb*F*C (Concert C)*G*D*A*E*B*F#*C#*G#*D#*A#*E#*B#"
            Case 72 : DateiName = "Piano, guitar, bass, strings, flute, trombone, c-trumpet, oboe"
            Case 73 : DateiName = "Bb-clarinet, tenor sax, soprano sax, Bb-trumpet"
            Case 74 : DateiName = "alto sax, bariton sax, alto clarinet, Eb-tuba"
            Case 75 : DateiName = "French horn, English horn"
            Case 76 : DateiName = "Transpose"
            Case 77 : DateiName = "Show the chords in:"
            Case 78 : DateiName = "Playback the chords in:"
            Case 79 : DateiName = "Input Settings"
            Case 80 : DateiName = "Output Settings"
            Case 81 : DateiName = "Error: The following chord can not be transposed: "
            Case 82 : DateiName = " (bar no. "
            Case 83 : DateiName = ") Please make sure that the chord you entered is correct and that its transposition doesn't contain to many accidentals."
            Case 84 : DateiName = "Error: The following chord can not be transposed for playback: "

            Case 85 : DateiName = "Info: The arrangement you are going to open uses a style which is not installed on this computer. Please select a new style for this arrangement or install the corresponding style."
            Case 86 : DateiName = "Error: The selected substyle is not available in the selected style. Please re-select  another substyle at bar no. "

            ' GERMAN has no entries 87 to 89 and returns an empty text for these IDs.
            Case 87 : DateiName = "Please enter the serial number you have recieved (incl. hyphens):"
            Case 88 : DateiName = "The serial number you entered is not correct. Please check your input."
            Case 89 : DateiName = "Thank you. Now you can use IxbeRa 2"

            Case 90 : DateiName = "Composer name:"
            Case 91 : DateiName = "Arranger name:"
            Case 92 : DateiName = "Instrument name:"
            Case 93 : DateiName = "Copyright information:"
            Case 94 : DateiName = "Please just leave the fields above blank if you don't want to print its content."
            Case 95 : DateiName = "Bars per line: "
            Case 96 : DateiName = "Print title"
            Case 97 : DateiName = "Print repeat/progression list"
            Case 98 : DateiName = "Print bar numbers"
            Case 99 : DateiName = "Print tempo information"
            Case 100 : DateiName = "Print page numbers"
            Case 101 : DateiName = "Print"
            Case 102 : DateiName = "Preview"
            Case 103 : DateiName = "Close"
            Case 104 : DateiName = "Page "
            Case 105 : DateiName = "From bar "
            Case 106 : DateiName = " to "
            Case 107 : DateiName = ". Times: "

            Case 108 : DateiName = "Backcolor bar:"
            Case 109 : DateiName = "Textcolor bar:"
            Case 110 : DateiName = "Color other text:"

            Case 111 : DateiName = "Info: Theres a new update of IxbeRa available (v 2."
            Case 112 : DateiName = "). Would you like to download and install it now?"
            Case 113 : DateiName = "Settings"

            Case 114 : DateiName = "Error: The substyle of the first bar can not be deleted."
            Case 115 : DateiName = "Error: Please enter correct bar numbers."
            Case 116 : DateiName = "Error: The time of the first bar can not be deleted."
            Case 117 : DateiName = "Error: There must be at least one chord name before a place holder in the same bar. Bar no. "
            ' The six-bar figure is fixed wording, like the matching German entry 118.
            Case 118 : DateiName = "Info: In the demo version, only the first six bars will pe played back/printed."
            Case 119 : DateiName = "Error: Please enter at least one chord."

            Case 120 : DateiName = "Delete bar"
            Case 121 : DateiName = "Delete bar range..."
            Case 122 : DateiName = "Add bar(s) before..."
            Case 123 : DateiName = "Add bar(s) behind..."
            Case 124 : DateiName = "Error: This bar can not be deleted."

            Case 125 : DateiName = "Please select the range of bars to be deleted."
            Case 126 : DateiName = "Delete all bars from bar"
            Case 127 : DateiName = "Number of bars you want to insert:"
            ' The 1000 is fixed wording, like the matching German entry 128. Both texts need
            ' editing if the bar limit changes.
            Case 128 : DateiName = "Error: The maximum number of bars of this arrangement is 1000."
            Case 129 : DateiName = "Error: Please enter a correct number."
        End Select
        Return DateiName
    End Function
    ''' <summary>
    ''' Returns the Spanish text for ID, or an empty text when no case matches.
    ''' </summary>
    Public Function SPANISH(ByVal ID As Integer) As String
        Dim DateiName As String = ""
        ' There is no Case Else here either, so unmatched IDs fall through with DateiName left as
        ' "".
        Select Case ID
            Case 0 : DateiName = "Nuevo"
            Case 1 : DateiName = "Abrir"
            Case 2 : DateiName = "Guardar"
            Case 3 : DateiName = "Guardar Como"
            Case 4 : DateiName = "Play"
            Case 5 : DateiName = "Stop"
            Case 6 : DateiName = "Guardar MIDI"
            Case 7 : DateiName = "Ayuda"
            Case 8 : DateiName = "Info"
            Case 9 : DateiName = "Homepage"
            Case 10 : DateiName = "Informaciones del arreglo"
            Case 11 : DateiName = "Título:"
            Case 12 : DateiName = "Pre-contar un tacto"
            Case 13 : DateiName = "Swing"
            Case 14 : DateiName = "Tempo:"
            Case 15 : DateiName = "Número de tactos:"
            Case 16 : DateiName = "Style:"
            Case 17 : DateiName = "Abrir Stylemanager"
            Case 18 : DateiName = "Orden / Repeticiones"
            Case 19 : DateiName = "Agregar"
            Case 20 : DateiName = "Remover"
            Case 21 : DateiName = "Vaciar"
            Case 22 : DateiName = "De"
            Case 23 : DateiName = "hasta"
            Case 24 : DateiName = "Cantidad:"
            Case 25 : DateiName = "Styles disponibles:"
            Case 26 : DateiName = "Error: No existe un IxbeRa style. Por favor instale IxbeRa de nuevo."
            Case 27 : DateiName = "Desea guardar los cambios?"
            Case 28 : DateiName = "Error: Por favor, introduzca un número correcto de los tactos."
            Case 29 : DateiName = "Error: Es necesario seleccionar el substyle del primero tacto."
            Case 30 : DateiName = "Error: No han establecidio ningún orden / repetición."
            Case 31 : DateiName = "Error: Por favor, introduzca un nombre de un acorde (compás: "
            Case 32 : DateiName = "Error: El acorde siguiente no es conocido: "
            Case 33 : DateiName = "Compás"
            Case 34 : DateiName = "Error: Compás "
            Case 35 : DateiName = " debe ser dividido por 1, 2, 4 o 8."
            Case 36 : DateiName = " debe ser dividido por 1, 2, 3 o 6."
            Case 37 : DateiName = "Error: Por favor, revise a sus entradas de repetición ("
            Case 38 : DateiName = "Desea guardar los cambios?"
            Case 39 : DateiName = "En este Arrangement no se utiliza ningún style."
            Case 40 : DateiName = " / Cantidad: "
            Case 41 : DateiName = "Styles disponsibles"
            Case 42 : DateiName = "Instrumentos"
            Case 43 : DateiName = "Cerrar"
            Case 44 : DateiName = "Usar style"
            Case 45 : DateiName = "Guardar"
            Case 46 : DateiName = "Instrumento estándar"
            Case 47 : DateiName = "Instrumento seleccionado"
            Case 48 : DateiName = "Nombre del style:"
            Case 49 : DateiName = "Descripción:"
            Case 50 : DateiName = "Instrumentos:"
            Case 51 : DateiName = "No han establecido un style. Por favor, elige un style para su arrangement."
            Case 52 : DateiName = "Comprobar si hay actualizaciones"
            Case 53 : DateiName = "Eleminar área de substyle..."
            Case 54 : DateiName = "Por favor, seleccione el área de compases cuyos substyles asignados deben eliminarse."
            Case 55 : DateiName = "Eliminar los substyles asignados desde el compás "
            Case 56 : DateiName = "hasta"
            Case 57 : DateiName = "Okay"
            Case 58 : DateiName = "Cancelar"
            Case 59 : DateiName = "Eliminar área de métrica..."
            Case 60 : DateiName = "Por favor, seleccione el área de compases cuya métrica asignada debe eliminarse."
            Case 61 : DateiName = "Eliminar la métrica asignada desde el compás"
            Case 62 : DateiName = "Eliminar substyle"
            Case 63 : DateiName = "Eliminar área de substyle..."
            Case 64 : DateiName = "Establecer métrica"
            Case 65 : DateiName = "Eliminar métrica"
            Case 66 : DateiName = "Eliminar área de métrica..."
            Case 67 : DateiName = "Error: Este style no se puede usar para este arreglo. La métrica del compás nº "
            Case 68 : DateiName = " no es compatible con el style seleccionado. Por favor, cambie la métrica del compás o de los compases correspondientes o seleccione otro style. El arreglo se reproducirá hasta este compás."

            Case 69 : DateiName = "Los acordes introducidos están en:"
            Case 70 : DateiName = "Instrumentos más comunes:"
            Case 71 : DateiName = "Fab*Dob*Solb*Reb*Lab*Mib*Sib*Fa*Do (sonido real)*Sol*Re*La*Mi*Si*Fa#*Do#*Sol#*Re#*La#*Mi#*Si#"
            Case 72 : DateiName = "Piano, guitarra, bajo, cuerdas, flauta, trombón, trompeta en do, oboe"
            Case 73 : DateiName = "Clarinete en sib, saxo tenor, saxo soprano, trompeta en sib"
            Case 74 : DateiName = "Saxo alto, saxo barítono, clarinete alto, tuba en mib"
            Case 75 : DateiName = "Trompa, corno inglés"
            Case 76 : DateiName = "Transponer"
            Case 77 : DateiName = "Mostrar los acordes en:"
            Case 78 : DateiName = "Reproducir los acordes en:"
            Case 79 : DateiName = "Ajustes de entrada"
            Case 80 : DateiName = "Ajustes de salida"
            Case 81 : DateiName = "Error: El acorde siguiente no se puede transponer: "
            Case 82 : DateiName = " (compás nº "
            Case 83 : DateiName = ") Por favor, asegúrese de que el acorde introducido es correcto y de que su transposición no tiene demasiadas alteraciones."
            Case 84 : DateiName = "Error: El acorde siguiente no se puede transponer para la reproducción: "
            Case 85 : DateiName = "Info: El arreglo que va a abrir usa un style que no está instalado en este ordenador. Por favor, seleccione otro style para este arreglo o instale ese style."
            Case 86 : DateiName = "Error: El substyle seleccionado no existe en el style seleccionado. Por favor, seleccione otro substyle en el compás nº "

            Case 90 : DateiName = "Compositor:"
            Case 91 : DateiName = "Arreglista:"
            Case 92 : DateiName = "Instrumento:"
            Case 93 : DateiName = "Copyright:"
            Case 94 : DateiName = "Deje vacíos los campos de arriba que no desee imprimir."
            Case 95 : DateiName = "Compases por línea: "
            Case 96 : DateiName = "Imprimir el título"
            Case 97 : DateiName = "Imprimir la lista de repeticiones"
            Case 98 : DateiName = "Imprimir los números de compás"
            Case 99 : DateiName = "Imprimir el tempo"
            Case 100 : DateiName = "Imprimir los números de página"
            Case 101 : DateiName = "Imprimir"
            Case 102 : DateiName = "Vista previa"
            Case 103 : DateiName = "Cerrar"
            Case 104 : DateiName = "Página "
            Case 105 : DateiName = "Del compás "
            Case 106 : DateiName = " al "
            Case 107 : DateiName = ". Veces: "

            Case 108 : DateiName = "Fondo de los compases:"
            Case 109 : DateiName = "Texto de los compases:"
            Case 110 : DateiName = "Otro texto:"

            Case 87 : DateiName = "Por favor, introduzca el número de serie que ha recibido (con guiones):"
            Case 88 : DateiName = "El número de serie introducido no es correcto. Por favor, compruebe su entrada."
            Case 89 : DateiName = "Gracias. Ahora puede usar IxbeRa 2"

            Case 111 : DateiName = "Info: Hay una nueva actualización de IxbeRa disponible (v 2."
            Case 112 : DateiName = "). ¿Desea descargarla e instalarla ahora?"
            Case 113 : DateiName = "Configuración"
            Case 114 : DateiName = "Error: El substyle del primer compás no se puede eliminar."
            Case 115 : DateiName = "Error: Por favor, introduzca números de compás correctos."
            Case 116 : DateiName = "Error: El compás (métrica) del primer compás no se puede eliminar."
            Case 117 : DateiName = "Error: Antes de un marcador de posición debe haber al menos un acorde en el mismo compás. Compás nº "
            Case 118 : DateiName = "Info: En la versión de demostración solo se reproducen/imprimen los primeros seis compases."
            Case 119 : DateiName = "Error: Por favor, introduzca al menos un acorde."

            Case 120 : DateiName = "Eliminar compás"
            Case 121 : DateiName = "Eliminar área de compases..."
            Case 122 : DateiName = "Agregar compás(es) antes..."
            Case 123 : DateiName = "Agregar compás(es) después..."
            Case 124 : DateiName = "Error: Este compás no se puede eliminar."

            Case 125 : DateiName = "Por favor, seleccione el área de compases que desea eliminar."
            Case 126 : DateiName = "Eliminar todos los compases desde el compás"
            Case 127 : DateiName = "Número de compases que desea agregar:"
            Case 128 : DateiName = "Error: El número máximo de compases de un arreglo es 1000."
            Case 129 : DateiName = "Error: Por favor, introduzca un número correcto."
        End Select
        Return DateiName
    End Function
    ''' <summary>
    ''' Returns the French text for ID, or an empty text when no case matches.
    ''' </summary>
    Public Function FRENCH(ByVal ID As Integer) As String
        Dim DateiName As String = ""
        Select Case ID
            Case 0 : DateiName = "Nouveau"
            Case 1 : DateiName = "Ouvrir"
            Case 2 : DateiName = "Enregistrer"
            Case 3 : DateiName = "Enregistrer sous"
            Case 4 : DateiName = "Lecture"
            Case 5 : DateiName = "Arrêt"
            Case 6 : DateiName = "Exporter MIDI"
            Case 7 : DateiName = "Aide"
            Case 8 : DateiName = "Info"
            Case 9 : DateiName = "Site web"
            Case 10 : DateiName = "Infos de l'arrangement"
            Case 11 : DateiName = "Titre :"
            Case 12 : DateiName = "Décompte d'une mesure"
            Case 13 : DateiName = "Swing"
            Case 14 : DateiName = "Tempo :"
            Case 15 : DateiName = "Mesures :"
            Case 16 : DateiName = "Style :"
            Case 17 : DateiName = "Ouvrir le Stylemanager"
            Case 18 : DateiName = "Ordre / Reprises"
            Case 19 : DateiName = "Ajouter"
            Case 20 : DateiName = "Retirer"
            Case 21 : DateiName = "Vider"
            Case 22 : DateiName = "De"
            Case 23 : DateiName = "à"
            Case 24 : DateiName = "Fois :"
            Case 25 : DateiName = "Styles disponibles :"
            Case 26 : DateiName = "Erreur : Aucun style IxbeRa n'est disponible. Veuillez réinstaller IxbeRa."
            Case 27 : DateiName = "Voulez-vous enregistrer les modifications ?"
            Case 28 : DateiName = "Erreur : Veuillez saisir un nombre de mesures correct."
            Case 29 : DateiName = "Erreur : Vous devez choisir un substyle pour la première mesure. Cliquez pour cela sur le petit rectangle en haut à droite de la mesure 1 et choisissez un substyle, p. ex. 'Style A'"
            Case 30 : DateiName = "Erreur : Vous n'avez pas encore saisi d'ordre / de reprise."
            Case 31 : DateiName = "Erreur : Veuillez saisir un nom d'accord (mesure : "
            Case 32 : DateiName = "Erreur : L'accord suivant est inconnu : "
            Case 33 : DateiName = "mesure"
            Case 34 : DateiName = "Erreur : La mesure "
            Case 35 : DateiName = " doit être divisée par 1, 2, 4 ou 8."
            Case 36 : DateiName = " doit être divisée par 1, 2, 3 ou 6."
            Case 37 : DateiName = "Erreur : Veuillez vérifier vos reprises ("
            Case 38 : DateiName = "Voulez-vous enregistrer les modifications ?"
            Case 39 : DateiName = "Aucun style n'est utilisé dans cet arrangement."
            Case 40 : DateiName = " / Fois : "
            Case 41 : DateiName = "Styles disponibles"
            Case 42 : DateiName = "Instruments"
            Case 43 : DateiName = "Fermer"
            Case 44 : DateiName = "Utiliser le style"
            Case 45 : DateiName = "Enregistrer"
            Case 46 : DateiName = "Instrument par défaut"
            Case 47 : DateiName = "Instrument choisi"
            Case 48 : DateiName = "Nom du style :"
            Case 49 : DateiName = "Description :"
            Case 50 : DateiName = "Instruments :"
            Case 51 : DateiName = "Vous n'avez pas encore choisi de style. Veuillez d'abord choisir le style de votre arrangement."
            Case 52 : DateiName = "Rechercher des mises à jour"
            Case 53 : DateiName = "Effacer les substyles d'une plage..."
            Case 54 : DateiName = "Veuillez choisir la plage de mesures dont les substyles doivent être effacés."
            Case 55 : DateiName = "Effacer les substyles de la mesure "
            Case 56 : DateiName = "à la mesure"
            Case 57 : DateiName = "OK"
            Case 58 : DateiName = "Annuler"
            Case 59 : DateiName = "Effacer les métriques d'une plage..."
            Case 60 : DateiName = "Veuillez choisir la plage de mesures dont la métrique doit être effacée."
            Case 61 : DateiName = "Effacer la métrique de la mesure"
            Case 62 : DateiName = "Effacer le substyle"
            Case 63 : DateiName = "Effacer les substyles d'une plage..."
            Case 64 : DateiName = "Choisir la métrique"
            Case 65 : DateiName = "Effacer la métrique"
            Case 66 : DateiName = "Effacer les métriques d'une plage..."
            Case 67 : DateiName = "Erreur : Ce style ne peut pas être utilisé pour cet arrangement. La métrique de la mesure nº "
            Case 68 : DateiName = " n'est pas prise en charge par le style choisi. Veuillez changer la métrique de la ou des mesures concernées ou choisir un autre style. L'arrangement sera joué jusqu'à cette mesure."

            Case 69 : DateiName = "Les accords saisis sont en :"
            Case 70 : DateiName = "Instruments les plus courants :"
            ' Same 21 '*'-separated keys in the same fifths order as the German and English entries.
            Case 71 : DateiName = "Fab*Dob*Solb*Réb*Lab*Mib*Sib*Fa*Do (son réel)*Sol*Ré*La*Mi*Si*Fa#*Do#*Sol#*Ré#*La#*Mi#*Si#"
            Case 72 : DateiName = "Piano, guitare, basse, cordes, flûte, trombone, trompette en ut, hautbois"
            Case 73 : DateiName = "Clarinette en sib, sax ténor, sax soprano, trompette en sib"
            Case 74 : DateiName = "Sax alto, sax baryton, clarinette alto, tuba en mib"
            Case 75 : DateiName = "Cor, cor anglais"
            Case 76 : DateiName = "Transposer"
            Case 77 : DateiName = "Afficher les accords en :"
            Case 78 : DateiName = "Jouer les accords en :"
            Case 79 : DateiName = "Réglages d'entrée"
            Case 80 : DateiName = "Réglages de sortie"
            Case 81 : DateiName = "Erreur : L'accord suivant ne peut pas être transposé : "
            Case 82 : DateiName = " (mesure nº "
            Case 83 : DateiName = ") Veuillez vérifier que l'accord saisi est correct et que sa transposition n'a pas trop d'altérations."
            Case 84 : DateiName = "Erreur : L'accord suivant ne peut pas être transposé pour la lecture : "
            Case 85 : DateiName = "Info : L'arrangement que vous ouvrez utilise un style qui n'est pas installé sur cet ordinateur. Veuillez choisir un autre style pour cet arrangement ou installer ce style."
            Case 86 : DateiName = "Erreur : Le substyle choisi n'existe pas dans le style choisi. Veuillez choisir un autre substyle à la mesure nº "

            Case 87 : DateiName = "Veuillez saisir le numéro de série que vous avez reçu (avec les tirets) :"
            Case 88 : DateiName = "Le numéro de série saisi n'est pas correct. Veuillez vérifier votre saisie."
            Case 89 : DateiName = "Merci. Vous pouvez maintenant utiliser IxbeRa 2"

            Case 90 : DateiName = "Compositeur :"
            Case 91 : DateiName = "Arrangeur :"
            Case 92 : DateiName = "Instrument :"
            Case 93 : DateiName = "Copyright :"
            Case 94 : DateiName = "Laissez simplement vides les champs ci-dessus que vous ne voulez pas imprimer."
            Case 95 : DateiName = "Mesures par ligne : "
            Case 96 : DateiName = "Imprimer le titre"
            Case 97 : DateiName = "Imprimer la liste des reprises"
            Case 98 : DateiName = "Imprimer les numéros de mesure"
            Case 99 : DateiName = "Imprimer le tempo"
            Case 100 : DateiName = "Imprimer les numéros de page"
            Case 101 : DateiName = "Imprimer"
            Case 102 : DateiName = "Aperçu"
            Case 103 : DateiName = "Fermer"
            Case 104 : DateiName = "Page "
            Case 105 : DateiName = "De la mesure "
            Case 106 : DateiName = " à "
            Case 107 : DateiName = ". Fois : "

            Case 108 : DateiName = "Fond des mesures :"
            Case 109 : DateiName = "Texte des mesures :"
            Case 110 : DateiName = "Autre texte :"

            Case 111 : DateiName = "Info : Une nouvelle mise à jour d'IxbeRa est disponible (v 2."
            Case 112 : DateiName = "). Voulez-vous la télécharger et l'installer maintenant ?"
            Case 113 : DateiName = "Réglages"

            Case 114 : DateiName = "Erreur : Le substyle de la première mesure ne peut pas être effacé."
            Case 115 : DateiName = "Erreur : Veuillez saisir des numéros de mesure corrects."
            Case 116 : DateiName = "Erreur : La métrique de la première mesure ne peut pas être effacée."
            Case 117 : DateiName = "Erreur : Il doit y avoir au moins un accord avant un signe de répétition dans la même mesure. Mesure nº "
            Case 118 : DateiName = "Info : Dans la version de démonstration, seules les six premières mesures sont jouées/imprimées."
            Case 119 : DateiName = "Erreur : Veuillez saisir au moins un accord."

            Case 120 : DateiName = "Supprimer la mesure"
            Case 121 : DateiName = "Supprimer une plage de mesures..."
            Case 122 : DateiName = "Insérer des mesures avant..."
            Case 123 : DateiName = "Insérer des mesures après..."
            Case 124 : DateiName = "Erreur : Cette mesure ne peut pas être supprimée."

            Case 125 : DateiName = "Veuillez choisir la plage des mesures à supprimer."
            Case 126 : DateiName = "Supprimer toutes les mesures de la mesure"
            Case 127 : DateiName = "Nombre de mesures à insérer :"
            Case 128 : DateiName = "Erreur : Un arrangement compte au plus 1000 mesures."
            Case 129 : DateiName = "Erreur : Veuillez saisir un nombre correct."
        End Select
        Return DateiName
    End Function
End Module
