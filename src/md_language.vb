''' <summary>
''' Maps numeric phrase IDs to on-screen texts. An ID means the same phrase in all three language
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
        ' Language codes are 0 for German, 1 for English and 2 for Spanish. Any other value
        ' matches no branch and the function returns an empty text.
        If frm_main.AktuelleSprache = 0 Then
            a = GERMAN(WortID)
        ElseIf frm_main.AktuelleSprache = 1 Then
            a = ENGLISH(WortID)
        ElseIf frm_main.AktuelleSprache = 2 Then
            a = SPANISH(WortID)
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
            Case 44 : DateiName = "Speichern"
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
    ''' Returns the English text for ID, or an empty text when no case matches. This is the only one
    ''' of the three functions with every ID from 0 to 129.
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

            ' Entries 87 to 89 exist only in ENGLISH. GERMAN and SPANISH return an empty text for
            ' these IDs.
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
    ''' Returns the Spanish text for ID, or an empty text when no case matches. This function has no
    ''' cases for IDs 87 to 89 or for 111 to 129, so those come back empty in Spanish.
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
            Case 32 : DateiName = "Error: El acorde siguiente no es conocido:"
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
            Case 44 : DateiName = "Guardar"
            Case 45 : DateiName = "Guardar"
            Case 46 : DateiName = "Instrumento estándar"
            Case 47 : DateiName = "Instrumento seleccionado"
            Case 48 : DateiName = "Nombre del style:"
            Case 49 : DateiName = "Descripción:"
            Case 50 : DateiName = "Instrumentos:"
            Case 51 : DateiName = "No han establecido un style. Por favor, elige un style para su arrangement."
            Case 52 : DateiName = "Comprobar si hay actualizaciones"
            Case 53 : DateiName = "Eleminar área de substyle..."
            Case 54 : DateiName = "Bitte wählen Sie den Taktbereich aus, bei dem der zugewiesene Substyle gelöscht werden soll."
            Case 55 : DateiName = "Substyles Löschen von Takt "
            Case 56 : DateiName = "hasta"
            Case 57 : DateiName = "Okay"
            Case 58 : DateiName = "Abbrechen"
            Case 59 : DateiName = "Taktartenbereich löschen..."
            Case 60 : DateiName = "Bitte wählen Sie den Taktbereich aus, bei dem die zugewiesenen Taktart gelöscht werden soll."
            Case 61 : DateiName = "Taktarten Löschen von Takt"
            Case 62 : DateiName = "Substyle Löschen"
            Case 63 : DateiName = "Substylebereich löschen..."
            Case 64 : DateiName = "Taktart Festlegen"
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
            Case 83 : DateiName = ") Bitte stellen Sie sicher, dass der eingegebene Akkord korrekt ist und dass seine Transponierung nicht zu viele Vorzeichen besitzt."
            Case 84 : DateiName = "Fehler: Der folgende Akkord kann für die Wiedergabe nicht transponiert werden: "
            Case 85 : DateiName = "Info: Das Arrangement, welches Sie öffnen wollen, verwendet einen Style, der nicht auf diesem Computer installiert ist. Bitte wählen Sie für dieses Arrangement einen anderen Style aus."
            Case 86 : DateiName = "Fehler: Der gewählte Substyle ist nicht im gewählten Style enthalten. Bitte wählen Sie für den folgenden Takt einen neuen Substyle: "

            Case 90 : DateiName = "Komponist:"
            Case 91 : DateiName = "Arrangeur: "
            Case 92 : DateiName = "Instrument: "
            Case 93 : DateiName = "Copyright Hinweis:"
            Case 94 : DateiName = "Lassen Sie einfach die Felder leer, die nicht gedruckt werden sollen."
            Case 95 : DateiName = "Takte pro Zeile: "
            Case 96 : DateiName = "Titel drucken"
            Case 97 : DateiName = "Wiederholungen drucken"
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

        End Select
        Return DateiName
    End Function
End Module
