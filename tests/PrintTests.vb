Imports System.Drawing.Printing
Imports System.IO

<Collection("App")>
Public Class PrintTests
    ''' <summary>
    ''' Pages and the PDF test give both bar labels this colour, so Bars can find bar areas by exact
    ''' ARGB equality with it.
    ''' </summary>
    Private Shared ReadOnly BarColour As Color = Color.FromArgb(0, 200, 0)

    ''' <summary>
    ''' The program's default instance of the print form is read on each use, so the tests act on
    ''' the same form that btn_print_Click shows.
    ''' </summary>
    Private Shared ReadOnly Property Print As IxbeRa.frm_print
        Get
            Return IxbeRa.My.MyProject.Forms.frm_print
        End Get
    End Property

    ''' <summary>
    ''' Opens frm_print from the toolbar and runs the given steps in it, then closes it.
    ''' </summary>
    Private Shared Sub InPrintForm(ByVal steps As Action)
        ' The handler is set before the click because the click shows the form modally and returns
        ' only once the form closes; Ui's dialog timer hands the open form to this handler, so the
        ' steps run while it is open, and closing it ends the click.
        OnDialog = Sub(f)
                       steps()
                       f.Close()
                   End Sub
        CallPrivate(App, "btn_print_Click", Nothing, EventArgs.Empty)
    End Sub

    ''' <summary>The pages that the preview dialog shows (Button3), in the open print form.</summary>
    Private Shared Function Preview() As Bitmap()
        Dim shown As Bitmap() = Nothing
        OnDialog = Sub(dialog)
                       Dim control As PrintPreviewControl = dialog.Controls.OfType(Of PrintPreviewControl).Single()
                       ' The control's private page array stays Nothing until the control has
                       ' generated its pages.
                       Dim pageInfos As Reflection.FieldInfo = GetType(PrintPreviewControl).GetField("page_infos", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance)
                       ' The control prints its pages when it is first painted.
                       Dim until As Date = Now.AddSeconds(10)
                       ' Messages are pumped for up to ten seconds so the control can paint; if no
                       ' pages appear, the Select below fails on Nothing and so does the test.
                       Do While pageInfos.GetValue(control) Is Nothing AndAlso Now < until
                           Application.DoEvents()
                       Loop
                       ' Each page image is copied into a new Bitmap, so the result does not rest
                       ' on the control's images once the dialog is closed.
                       shown = DirectCast(pageInfos.GetValue(control), PreviewPageInfo()).Select(Function(p) New Bitmap(p.Image)).ToArray()
                       dialog.Close()
                   End Sub
        ' Button3 shows the preview modally, so the handler has set shown before PerformClick
        ' returns.
        Print.Button3.PerformClick()
        Return shown
    End Function

    ''' <summary>Opens the print form with bars in the bar colour and returns the previewed pages.</summary>
    Private Shared Function Pages() As Bitmap()
        Dim shown As Bitmap() = Nothing
        InPrintForm(Sub()
                        Print.lbl_color.BackColor = BarColour
                        Print.lbl_bartext.BackColor = BarColour
                        shown = Preview()
                    End Sub)
        Return shown
    End Function

    ''' <summary>Bars drawn: top-left corners of areas in the bar colour (their text is that colour too).</summary>
    Private Shared Function Bars(ByVal page As Bitmap) As Integer
        ' A pixel counts when it has the bar colour and neither its left nor its upper neighbour
        ' does, which marks the top-left corner of each coloured area: a filled rectangle counts
        ' once, and an area whose top edge has a notch counts more than once.
        Dim count As Integer = 0
        ' Both loops start at 1 so that x - 1 and y - 1 stay inside the image; row 0 and column 0
        ' are never counted.
        For y As Integer = 1 To page.Height - 1
            For x As Integer = 1 To page.Width - 1
                If page.GetPixel(x, y).ToArgb = BarColour.ToArgb AndAlso page.GetPixel(x - 1, y).ToArgb <> BarColour.ToArgb AndAlso page.GetPixel(x, y - 1).ToArgb <> BarColour.ToArgb Then count += 1
            Next
        Next
        Return count
    End Function

    ''' <summary>
    ''' Pixels must be exactly black; the tests compare these counts between pages rather than
    ''' expecting fixed values.
    ''' </summary>
    Private Shared Function BlackPixels(ByVal page As Bitmap) As Integer
        Dim count As Integer = 0
        For y As Integer = 0 To page.Height - 1
            For x As Integer = 0 To page.Width - 1
                If page.GetPixel(x, y).ToArgb = Color.Black.ToArgb Then count += 1
            Next
        Next
        Return count
    End Function

    <Fact>
    Public Sub AShortArrangementPrintsOnePageWithItsBars()
        Run(Sub()
                NewArrangement("C", "Dm7", "G7")
                ' With the repeats list left off the page, only the bars are drawn.
                Print.chk_repeat.Checked = False
                Dim printed = Pages()
                Assert.Single(printed)
                Assert.Equal(3, Bars(printed(0)))
            End Sub)
    End Sub

    <Fact>
    Public Sub TheDemoPrintsSixBarsAtMost()
        Run(Sub()
                NewArrangement("C", "D", "E", "F", "G", "A", "B", "C", "D", "E")
                Print.chk_repeat.Checked = False
                Dim printed = Pages()
                Assert.Single(printed)
                ' Ten one-chord bars give six coloured areas, as the page holds at most six bars.
                Assert.Equal(6, Bars(printed(0)))
            End Sub)
    End Sub

    <Fact>
    Public Sub TheRepeatsListIsPrintedAndALongOneOnASecondPage()
        Run(Sub()
                NewArrangement("C", "F")
                Print.lbl_othertext.BackColor = Color.Blue
                App.lst_repeats.Items.AddRange({"1 - 2 / Times: 2", "2 - 2 / Times: 1"})
                Print.chk_repeat.Checked = False
                ' This page without the repeats list is the baseline; checking chk_repeat must add
                ' black pixels, which shows that the list is printed.
                Dim without As Integer = BlackPixels(Pages().Single())
                Print.chk_repeat.Checked = True
                Assert.True(BlackPixels(Pages().Single()) > without)

                ' Thirty more entries (32 in all) make the list run onto a second page, which
                ' carries no bars but still has more black than the baseline page.
                For i As Integer = 1 To 30
                    App.lst_repeats.Items.Add("1 - 2 / Times: 1")
                Next
                Dim printed = Pages()
                Assert.Equal(2, printed.Length)
                Assert.Equal(2, Bars(printed(0)))
                Assert.Equal(0, Bars(printed(1)))
                Assert.True(BlackPixels(printed(1)) > without)
            End Sub)
    End Sub

    <Fact>
    Public Sub PreviewAndPrintInEitherOrderShowTheSheetAndWriteOnePdfWithItsTexts()
        Dim pdfs As String = Path.Combine(Environment.GetFolderPath(Environment.SpecialFolder.Personal), "PDF")
        Directory.CreateDirectory(pdfs)
        ' The folder may already hold PDFs, so only the growth from this count is checked at the
        ' end.
        Dim first As Integer = Directory.GetFiles(pdfs).Length
        Dim shownBars As New List(Of Integer)
        Dim printed As New List(Of String)
        Dim printOut As Action = Sub()
                                     Dim before As String() = Directory.GetFiles(pdfs)
                                     OnDialog = AddressOf Accept
                                     Print.Button1.PerformClick()
                                     Dim until As Date = Now.AddSeconds(30)
                                     ' The loop waits up to thirty seconds for a new file, then
                                     ' two more seconds before the file is read.
                                     Do While Directory.GetFiles(pdfs).Length = before.Length AndAlso Now < until
                                         Threading.Thread.Sleep(250)
                                     Loop
                                     Threading.Thread.Sleep(2000)
                                     For Each pdf As String In Directory.GetFiles(pdfs).Except(before)
                                         ' Each new PDF is turned into text on standard output
                                         ' ("-") and captured; the path is quoted in case it
                                         ' contains spaces.
                                         Dim text As Process = Process.Start(New ProcessStartInfo("pdftotext", """" & pdf & """ -") With {.UseShellExecute = False, .RedirectStandardOutput = True})
                                         printed.Add(text.StandardOutput.ReadToEnd())
                                     Next
                                 End Sub
        Run(Sub()
                NewArrangement("Cmaj7", "Dm7", "G7", "Am", "F#m7b5", "Bb", "E", "A")
                App.txt_name.Text = "Song"
                InPrintForm(Sub()
                                Print.lbl_color.BackColor = BarColour
                                Print.lbl_bartext.BackColor = BarColour
                                Print.txt_composer.Text = "Smith"
                                Print.txt_arranger.Text = "Jones"
                                ' The sheet is previewed, printed twice, then previewed again, so
                                ' preview and print each run both before and after the other; each
                                ' preview must show six bars for the eight chords.
                                shownBars.Add(Bars(Preview().Single()))
                                printOut()
                                printOut()
                                shownBars.Add(Bars(Preview().Single()))
                            End Sub)
            End Sub)
        Threading.Thread.Sleep(3000)
        Assert.Equal({6, 6}, shownBars)
        Assert.Equal(2, printed.Count)
        ' There must be exactly two new files, one for each printOut.
        Assert.Equal(first + 2, Directory.GetFiles(pdfs).Length)
        For Each text As String In printed
            ' The song name and the composer and arranger texts must appear in upper case, so
            ' "Song" is expected as "SONG".
            For Each word As String In {"SONG", "Cmaj7", "Dm7", "G7", "Am", "F#m7b5", "Bb", "Music by SMITH", "Arranged by JONES"}
                Assert.Contains(word, text)
            Next
        Next
    End Sub
End Class
