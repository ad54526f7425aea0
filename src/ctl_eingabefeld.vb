''' <summary>
''' A user control for one bar: it shows the bar number, an optional time signature and a chord text
''' box, and it offers a context menu for bar-level actions. Releasing the mouse on Button1 rebuilds
''' the menu from SubStyles and fixed entries, and every menu item routes into Stylemenuclick.
''' Stylemenuclick compares the clicked item's text to decide what to do. It then either edits the
''' labels here or calls dialogs and frm_main. Leaving the chord box normalises the capitalisation
''' of each chord and colours the control orange when a chord lookup fails, while TextChanged
''' shrinks the font so the text fits the box.
''' </summary>
Public Class ctl_eingabefeld

    ''' <summary>
    ''' A 1-based Collection; each item's string value becomes one menu entry, in collection order.
    ''' </summary>
    Public SubStyles As New Collection
    ''' <summary>
    ''' Holds numerator "/" denominator, such as "3/4", and is set to "" by UpdateTaktArt when no
    ''' time signature label is filled.
    ''' </summary>
    Public Taktart As String = "4/4"

    Property TaktNr() As Integer
        Get
            ' Val parses the label text, so a non-numeric label yields 0.
            Return Val(lbl_barnr.Text)
        End Get
        Set(ByVal value As Integer)
            lbl_barnr.Text = value.ToString
        End Set
    End Property

    Public Sub UpdateTaktArt()
        ' With no numerator the chord box starts at x=1 with width 124. Otherwise it starts just
        ' right of lbl_ta1: a label 20 wide gives x=18 and width 124-20-2=102.
        If lbl_ta1.Text = "" Then
            txt_chord.Location = New Point(1, txt_chord.Location.Y)
            txt_chord.Width = 124
            Taktart = ""
        Else
            txt_chord.Location = New Point(lbl_ta1.Width - 2, txt_chord.Location.Y)
            txt_chord.Width = 124 - lbl_ta1.Width - 2
            Taktart = lbl_ta1.Text & "/" & lbl_ta2.Text
        End If
    End Sub


    Private Sub ctl_eingabefeld_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load


    End Sub


    Private Sub Button1_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Button1.MouseUp

        ' The upper bound is Count-1, so an empty SubStyles gives a zero-length array and the loop
        ' below adds nothing.
        Dim subs(SubStyles.Count - 1) As ToolStripMenuItem

        ' Only indices 1 to 7 and 11 to 13 are filled. The menu order comes from the
        ' DropDownItems.Add calls further down, not from the index.
        Dim TaktArten(13) As ToolStripItem

        Dim i As Integer = 0

        For i = 0 To subs.Length - 1
            subs(i) = New ToolStripMenuItem
            ' Collection items are 1-based, hence i+1.
            subs(i).Text = SubStyles.Item(i + 1)
            AddHandler subs(i).Click, AddressOf Stylemenuclick
        Next

        ' The whole menu is rebuilt on each mouse-up, so handlers attached to earlier items are
        ' dropped together with those items.
        ctx_menü.Items.Clear()

        ctx_menü.Items.AddRange(subs)

        Dim menusub1 As New ToolStripSeparator
        ctx_menü.Items.Add(menusub1)

        Dim mnu_nostyle As New ToolStripMenuItem
        With mnu_nostyle
            .Text = Ü(62)
            ' This entry is disabled on bar "1", so the first bar cannot be set to it.
            If Me.lbl_barnr.Text = "1" Then
                .Enabled = False
            End If
            AddHandler .Click, AddressOf Stylemenuclick
            ctx_menü.Items.Add(mnu_nostyle)
        End With

        Dim mnu_clearrange As New ToolStripMenuItem
        With mnu_clearrange
            .Text = Ü(63)
            AddHandler .Click, AddressOf Stylemenuclick
            ctx_menü.Items.Add(mnu_clearrange)
        End With

        Dim menusub2 As New ToolStripSeparator
        ctx_menü.Items.Add(menusub2)

        Dim mnu_taktart As New ToolStripMenuItem
        With mnu_taktart
            .Text = Ü(64)

            TaktArten(4) = New ToolStripMenuItem
            With TaktArten(4)
                .Text = "4/4"
                AddHandler .Click, AddressOf Stylemenuclick
            End With

            TaktArten(2) = New ToolStripMenuItem
            With TaktArten(2)
                .Text = "2/2"
                AddHandler .Click, AddressOf Stylemenuclick
            End With

            TaktArten(5) = New ToolStripMenuItem
            With TaktArten(5)
                .Text = "2/4"
                AddHandler .Click, AddressOf Stylemenuclick
            End With

            TaktArten(1) = New ToolStripMenuItem
            With TaktArten(1)
                .Text = "1/2"
                AddHandler .Click, AddressOf Stylemenuclick
            End With
            TaktArten(3) = New ToolStripMenuItem
            With TaktArten(3)
                .Text = "3/4"
                AddHandler .Click, AddressOf Stylemenuclick
            End With
            TaktArten(7) = New ToolStripMenuItem
            With TaktArten(7)
                .Text = "6/8"
                AddHandler .Click, AddressOf Stylemenuclick
            End With

            TaktArten(6) = New ToolStripMenuItem
            With TaktArten(6)
                .Text = "5/4"
                AddHandler .Click, AddressOf Stylemenuclick
            End With


            TaktArten(11) = New ToolStripSeparator

            TaktArten(12) = New ToolStripMenuItem
            With TaktArten(12)
                .Text = Ü(65)
                ' As with the style entry, this item is disabled when the label reads "1".
                If Me.lbl_barnr.Text = "1" Then
                    .Enabled = False
                End If
                AddHandler .Click, AddressOf Stylemenuclick
            End With

            TaktArten(13) = New ToolStripMenuItem
            With TaktArten(13)
                .Text = Ü(66)
                AddHandler .Click, AddressOf Stylemenuclick
            End With

            ' The submenu lists the signatures in the order 5/4, 4/4, 3/4, 2/4, 2/2, 1/2, 6/8,
            ' followed by a separator and two more entries.
            .DropDownItems.Add(TaktArten(6))
            .DropDownItems.Add(TaktArten(4))
            .DropDownItems.Add(TaktArten(3))
            .DropDownItems.Add(TaktArten(5))
            .DropDownItems.Add(TaktArten(2))
            .DropDownItems.Add(TaktArten(1))
            .DropDownItems.Add(TaktArten(7))
            .DropDownItems.Add(TaktArten(11))
            .DropDownItems.Add(TaktArten(12))
            .DropDownItems.Add(TaktArten(13))

            ctx_menü.Items.Add(mnu_taktart)
        End With

        Dim menusub3 As New ToolStripSeparator
        ctx_menü.Items.Add(menusub3)

        Dim mnu_delbar As New ToolStripMenuItem
        With mnu_delbar
            .Text = Ü(120)
            AddHandler .Click, AddressOf Stylemenuclick
            ctx_menü.Items.Add(mnu_delbar)
        End With

        Dim mnu_delbars As New ToolStripMenuItem
        With mnu_delbars
            .Text = Ü(121)
            AddHandler .Click, AddressOf Stylemenuclick
            ctx_menü.Items.Add(mnu_delbars)
        End With

        Dim menusub4 As New ToolStripSeparator
        ctx_menü.Items.Add(menusub4)


        Dim mnu_addbefore As New ToolStripMenuItem
        With mnu_addbefore
            .Text = Ü(122)
            AddHandler .Click, AddressOf Stylemenuclick
            ctx_menü.Items.Add(mnu_addbefore)
        End With

        Dim mnu_addafter As New ToolStripMenuItem
        With mnu_addafter
            .Text = Ü(123)
            AddHandler .Click, AddressOf Stylemenuclick
            ctx_menü.Items.Add(mnu_addafter)
        End With


        ctx_menü.Show(Cursor.Position)

        ' The changes flag is set as soon as the menu opens, even if no item is then chosen.
        frm_main.SaveChanges = True

    End Sub


    ''' <summary>
    ''' Dispatch is by sender.ToString, which for a ToolStripItem is its Text. Any text not matched
    ''' below is taken as a substyle name.
    ''' </summary>
    Private Sub Stylemenuclick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Click
        ' Clicks on the control itself also land here through MyBase.Click, and its ToString
        ' contains the type name, so they are ignored.
        If sender.ToString.ToLower.Contains("ctl_eingabefeld") Then Exit Sub

        If sender.ToString = Ü(62) Then
            Me.lbl_substyle.Text = ""
            ' The paths that jump to weiter end by recolouring through frm_main. The
            ' time-signature and clear-range paths exit before that call.
            GoTo weiter
        End If

        If sender.ToString = Ü(63) Then
            frm_clear_range.ShowDialog()
            Exit Sub
        End If


        ' Each fixed signature writes numerator and denominator into the two labels. UpdateTaktArt
        ' then relays out the chord box and refreshes Taktart.
        If LCase(sender.ToString) = "4/4" Then
            lbl_ta1.Text = "4"
            lbl_ta2.Text = "4"
            UpdateTaktArt()
            Exit Sub
        End If


        If LCase(sender.ToString) = "3/4" Then
            lbl_ta1.Text = "3"
            lbl_ta2.Text = "4"
            UpdateTaktArt()
            Exit Sub
        End If


        If LCase(sender.ToString) = "2/2" Then
            lbl_ta1.Text = "2"
            lbl_ta2.Text = "2"
            UpdateTaktArt()
            Exit Sub
        End If

        If LCase(sender.ToString) = "1/2" Then
            lbl_ta1.Text = "1"
            lbl_ta2.Text = "2"
            UpdateTaktArt()
            Exit Sub
        End If


        If LCase(sender.ToString) = "2/4" Then
            lbl_ta1.Text = "2"
            lbl_ta2.Text = "4"
            UpdateTaktArt()
            Exit Sub
        End If


        If LCase(sender.ToString) = "6/8" Then
            lbl_ta1.Text = "6"
            lbl_ta2.Text = "8"
            UpdateTaktArt()
            Exit Sub
        End If


        If LCase(sender.ToString) = "5/4" Then
            lbl_ta1.Text = "5"
            lbl_ta2.Text = "4"
            UpdateTaktArt()
            Exit Sub
        End If
        If LCase(sender.ToString) = "2/4" Then
            lbl_ta1.Text = "2"
            lbl_ta2.Text = "4"
            UpdateTaktArt()
            Exit Sub
        End If


        If sender.ToString = Ü(65) Then
            ' Emptying both labels makes UpdateTaktArt widen the chord box again and set Taktart
            ' to "".
            lbl_ta1.Text = ""
            lbl_ta2.Text = ""
            UpdateTaktArt()
            Exit Sub
        End If

        If sender.ToString = Ü(66) Then
            frm_clear_time_range.ShowDialog()
            Exit Sub
        End If

        If sender.ToString = Ü(120) Then
            ' The bar to delete is taken from this control's bar label.
            frm_main.DeleteBar(Val(Me.lbl_barnr.Text))
            GoTo weiter
        End If

        If sender.ToString = Ü(121) Then
            frm_delbars.ShowDialog()
            GoTo weiter
        End If


        If sender.ToString = Ü(122) Then

            frm_addbars.Text = Ü(122)
            ' Direction and bar number are assigned before ShowDialog, which blocks until the
            ' dialog closes.
            frm_addbars.Davor = True
            frm_addbars.TaktNr = Val(Me.lbl_barnr.Text)
            frm_addbars.ShowDialog()
            GoTo weiter
        End If

        If sender.ToString = Ü(123) Then

            frm_addbars.Text = Ü(123)
            frm_addbars.Davor = False
            frm_addbars.TaktNr = Val(Me.lbl_barnr.Text)
            frm_addbars.ShowDialog()
            GoTo weiter
        End If


        ' Reached only when no fixed entry matched, so the clicked item's text becomes the bar's
        ' substyle.
        Me.lbl_substyle.Text = sender.ToString



