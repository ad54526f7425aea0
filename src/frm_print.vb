''' <summary>
''' Printing draws one page per PrintPage call. These three fields carry the position from one page
''' to the next, so BeginPrint resets them for each print or preview run, a print from the preview
''' window included.
''' </summary>
Public Class frm_print
    ''' <summary>
    ''' Zero-based index of the page being drawn. Page 0 gets the title block, and the printed page
    ''' number is this value plus 1.
    ''' </summary>
    Dim AktuelleSeite As Integer
    ''' <summary>
    ''' Index into frm_main.TaktFelder of the first bar for the next page. It is only set at a row
    ''' start, so it is always a multiple of the bars-per-line count.
    ''' </summary>
    Dim BarPos As Integer
    ''' <summary>
    ''' True when all bars are drawn but the repeat list did not fit, so the next page skips the bar
    ''' loop and draws only the list.
    ''' </summary>
    Dim Wiederholung As Boolean = False

    ''' <summary>
    ''' Sets half-inch margins (50 hundredths) and prints to the chosen printer. BeginPrint resets
    ''' the paging fields again before the first page.
    ''' </summary>
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        If PrintDialog1.ShowDialog() = Windows.Forms.DialogResult.OK Then
            Wiederholung = False
            AktuelleSeite = 0
            BarPos = 0

            PrintDocument1.DefaultPageSettings.Margins.Top = 50
            PrintDocument1.DefaultPageSettings.Margins.Right = 50
            PrintDocument1.DefaultPageSettings.Margins.Bottom = 50
            PrintDocument1.DefaultPageSettings.Margins.Left = 50

            PrintDocument1.DocumentName = "IxbeRa LeadSheet"

            ' The preview leaves its own controller on the shared document; printing sets the printer's.
            PrintDocument1.PrintController = New Printing.StandardPrintController
            PrintDocument1.Print()
        End If
    End Sub

    Private Sub PrintDocument1_BeginPrint(ByVal sender As Object, ByVal e As System.Drawing.Printing.PrintEventArgs) Handles PrintDocument1.BeginPrint
        Wiederholung = False
        AktuelleSeite = 0
        BarPos = 0
    End Sub

    ''' <summary>
    ''' Draws one page. The side header and page number go on every page, the title block only on
    ''' page 0, then rows of bars from BarPos until the cursor reaches 940. The repeat list follows
    ''' the last bar or moves to a page of its own.
    ''' </summary>
    Private Sub PrintDocument1_PrintPage(ByVal sender As System.Object, ByVal e As System.Drawing.Printing.PrintPageEventArgs) Handles PrintDocument1.PrintPage
        ' The page is drawn in hundredths of an inch. Mono's printer surface places text at the raw numbers as points
        ' and ignores PageScale, so there a printed page is drawn in points scaled by 0.72.
        If Not PrintDocument1.PrintController.IsPreview And Type.GetType("Mono.Runtime") IsNot Nothing Then e.Graphics.PageUnit = GraphicsUnit.Point : e.Graphics.ScaleTransform(0.72, 0.72)
        Dim kopfSchrift As New Font("Arial", 6)
        Dim schwarzerPinsel As Brush = Brushes.Black
        Dim Grafik As Graphics = e.Graphics
        Dim s_sz As SizeF

        Dim s_puffer_vv As Integer

        Dim s_pos_zl As Integer
        Dim s_breite_einer_spalte As Integer
        Dim s_puffer_v0 As Integer

        Dim s_start_y As Integer
        Dim s_pos_x As Integer

        Dim s_von_v, s_bis_v As Integer

        Dim s_i As Object
        Dim s_bb_v As Integer
        Dim s_lastitem As String
        Dim s_sf As New StringFormat

        Dim s_tay, s_a As Integer
        Dim s_abst As Integer

        Dim s_n As Integer

        Dim s_ta_extra As Integer

        Dim s_sf1 As New StringFormat
        Dim s_sf2 As New StringFormat
        Dim s_sf3 As StringFormat

        s_sf2.Alignment = StringAlignment.Center

        Dim SuchPos As Integer

        Dim s_titel As String

        s_titel = "IxbeRa LeadSheet"

        If chk_title.Checked = True Then
            s_titel = s_titel & " - " & frm_main.txt_name.Text.Trim
        End If

        ' Vertical text for the side header, drawn 300 above the margin height, e.g. at 700 for a
        ' 1000-high margin area.
        s_sf.FormatFlags = StringFormatFlags.DirectionVertical

        SuchPos = 300

        'Titel
        Grafik.DrawString(s_titel, kopfSchrift, schwarzerPinsel, e.PageSettings.PrintableArea.Left + 10, e.MarginBounds.Height - SuchPos, s_sf)

        'Headinfo
        Grafik.DrawString("http://www.leadsheet-music.example", kopfSchrift, schwarzerPinsel, e.PageSettings.PrintableArea.Left, e.MarginBounds.Height - SuchPos, s_sf)

        ' Running vertical cursor for the page. Each block below adds to it.
        s_puffer_vv = 100

        Dim seiten_zahlen_formatierung As New StringFormat
        seiten_zahlen_formatierung.Alignment = StringAlignment.Far

        If chk_pagenumbers.Checked = True Then
            Grafik.DrawString(md_language.Ü(104) & (AktuelleSeite + 1).ToString,
           New Font("Arial", 10), New SolidBrush(lbl_othertext.BackColor), New Rectangle(e.MarginBounds.X, CInt(s_puffer_vv - 10), CInt(e.PageBounds.Width - (e.MarginBounds.X * 2)), 50), seiten_zahlen_formatierung)
        End If

        'Titelaufbereitung!!!
        Dim schriftgroesse As Integer
        Dim textbreite As Single

        ' Starts at 27 and decrements before measuring, so the largest size tried is 26. It
        ' shrinks until the upper-case name fits the page width less both left margins, e.g. 850 -
        ' 100 = 750. An empty name stops at 26.
        schriftgroesse = 27
        Do
            schriftgroesse -= 1
            textbreite = Grafik.MeasureString(frm_main.txt_name.Text.Trim.ToUpper, New Font("Arial Black", schriftgroesse)).Width
        Loop While (textbreite > e.PageBounds.Width - e.MarginBounds.X * 2)

        ' On page 0 the title pushes the cursor down 170, or 40 without it. Later pages get
        ' neither.
        If chk_title.Checked = True And AktuelleSeite = 0 Then
            Grafik.DrawString(frm_main.txt_name.Text.Trim.ToUpper, New Font("Arial Black", schriftgroesse), New SolidBrush(lbl_othertext.BackColor), New Rectangle(e.MarginBounds.X, CInt(s_puffer_vv), e.PageBounds.Width - (e.MarginBounds.X * 2), 50), s_sf2)
            s_puffer_vv = s_puffer_vv + 170
        ElseIf AktuelleSeite = 0 Then
            s_puffer_vv = s_puffer_vv + 40
        End If

        ' s_sf2 was centred for the title. From here it right-aligns composer and arranger.
        s_sf2.Alignment = StringAlignment.Far

        ' Instrument sits left on the same row as the composer. Tempo sits 20 lower, on the
        ' arranger's row.
        If txt_instrument.Text <> "" And AktuelleSeite = 0 Then
            s_sf1.Alignment = StringAlignment.Near
            Grafik.DrawString(txt_instrument.Text.Trim, New Font("Arial", 10), New SolidBrush(lbl_othertext.BackColor), New Rectangle(e.MarginBounds.X, CInt(s_puffer_vv), CInt(e.PageBounds.Width - (e.MarginBounds.X * 2)), 50), s_sf1)
        End If

        If chk_tempo.Checked = True And AktuelleSeite = 0 Then
            s_sf1.Alignment = StringAlignment.Near
            Grafik.DrawString("Tempo: " & frm_main.txt_tempo.Text.Trim & " Bpm", New Font("Arial", 10), New SolidBrush(lbl_othertext.BackColor), New Rectangle(e.MarginBounds.X, CInt(s_puffer_vv + 20), CInt(e.PageBounds.Width - (e.MarginBounds.X * 2)), 50), s_sf1)
        End If

        If txt_composer.Text <> "" And AktuelleSeite = 0 Then
            Grafik.DrawString("Music by " & txt_composer.Text.Trim.ToUpper, New Font("Arial Black", 10), New SolidBrush(lbl_othertext.BackColor), New Rectangle(e.MarginBounds.X, CInt(s_puffer_vv), CInt(e.PageBounds.Width - (e.MarginBounds.X * 2)), 50), s_sf2)
        End If

        ' The two 20-step advances run on every page, so with title the bars start below 310,
        ' without it below 180, and on later pages below 140.
        s_puffer_vv = s_puffer_vv + 20

        If txt_arranger.Text <> "" And AktuelleSeite = 0 Then
            Grafik.DrawString("Arranged by " & txt_arranger.Text.Trim.ToUpper, New Font("Arial", 10, FontStyle.Italic), New SolidBrush(lbl_othertext.BackColor), New Rectangle(e.MarginBounds.X, CInt(s_puffer_vv), CInt(e.PageBounds.Width - (e.MarginBounds.X * 2)), 50), s_sf2)
        End If
        s_puffer_vv = s_puffer_vv + 20


        ' Bars per line, read with Val from the combo box text.
        s_tay = Val(cbo_bpl.SelectedItem)
        s_breite_einer_spalte = CInt(e.MarginBounds.Width / (7 * s_tay + (s_tay - 1)) * 7)

        ' Each bar box is 40 high, and each row moves the cursor 70.
        s_pos_zl = 40
        s_abst = 30

        s_puffer_v0 = CInt(s_breite_einer_spalte / 7)

        ' Replaces the vertical format. Chord text sits left and at the bottom of its box.
        s_sf = New StringFormat
        s_sf.Alignment = StringAlignment.Near
        s_sf.LineAlignment = StringAlignment.Far

        '###Copyright###
        If txt_copyright.Text.Trim <> "" And AktuelleSeite = 0 Then
            s_sf3 = New StringFormat
            s_sf3.Alignment = StringAlignment.Center
            s_sf3.LineAlignment = StringAlignment.Center

            Grafik.DrawString(txt_copyright.Text.Trim, New Font("Arial", 8), New SolidBrush(lbl_othertext.BackColor), New Rectangle(e.MarginBounds.X, 1000, e.MarginBounds.Width, e.PageBounds.Height - 1000), s_sf3)
        End If

        ' Upper bound of the bar array. The loop below includes it.
        s_lastitem = CStr(UBound(frm_main.TaktFelder))

        If frm_main.DEMOVERSION Then
            If Val(s_lastitem) > 5 Then
                s_lastitem = "5"
            End If
        End If

        If Not Wiederholung Then
            'Takte
            For i As Integer = BarPos To Val(s_lastitem)
                ' The cursor moves down at the start of each row, before drawing. A page break is
                ' checked only there. With title, rows land at 380, 450 … 940, and the tenth row
                ' breaks at cursor 940.
                If (i + 0) Mod s_tay = 0 Then

                    If s_puffer_vv >= 940 And Not frm_main.DEMOVERSION Then
                        ' Resumes the next page at this row-start bar, keeping the column layout.
                        BarPos = i
                        AktuelleSeite = AktuelleSeite + 1
                        e.HasMorePages = True
                        Exit For
                    End If

                    s_puffer_vv = s_puffer_vv + (s_pos_zl + s_abst)
                End If


                s_start_y = s_puffer_vv
                ' Column within the row times (gap + bar width), from the left margin. With the
                ' numbers above, column 3 starts at 629 and ends at 798.
                s_pos_x = ((i + 0) Mod s_tay) * (s_puffer_v0 + s_breite_einer_spalte) + e.MarginBounds.X
                Grafik.FillRectangle(New SolidBrush(lbl_color.BackColor), s_pos_x, s_start_y, s_breite_einer_spalte, s_pos_zl)

                ' When lbl_ta1 has text, it and lbl_ta2 are stacked at the bar's left with a gray
                ' vertical line beside them. The chord then starts 10 further right and gets 10
                ' less width.
                If frm_main.TaktFelder(i).lbl_ta1.Text = "" Then
                    s_ta_extra = 0
                Else
                    s_ta_extra = 10
                    Grafik.DrawString(frm_main.TaktFelder(i).lbl_ta1.Text.Trim, New Font("Arial", 10, FontStyle.Bold), New SolidBrush(lbl_bartext.BackColor), s_pos_x, s_start_y + 12)
                    Grafik.DrawString(frm_main.TaktFelder(i).lbl_ta2.Text.Trim, New Font("Arial", 10, FontStyle.Bold), New SolidBrush(lbl_bartext.BackColor), s_pos_x, s_start_y + 22)
                    Grafik.DrawLine(Pens.Gray, s_pos_x + 12, s_start_y + 16, s_pos_x + 12, s_start_y + 36)
                End If

                'Wenn größer ist, verkleinern
                s_n = 15
                ' The first size tried is 14. It shrinks until the trimmed chord fits the width
                ' left in the bar.
                Do
                    s_n = s_n - 1
                    s_sz = Grafik.MeasureString(frm_main.TaktFelder(i).txt_chord.Text.Trim, New Font("Arial", s_n))
                Loop Until s_sz.Width <= s_breite_einer_spalte - s_ta_extra

                If chk_barnumbers.Checked = True Then
                    ' One-based bar number at the box's top-left corner.
                    Grafik.DrawString((i + 1).ToString, New Font("Arial", 8, FontStyle.Bold), New SolidBrush(lbl_bartext.BackColor), New Point(s_pos_x, s_start_y))
                End If

                Grafik.DrawString(frm_main.TaktFelder(i).txt_chord.Text.Trim, New Font("Arial", s_n), New SolidBrush(lbl_bartext.BackColor), New Rectangle(s_pos_x + s_ta_extra, s_start_y, s_breite_einer_spalte - s_ta_extra, s_pos_zl), s_sf)
            Next
        End If

        ' Runs only once the bars are finished on this page. On a Wiederholung page the loop is
        ' skipped and HasMorePages stays False. The block is 25 for the heading plus 20 per item.
        If e.HasMorePages = False And chk_repeat.Checked = True Then

            s_puffer_vv = s_puffer_vv + 80
            s_pos_zl = (frm_main.lst_repeats.Items.Count * 20) + 25

            ' If the list would reach 950, e.g. cursor 940 + 80 with 5 items (125), it is left for
            ' the next page.
            If s_pos_zl + s_puffer_vv >= 950 Then
                e.HasMorePages = True
                Wiederholung = True
                AktuelleSeite = AktuelleSeite + 1
            Else

                Grafik.DrawString(md_language.Ü(18), New Font("Arial", 14, FontStyle.Bold), New SolidBrush(lbl_othertext.BackColor), e.MarginBounds.X, s_puffer_vv)
                s_puffer_vv = s_puffer_vv + 25

                s_bb_v = 0
                For Each s_i In frm_main.lst_repeats.Items
                    s_bb_v = s_bb_v + 1
                    ' Val reads leading digits only, so for "3-8:2" the from value is 3, the to
                    ' value is Val("8:2") = 8, and s_a is 2.
                    s_von_v = Val(Mid(s_i, 1, InStr(s_i, "-") - 1))
                    s_bis_v = Val(Mid(s_i, InStr(s_i, "-") + 1))
                    s_a = Val(Mid(s_i, InStr(s_i, ":") + 1))

                    ' Items are numbered from 1, with text pieces from md_language.Ü(105) to
                    ' Ü(107) in between.
                    Grafik.DrawString("(" & s_bb_v.ToString & ") " & md_language.Ü(105) & s_von_v.ToString & md_language.Ü(106) & s_bis_v.ToString & md_language.Ü(107) & s_a.ToString, New Font("Arial", 14), Brushes.Black, e.MarginBounds.X, s_puffer_vv)
                    s_puffer_vv = s_puffer_vv + 20
                Next
            End If

        End If

    End Sub

    Private Sub frm_print_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Defaults to 4 bars per line.
        cbo_bpl.SelectedItem = "4"
    End Sub

    ''' <summary>
    ''' Opens the preview with the same margins. The preview dialog drives PrintPage through its own
    ''' controller, and BeginPrint resets the paging fields for each run.
    ''' </summary>
    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click
        Wiederholung = False
        AktuelleSeite = 0
        BarPos = 0

        PrintDocument1.DefaultPageSettings.Margins.Top = 50
        PrintDocument1.DefaultPageSettings.Margins.Right = 50
        PrintDocument1.DefaultPageSettings.Margins.Bottom = 50
        PrintDocument1.DefaultPageSettings.Margins.Left = 50

        PrintDocument1.DocumentName = "IxbeRa LeadSheet"

        PrintPreviewDialog1.ShowDialog()
    End Sub

    ''' <summary>
    ''' Each colour is kept in its label's BackColor. lbl_color fills the bar boxes, lbl_bartext
    ''' colours bar numbers and chords, and lbl_othertext colours the title block and page number.
    ''' </summary>
    Private Sub lbl_color_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lbl_color.Click
        ColorDialog1.Color = lbl_color.BackColor
        ' The colour is kept only on OK. Cancel leaves the label unchanged.
        If ColorDialog1.ShowDialog() = Windows.Forms.DialogResult.OK Then lbl_color.BackColor = ColorDialog1.Color
    End Sub

    Private Sub lbl_bartext_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lbl_bartext.Click
        ColorDialog1.Color = lbl_bartext.BackColor
        If ColorDialog1.ShowDialog() = Windows.Forms.DialogResult.OK Then lbl_bartext.BackColor = ColorDialog1.Color
    End Sub

    Private Sub lbl_othertext_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lbl_othertext.Click
        ColorDialog1.Color = lbl_othertext.BackColor
        If ColorDialog1.ShowDialog() = Windows.Forms.DialogResult.OK Then lbl_othertext.BackColor = ColorDialog1.Color
    End Sub

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        ' Closes the form. The chosen colours and options live only in its controls.
        Me.Close()
    End Sub
End Class
