Imports IxbeRa

''' <summary>
''' All classes in the App collection share one AppFixture and so one running program, and xUnit
''' runs them one at a time; each test here begins with NewArrangement.
''' </summary>
<Collection("App")>
Public Class BarMenuTests

    ''' <summary>The next dialog gets these entries, then OK; if it stays open, Cancel.</summary>
    Private Shared Sub Dialog(ByVal fill As Action(Of Form))
        ' Button1 is OK in every bar dialog. A refused entry leaves the form open because its
        ' handler exits before Me.Close, and Button2 then closes it.
        OnDialog = Sub(f)
                       fill(f)
                       DirectCast(f.Controls("Button1"), Button).PerformClick()
                       If f.Visible Then DirectCast(f.Controls("Button2"), Button).PerformClick()
                   End Sub
    End Sub

    ''' <summary>
    ''' Fills From and To of the range dialogs with the text as given, so input such as x reaches
    ''' Val in the form unchanged.
    ''' </summary>
    Private Shared Function Range(ByVal von As String, ByVal bis As String) As Action(Of Form)
        Return Sub(f)
                   f.Controls("txt_von").Text = von
                   f.Controls("txt_bis").Text = bis
               End Sub
    End Function

    ''' <summary>
    ''' Fills the bar count of the add-bars dialog, which parses it with Integer.TryParse.
    ''' </summary>
    Private Shared Function Count(ByVal bars As String) As Action(Of Form)
        Return Sub(f) f.Controls("txt_anzahl").Text = bars
    End Function

    Private Shared Function Substyles() As String()
        Return App.TaktFelder.Select(Function(t) t.lbl_substyle.Text).ToArray()
    End Function

    <Fact>
    Public Sub ClearSubstyleRangeClearsTheBarsAndTheirColours()
        Run(Sub()
                NewArrangement("C", "D", "E", "F")
                MenuClick(2, "Style B")
                MenuClick(4, "Style B")
                Dialog(Range("2", "3"))
                ' The bar the menu is opened on does not matter here: the range typed in the
                ' dialog, bars 2 to 3, decides what is cleared.
                MenuClick(3, "Clear Substyle Range...")
                Assert.Equal({"Style A", "", "", "Style B"}, Substyles())
                ' Bar 3 now has no sub-style, so it takes bar 1's blue; bar 4 keeps the red of
                ' Style B.
                Assert.Equal(Color.Blue, App.TaktFelder(2).lbl_barnr.BackColor)
                Assert.Equal(Color.Red, App.TaktFelder(3).lbl_barnr.BackColor)
                Assert.True(App.SaveChanges)
            End Sub)
    End Sub

    <Fact>
    Public Sub ClearTimeRangeClearsTheTimeSignatures()
        Run(Sub()
                NewArrangement("C", "D", "E", "F")
                MenuClick(2, "3/4")
                MenuClick(3, "6/8")
                Dialog(Range("2", "3"))
                MenuClick(2, "Clear Time Range...")
                ' Bar 1 keeps 4/4, bars 2 and 3 are cleared, and bar 4 never had a time.
                Assert.Equal({"4/4", "", "", ""}, App.TaktFelder.Select(Function(t) t.Taktart))
                Assert.Equal("", App.TaktFelder(2).lbl_ta2.Text)
                Assert.Equal("Delete assigned time from bar", IxbeRa.My.MyProject.Forms.frm_clear_time_range.Label2.Text)
            End Sub)
    End Sub

    <Fact>
    Public Sub DeleteBarRangeRemovesTheBars()
        Run(Sub()
                NewArrangement("C", "D", "E", "F", "G")
                ' frm_delbars deletes bar 2 twice: C D E F G becomes C E F G, then C F G, and the
                ' bars are numbered 1 to 3 again.
                Dialog(Range("2", "3"))
                MenuClick(1, "Delete bar range...")
                Assert.Equal({"C", "F", "G"}, Chords())
                Assert.Equal({1, 2, 3}, App.TaktFelder.Select(Function(t) t.TaktNr))
            End Sub)
    End Sub

    <Fact>
    Public Sub AddBarsInsertsEmptyBarsBeforeAndBehind()
        Run(Sub()
                NewArrangement("C", "D", "E")
                MenuClick(2, "Style B")
                MenuClick(2, "3/4")
                Dim title As String = ""
                Dialog(Sub(f)
                           title = f.Text & "|" & f.Controls("Label1").Text
                           f.Controls("txt_anzahl").Text = "2"
                       End Sub)
                ' Two bars before bar 2: the loop copies index 2 (E) to 4 and index 1 (D, Style B,
                ' 3/4) to 3, then empties indices 1 and 2, giving five bars.
                MenuClick(2, "Add bar(s) before...")
                Assert.Equal("Add bar(s) before...|Number of bars you want to insert:", title)
                Assert.Equal({"C", "", "", "D", "E"}, Chords())
                Assert.Equal({"Style A", "", "", "Style B", ""}, Substyles())
                Assert.Equal("3/4", App.TaktFelder(3).Taktart)
                Assert.Equal("", App.TaktFelder(1).Taktart)
                Assert.Equal({1, 2, 3, 4, 5}, App.TaktFelder.Select(Function(t) t.TaktNr))
                Assert.Equal("5", App.txt_bars.Text)
                ' The new bar at index 2 follows the blue of Style A; E at index 4 follows the red
                ' of Style B set at index 3.
                Assert.Equal(Color.Blue, App.TaktFelder(2).lbl_barnr.BackColor)
                Assert.Equal(Color.Red, App.TaktFelder(4).lbl_barnr.BackColor)

                Dialog(Count("1"))
                ' One bar behind bar 4: E moves from index 4 to 5, and index 4 becomes an empty
                ' bar.
                MenuClick(4, "Add bar(s) behind...")
                Assert.Equal({"C", "", "", "D", "", "E"}, Chords())
            End Sub)
    End Sub

    <Fact>
    Public Sub BadRangesAndCountsAreRefused()
        Run(Sub()
                NewArrangement("C", "D", "E")
                MenuClick(2, "Style B")
                MenuClick(2, "3/4")
                ' Each refusal starts from an empty message list, so the joined text holds only
                ' the answer to this one dialog.
                Dim refusal = Function(menu As String, fill As Action(Of Form)) As String
                                  Messages.Clear()
                                  Dialog(fill)
                                  MenuClick(2, menu)
                                  Return String.Join("|", Messages)
                              End Function
                Const BadRange As String = "Error: Please enter correct bar numbers."
                ' 1 to 2 passes the range check and is then refused as the first bar; 3 to 2 fails
                ' Von > Bis.
                Assert.Equal("Error: The substyle of the first bar can not be deleted.", refusal("Clear Substyle Range...", Range("1", "2")))
                Assert.Equal(BadRange, refusal("Clear Substyle Range...", Range("3", "2")))
                Assert.Equal("Error: The time of the first bar can not be deleted.", refusal("Clear Time Range...", Range("1", "3")))
                ' Bar 4 lies beyond the three bars; below, Val reads x as 0, which is under 1.
                Assert.Equal(BadRange, refusal("Clear Time Range...", Range("2", "4")))
                Assert.Equal(BadRange, refusal("Delete bar range...", Range("x", "2")))
                ' 1.5 is no Integer for TryParse; 998 more bars would make 1001, over the limit of
                ' 1000.
                Assert.Equal("Error: Please enter a correct number.", refusal("Add bar(s) behind...", Count("1.5")))
                Assert.Equal("Error: The maximum number of bars of this arrangement is 1000.", refusal("Add bar(s) behind...", Count("998")))
                Assert.Equal({"C", "D", "E"}, Chords())
                Assert.Equal({"Style A", "Style B", ""}, Substyles())
                Assert.Equal("3/4", App.TaktFelder(1).Taktart)
            End Sub)
    End Sub
End Class