weiter:

        frm_main.Update_Substyle_Colors(0)
    End Sub

    ''' <summary>
    ''' Applies the same normalisation and warning colouring as txt_chord_Leave, but can be called
    ''' directly.
    ''' </summary>
    Sub check_chords()

        ' Splitting on single spaces turns repeated spaces into empty items. These stay empty and
        ' are rejoined with spaces, and Trim removes only the outer ones.
        Dim split_string() As String = Me.txt_chord.Text.Split(" ")

        Dim Tonart As String
        Me.txt_chord.Text = ""
        Dim Warning_Needed As Boolean = False

        For Each item As String In split_string

            If Len(item) > 1 Then
                ' The first letter becomes upper case and the rest lower case, e.g. "am7/c#"
                ' becomes "Am7/c#".
                item = UCase(Mid(item, 1, 1)) & LCase(Mid(item, 2))
            Else
                item = UCase(Mid(item, 1, 1))
            End If

            ' The part after "/" gets its own leading capital: "c#" becomes "C#", so "Am7/c#" ends
            ' up as "Am7/C#".
            If InStr(item, "/") > 0 Then
                Tonart = Mid(item, InStr(item, "/") + 1)

                If Tonart.Length = 1 Then
                    Tonart = Tonart.ToUpper
                Else
                    Tonart = Mid(Tonart, 1, 1).ToUpper & Mid(Tonart, 2).ToLower
                End If

                item = Mid(item, 1, InStr(item, "/")) & Tonart
            End If

            ' ".", ":" and "%" are passed through without a chord lookup.
            If item <> "." And item <> ":" And item <> "%" Then

                Dim töne() As Ton_Info = Akkord_Töne(item)

                ' An Akkord_Töne result of length 1 counts as a warning. Empty items are excluded
                ' so that extra spaces raise no warning.
                If töne.Length = 1 And item <> "" Then
                    Warning_Needed = True
                End If

            End If


            Me.txt_chord.Text &= item & " "

        Next

        Me.txt_chord.Text = Trim(Me.txt_chord.Text)

        If Warning_Needed = True Then
            ' The warning colours both the control and the text box, and any later run with no hit
            ' sets both back to white.
            Me.BackColor = Color.Orange
            Me.txt_chord.BackColor = Color.Orange
        Else
            Me.BackColor = Color.White
            Me.txt_chord.BackColor = Color.White
        End If


    End Sub


    Private Sub txt_chord_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles txt_chord.Leave
        Dim split_string() As String = Me.txt_chord.Text.Split(" ")

        Dim Tonart As String
        ' Each assignment to Text raises TextChanged, so the font fitting below runs repeatedly
        ' while the text is rebuilt.
        Me.txt_chord.Text = ""
        Dim Warning_Needed As Boolean = False

        For Each item As String In split_string

            If Len(item) > 1 Then
                item = UCase(Mid(item, 1, 1)) & LCase(Mid(item, 2))
            Else
                item = UCase(Mid(item, 1, 1))
            End If

            If InStr(item, "/") > 0 Then
                Tonart = Mid(item, InStr(item, "/") + 1)

                If Tonart.Length = 1 Then
                    Tonart = Tonart.ToUpper
                Else
                    Tonart = Mid(Tonart, 1, 1).ToUpper & Mid(Tonart, 2).ToLower
                End If

                item = Mid(item, 1, InStr(item, "/")) & Tonart
            End If

            If item <> "." And item <> ":" And item <> "%" Then

                Dim töne() As Ton_Info = Akkord_Töne(item)

                If töne.Length = 1 And item <> "" Then
                    Warning_Needed = True
                End If

            End If


            Me.txt_chord.Text &= item & " "

        Next

        Me.txt_chord.Text = Trim(Me.txt_chord.Text)

        If Warning_Needed = True Then
            Me.BackColor = Color.Orange
            Me.txt_chord.BackColor = Color.Orange
        Else
            Me.BackColor = Color.White
            Me.txt_chord.BackColor = Color.White
        End If

    End Sub


    Private Sub TextBox1_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txt_chord.TextChanged

        ' The bitmap exists only to obtain a Graphics for MeasureString.
        Dim g As Graphics = Graphics.FromImage(New Bitmap(10, 10))
        Dim Textbox_Breite As Integer = Me.txt_chord.Width
        Dim [String] As String = Me.txt_chord.Text

        Dim Font As Font = Me.txt_chord.Font
        Dim layer_size As New SizeF

        Dim max_size As Integer = 0

        max_size = 4

        ' Sizes 4 to 12 are tried and the loop stops at the first size that is wider than the box;
        ' one point less is used. If size 9 overflows, the font becomes 8. If nothing overflows,
        ' the loop ends with 13 and the font becomes 12. If even 4 overflows, the result is 3.
        For max_size = 4 To 12

            Font = New Font(Font.Name, max_size)

            layer_size = g.MeasureString([String], Font)

            If layer_size.Width > Textbox_Breite Then
                Exit For
            End If

        Next

        Me.txt_chord.Font = New Font(Font.Name, max_size - 1)

        ' Any text change, including the rewrites made on Leave, marks the document as changed.
        frm_main.SaveChanges = True
    End Sub

    Private Sub lbl_substyle_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lbl_substyle.Click

    End Sub

    ''' <summary>
    ''' The click does nothing; the menu is built on MouseUp instead.
    ''' </summary>
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click

    End Sub

End Class
