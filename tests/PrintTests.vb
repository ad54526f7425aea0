Imports System.Drawing.Printing
Imports System.IO

<Collection("App")>
Public Class PrintTests
    Private Shared ReadOnly BarColour As Color = Color.FromArgb(0, 200, 0)

    Private Shared ReadOnly Property Print As IxbeRa.frm_print
        Get
            Return IxbeRa.My.MyProject.Forms.frm_print
        End Get
    End Property

    ''' <summary>
    ''' Opens frm_print from the toolbar and runs the given steps in it, then closes it.
    ''' </summary>
    Private Shared Sub InPrintForm(ByVal steps As Action)
        OnDialog = Sub(f)
                       steps()
                       f.Close()
                   End Sub
        CallPrivate(App, "btn_print_Click", Nothing, EventArgs.Empty)
    End Sub

    ''' <summary>Print (the printer dialog answered with OK) into a preview controller.</summary>
    Private Shared Function Pages() As Bitmap()
        Dim controller As New PreviewPrintController
        InPrintForm(Sub()
                        Print.PrintDocument1.PrintController = controller
                        Print.lbl_color.BackColor = BarColour
                        Print.lbl_bartext.BackColor = BarColour
                        OnDialog = AddressOf Accept
                        Print.Button1.PerformClick()
                    End Sub)
        Return controller.GetPreviewPageInfo().Select(Function(p) New Bitmap(p.Image)).ToArray()
    End Function

    ''' <summary>Bars drawn: top-left corners of areas in the bar colour (their text is that colour too).</summary>
    Private Shared Function Bars(ByVal page As Bitmap) As Integer
        Dim count As Integer = 0
        For y As Integer = 1 To page.Height - 1
            For x As Integer = 1 To page.Width - 1
                If page.GetPixel(x, y).ToArgb = BarColour.ToArgb AndAlso page.GetPixel(x - 1, y).ToArgb <> BarColour.ToArgb AndAlso page.GetPixel(x, y - 1).ToArgb <> BarColour.ToArgb Then count += 1
            Next
        Next
        Return count
    End Function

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
                Dim without As Integer = BlackPixels(Pages().Single())
                Print.chk_repeat.Checked = True
                Assert.True(BlackPixels(Pages().Single()) > without)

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
    Public Sub PreviewShowsAndPrintWritesAPdfFile()
        Dim pdfs As String = Path.Combine(Environment.GetFolderPath(Environment.SpecialFolder.Personal), "PDF")
        Dim before As Integer = If(Directory.Exists(pdfs), Directory.GetFiles(pdfs).Length, 0)
        Dim previewed As Boolean
        Run(Sub()
                NewArrangement("C", "G")
                Print.PrintDocument1.PrintController = New StandardPrintController
                InPrintForm(Sub()
                                OnDialog = Sub(f)
                                               previewed = TypeOf f Is PrintPreviewDialog
                                               f.Refresh()
                                               f.Close()
                                           End Sub
                                Print.Button3.PerformClick()
                                OnDialog = AddressOf Accept
                                Print.Button1.PerformClick()
                            End Sub)
            End Sub)
        Assert.True(previewed)
        Dim until As Date = Now.AddSeconds(30)
        Do Until Directory.Exists(pdfs) AndAlso Directory.GetFiles(pdfs).Length > before OrElse Now > until
            Threading.Thread.Sleep(250)
        Loop
        Assert.True(Directory.GetFiles(pdfs).Length > before, "No PDF file was printed.")
    End Sub
End Class
