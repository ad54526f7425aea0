Imports System.IO
Imports System.Reflection
Imports System.Threading

''' <summary>
''' Starts IxbeRa once, as its Sub Main does (My.Application.Run), on a UI thread of its own, and
''' runs test code on that thread, where the program's default form instances live. A timer on that
''' thread answers modal dialogs: message boxes are recorded and answered with Answer, any other
''' dialog is handed to OnDialog.
''' </summary>
Public Module Ui
    Public ReadOnly Messages As New List(Of String)
    Public Answer As DialogResult = DialogResult.OK
    Public OnDialog As Action(Of Form)
    Public ReadOnly Work As String = Path.Combine(Path.GetTempPath(), "ixbera-tests")
    Private main As Form
    Public ReadOnly Stopped As New ManualResetEvent(False)

    Public ReadOnly Property App As IxbeRa.frm_main
        Get
            Return IxbeRa.My.MyProject.Forms.frm_main
        End Get
    End Property

    Public Sub Start(ByVal args() As String)
        Dim shown As New ManualResetEvent(False)
        Dim thread As New Thread(
            Sub()
                Dim watcher As New System.Windows.Forms.Timer With {.Interval = 50, .Enabled = True}
                AddHandler watcher.Tick, AddressOf AnswerDialogs
                main = App
                AddHandler main.Shown, Sub() shown.Set()
                IxbeRa.My.MyProject.Application.Run(args)
                Stopped.Set()
            End Sub)
        thread.SetApartmentState(ApartmentState.STA)
        thread.IsBackground = True
        thread.Start()
        If Not shown.WaitOne(60000) Then Throw New TimeoutException("The main window did not open.")
    End Sub

    Public Sub Run(ByVal action As Action)
        Messages.Clear()
        Answer = DialogResult.OK
        main.Invoke(action)
    End Sub

    Private ReadOnly busy As New HashSet(Of Form)

    Private Sub AnswerDialogs(ByVal sender As Object, ByVal e As EventArgs)
        Dim f As Form = Application.OpenForms.Cast(Of Form).LastOrDefault(Function(o) o.Visible AndAlso o.Modal AndAlso Not busy.Contains(o))
        If f Is Nothing Then Return
        If f.GetType().Name = "MessageBoxForm" Then
            Messages.Add(CStr(f.GetType().GetField("msgbox_text", BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(f)))
            f.DialogResult = Answer
        ElseIf OnDialog IsNot Nothing Then
            Dim handler As Action(Of Form) = OnDialog
            OnDialog = Nothing
            busy.Add(f)
            ' Run after this tick, so that the timer answers the dialogs that the handler opens.
            f.BeginInvoke(Sub()
                              Try
                                  handler(f)
                              Finally
                                  busy.Remove(f)
                              End Try
                          End Sub)
        End If
    End Sub

    ''' <summary>New arrangement (toolbar New) with one bar per chord text, no count-in; bar 1 plays Style A.</summary>
    Public Sub NewArrangement(ParamArray chords() As String)
        App.SaveChanges = False
        CallPrivate(App, "NeuToolStripButton_Click", Nothing, EventArgs.Empty)
        App.cbo_styles.SelectedItem = "basic"
        App.chk_precount.Checked = False
        App.txt_bars.Text = chords.Length.ToString
        App.UpdateBars()
        App.TaktFelder(0).lbl_substyle.Text = "Style A"
        For i As Integer = 0 To chords.Length - 1
            App.TaktFelder(i).txt_chord.Text = chords(i)
        Next
        App.SaveChanges = False
    End Sub

    ''' <summary>Opens a bar's menu (its small button) and clicks the entry with this caption.</summary>
    Public Sub MenuClick(ByVal bar As Integer, ByVal caption As String)
        Dim field As IxbeRa.ctl_eingabefeld = App.TaktFelder(bar - 1)
        CallPrivate(field, "Button1_MouseUp", Nothing, New MouseEventArgs(MouseButtons.Left, 1, 0, 0, 0))
        Dim items = field.ctx_menü.Items.OfType(Of ToolStripMenuItem).ToList()
        items.AddRange(items.SelectMany(Function(i) i.DropDownItems.OfType(Of ToolStripMenuItem)).ToList())
        field.ctx_menü.Close()
        items.Single(Function(i) i.Text = caption).PerformClick()
    End Sub

    Public Function Chords() As String()
        Return App.TaktFelder.Select(Function(t) t.txt_chord.Text).ToArray()
    End Function

    ''' <summary>The arrangement as the window shows it, in one line.</summary>
    Public Function Describe() As String
        Return String.Join(" ; ", App.txt_name.Text, App.txt_tempo.Text, App.chk_precount.Checked, App.chk_swing.Checked, App.cbo_styles.SelectedItem,
            String.Join(",", App.TaktFelder.Select(Function(t) t.txt_chord.Text & "|" & t.lbl_substyle.Text & "|" & t.Taktart)),
            String.Join(",", App.lst_repeats.Items.Cast(Of String)),
            App.Transponieren.InputKey & "/" & App.Transponieren.OutputKey & "/" & App.Transponieren.PlaybackKey,
            String.Join(",", App.InsRender.Select(Function(i) i.ID & "|" & i.Name & "|" & i.Volume)))
    End Function

    ''' <summary>Save MIDI from the toolbar, answering its file dialog with a file of the tests.</summary>
    Public Function ExportMidi() As NAudio.Midi.MidiFile
        Dim target As String = Path.Combine(Work, "export.mid")
        If File.Exists(target) Then File.Delete(target)
        App.SaveFileDialog2.FileName = target
        OnDialog = AddressOf Accept
        App.btn_savemidi.PerformClick()
        Return New NAudio.Midi.MidiFile(target, False)
    End Function

    ''' <summary>(tick, note) of the sounding notes of a track.</summary>
    Public Function Notes(ByVal midi As NAudio.Midi.MidiFile, ByVal track As Integer) As List(Of (Long, Integer))
        Return midi.Events(track).OfType(Of NAudio.Midi.NoteOnEvent).Where(Function(n) n.Velocity > 0).Select(Function(n) (n.AbsoluteTime, n.NoteNumber)).OrderBy(Function(n) n).ToList()
    End Function

    ''' <summary>OK for a dialog: its accept button where it has one (file dialogs read their fields there).</summary>
    Public Sub Accept(ByVal f As Form)
        If f.AcceptButton Is Nothing Then f.DialogResult = DialogResult.OK Else f.AcceptButton.PerformClick()
    End Sub

    ''' <summary>A private member of the program, called as its event handlers call it.</summary>
    Public Function CallPrivate(ByVal target As Object, ByVal name As String, ParamArray args() As Object) As Object
        Return target.GetType().GetMethod(name, BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(target, args)
    End Function
End Module
