<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frm_main
    Inherits System.Windows.Forms.Form

    'Das Formular überschreibt den Löschvorgang, um die Komponentenliste zu bereinigen.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Wird vom Windows Form-Designer benötigt.
    Private components As System.ComponentModel.IContainer

    'Hinweis: Die folgende Prozedur ist für den Windows Form-Designer erforderlich.
    'Das Bearbeiten ist mit dem Windows Form-Designer möglich.  
    'Das Bearbeiten mit dem Code-Editor ist nicht möglich.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frm_main))
        Me.StatusStrip1 = New System.Windows.Forms.StatusStrip()
        Me.lbl_stylesav = New System.Windows.Forms.ToolStripStatusLabel()
        Me.lbl_anzahlstyles = New System.Windows.Forms.ToolStripStatusLabel()
        Me.pnl_main = New System.Windows.Forms.Panel()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.grp_repeats = New System.Windows.Forms.GroupBox()
        Me.btn_down = New System.Windows.Forms.Button()
        Me.btn_up = New System.Windows.Forms.Button()
        Me.txt_times = New System.Windows.Forms.TextBox()
        Me.lbl_times = New System.Windows.Forms.Label()
        Me.txt_to = New System.Windows.Forms.TextBox()
        Me.lbl_bis = New System.Windows.Forms.Label()
        Me.txt_from = New System.Windows.Forms.TextBox()
        Me.lbl_von = New System.Windows.Forms.Label()
        Me.btn_add = New System.Windows.Forms.Button()
        Me.btn_remove = New System.Windows.Forms.Button()
        Me.btn_clear = New System.Windows.Forms.Button()
        Me.lst_repeats = New System.Windows.Forms.ListBox()
        Me.grp_arrInfos = New System.Windows.Forms.GroupBox()
        Me.btn_stylemanager = New System.Windows.Forms.Button()
        Me.cbo_styles = New System.Windows.Forms.ComboBox()
        Me.lbl_style = New System.Windows.Forms.Label()
        Me.txt_tempo = New System.Windows.Forms.TextBox()
        Me.btn_update = New System.Windows.Forms.Button()
        Me.lbl_tempo = New System.Windows.Forms.Label()
        Me.lbl_barsCount = New System.Windows.Forms.Label()
        Me.txt_bars = New System.Windows.Forms.TextBox()
        Me.chk_swing = New System.Windows.Forms.CheckBox()
        Me.chk_precount = New System.Windows.Forms.CheckBox()
        Me.txt_name = New System.Windows.Forms.TextBox()
        Me.lbl_arrName = New System.Windows.Forms.Label()
        Me.ToolStrip1 = New System.Windows.Forms.ToolStrip()
        Me.btn_new = New System.Windows.Forms.ToolStripButton()
        Me.btn_open = New System.Windows.Forms.ToolStripButton()
        Me.btn_save = New System.Windows.Forms.ToolStripButton()
        Me.btn_saveas = New System.Windows.Forms.ToolStripButton()
        Me.btn_print = New System.Windows.Forms.ToolStripButton()
        Me.toolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.btn_transpose = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator5 = New System.Windows.Forms.ToolStripSeparator()
        Me.btn_play = New System.Windows.Forms.ToolStripButton()
        Me.btn_stop = New System.Windows.Forms.ToolStripButton()
        Me.btn_savemidi = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator6 = New System.Windows.Forms.ToolStripSeparator()
        Me.btn_settings = New System.Windows.Forms.ToolStripDropDownButton()
        Me.AutoUpdateToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator()
        Me.btn_help = New System.Windows.Forms.ToolStripButton()
        Me.btn_info = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator3 = New System.Windows.Forms.ToolStripSeparator()
        Me.btn_exit = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator4 = New System.Windows.Forms.ToolStripSeparator()
        Me.btn_lang = New System.Windows.Forms.ToolStripDropDownButton()
        Me.btn_us = New System.Windows.Forms.ToolStripMenuItem()
        Me.btn_de = New System.Windows.Forms.ToolStripMenuItem()
        Me.btn_es = New System.Windows.Forms.ToolStripMenuItem()
        Me.btn_fr = New System.Windows.Forms.ToolStripMenuItem()
        Me.SaveFileDialog1 = New System.Windows.Forms.SaveFileDialog()
        Me.OpenFileDialog1 = New System.Windows.Forms.OpenFileDialog()
        Me.SaveFileDialog2 = New System.Windows.Forms.SaveFileDialog()
        Me.Timer1 = New System.Windows.Forms.Timer(Me.components)
        Me.Wmp = New AxWMPLib.AxWindowsMediaPlayer()
        Me.WebBrowser1 = New System.Windows.Forms.WebBrowser()
        Me.StatusStrip1.SuspendLayout()
        Me.Panel1.SuspendLayout()
        Me.grp_repeats.SuspendLayout()
        Me.grp_arrInfos.SuspendLayout()
        Me.ToolStrip1.SuspendLayout()
        CType(Me.Wmp, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'StatusStrip1
        '
        Me.StatusStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.lbl_stylesav, Me.lbl_anzahlstyles})
        Me.StatusStrip1.Location = New System.Drawing.Point(0, 474)
        Me.StatusStrip1.Name = "StatusStrip1"
        Me.StatusStrip1.Size = New System.Drawing.Size(798, 22)
        Me.StatusStrip1.SizingGrip = False
        Me.StatusStrip1.TabIndex = 2
        Me.StatusStrip1.Text = "StatusStrip1"
        '
        'lbl_stylesav
        '
        Me.lbl_stylesav.Name = "lbl_stylesav"
        Me.lbl_stylesav.Size = New System.Drawing.Size(89, 17)
        Me.lbl_stylesav.Text = "Styles available:"
        '
        'lbl_anzahlstyles
        '
        Me.lbl_anzahlstyles.Name = "lbl_anzahlstyles"
        Me.lbl_anzahlstyles.Size = New System.Drawing.Size(13, 17)
        Me.lbl_anzahlstyles.Text = "0"
        '
        'pnl_main
        '
        Me.pnl_main.AutoScroll = True
        Me.pnl_main.BackColor = System.Drawing.SystemColors.Control
        Me.pnl_main.Location = New System.Drawing.Point(253, 80)
        Me.pnl_main.Name = "pnl_main"
        Me.pnl_main.Size = New System.Drawing.Size(529, 383)
        Me.pnl_main.TabIndex = 4
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.grp_repeats)
        Me.Panel1.Controls.Add(Me.grp_arrInfos)
        Me.Panel1.Location = New System.Drawing.Point(12, 68)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(238, 395)
        Me.Panel1.TabIndex = 5
        '
        'grp_repeats
        '
        Me.grp_repeats.Controls.Add(Me.btn_down)
        Me.grp_repeats.Controls.Add(Me.btn_up)
        Me.grp_repeats.Controls.Add(Me.txt_times)
        Me.grp_repeats.Controls.Add(Me.lbl_times)
        Me.grp_repeats.Controls.Add(Me.txt_to)
        Me.grp_repeats.Controls.Add(Me.lbl_bis)
        Me.grp_repeats.Controls.Add(Me.txt_from)
        Me.grp_repeats.Controls.Add(Me.lbl_von)
        Me.grp_repeats.Controls.Add(Me.btn_add)
        Me.grp_repeats.Controls.Add(Me.btn_remove)
        Me.grp_repeats.Controls.Add(Me.btn_clear)
        Me.grp_repeats.Controls.Add(Me.lst_repeats)
        Me.grp_repeats.Location = New System.Drawing.Point(6, 214)
        Me.grp_repeats.Name = "grp_repeats"
        Me.grp_repeats.Size = New System.Drawing.Size(227, 171)
        Me.grp_repeats.TabIndex = 4
        Me.grp_repeats.TabStop = False
        Me.grp_repeats.Text = "Repeat / Progression:"
        '
        'btn_down
        '
        Me.btn_down.Image = My.Resources.Resources.arrow_270_medium
        Me.btn_down.Location = New System.Drawing.Point(198, 40)
        Me.btn_down.Name = "btn_down"
        Me.btn_down.Size = New System.Drawing.Size(22, 23)
        Me.btn_down.TabIndex = 11
        Me.btn_down.UseVisualStyleBackColor = True
        '
        'btn_up
        '
        Me.btn_up.Image = My.Resources.Resources.arrow_090_medium
        Me.btn_up.Location = New System.Drawing.Point(198, 18)
        Me.btn_up.Name = "btn_up"
        Me.btn_up.Size = New System.Drawing.Size(22, 23)
        Me.btn_up.TabIndex = 10
        Me.btn_up.UseVisualStyleBackColor = True
        '
        'txt_times
        '
        Me.txt_times.Location = New System.Drawing.Point(182, 144)
        Me.txt_times.MaxLength = 2
        Me.txt_times.Name = "txt_times"
        Me.txt_times.Size = New System.Drawing.Size(38, 20)
        Me.txt_times.TabIndex = 9
        '
        'lbl_times
        '
        Me.lbl_times.AutoSize = True
        Me.lbl_times.Location = New System.Drawing.Point(143, 147)
        Me.lbl_times.Name = "lbl_times"
        Me.lbl_times.Size = New System.Drawing.Size(38, 13)
        Me.lbl_times.TabIndex = 8
        Me.lbl_times.Text = "Times:"
        '
        'txt_to
        '
        Me.txt_to.Location = New System.Drawing.Point(104, 144)
        Me.txt_to.MaxLength = 3
        Me.txt_to.Name = "txt_to"
        Me.txt_to.Size = New System.Drawing.Size(38, 20)
        Me.txt_to.TabIndex = 7
        '
        'lbl_bis
        '
        Me.lbl_bis.AutoSize = True
        Me.lbl_bis.Location = New System.Drawing.Point(79, 147)
        Me.lbl_bis.Name = "lbl_bis"
        Me.lbl_bis.Size = New System.Drawing.Size(23, 13)
        Me.lbl_bis.TabIndex = 6
        Me.lbl_bis.Text = "To:"
        '
        'txt_from
        '
        Me.txt_from.Location = New System.Drawing.Point(40, 144)
        Me.txt_from.MaxLength = 3
        Me.txt_from.Name = "txt_from"
        Me.txt_from.Size = New System.Drawing.Size(38, 20)
        Me.txt_from.TabIndex = 5
        '
        'lbl_von
        '
        Me.lbl_von.AutoSize = True
        Me.lbl_von.Location = New System.Drawing.Point(5, 147)
        Me.lbl_von.Name = "lbl_von"
        Me.lbl_von.Size = New System.Drawing.Size(33, 13)
        Me.lbl_von.TabIndex = 4
        Me.lbl_von.Text = "From:"
        '
        'btn_add
        '
        Me.btn_add.Location = New System.Drawing.Point(5, 108)
        Me.btn_add.Name = "btn_add"
        Me.btn_add.Size = New System.Drawing.Size(58, 21)
        Me.btn_add.TabIndex = 3
        Me.btn_add.Text = "Add"
        Me.btn_add.UseVisualStyleBackColor = True
        '
        'btn_remove
        '
        Me.btn_remove.Location = New System.Drawing.Point(98, 108)
        Me.btn_remove.Name = "btn_remove"
        Me.btn_remove.Size = New System.Drawing.Size(58, 21)
        Me.btn_remove.TabIndex = 2
        Me.btn_remove.Text = "Remove"
        Me.btn_remove.UseVisualStyleBackColor = True
        '
        'btn_clear
        '
        Me.btn_clear.Location = New System.Drawing.Point(162, 108)
        Me.btn_clear.Name = "btn_clear"
        Me.btn_clear.Size = New System.Drawing.Size(58, 21)
        Me.btn_clear.TabIndex = 1
        Me.btn_clear.Text = "Clear"
        Me.btn_clear.UseVisualStyleBackColor = True
        '
        'lst_repeats
        '
        Me.lst_repeats.FormattingEnabled = True
        Me.lst_repeats.Location = New System.Drawing.Point(6, 19)
        Me.lst_repeats.Name = "lst_repeats"
        Me.lst_repeats.Size = New System.Drawing.Size(192, 82)
        Me.lst_repeats.TabIndex = 0
        '
        'grp_arrInfos
        '
        Me.grp_arrInfos.Controls.Add(Me.btn_stylemanager)
        Me.grp_arrInfos.Controls.Add(Me.cbo_styles)
        Me.grp_arrInfos.Controls.Add(Me.lbl_style)
        Me.grp_arrInfos.Controls.Add(Me.txt_tempo)
        Me.grp_arrInfos.Controls.Add(Me.btn_update)
        Me.grp_arrInfos.Controls.Add(Me.lbl_tempo)
        Me.grp_arrInfos.Controls.Add(Me.lbl_barsCount)
        Me.grp_arrInfos.Controls.Add(Me.txt_bars)
        Me.grp_arrInfos.Controls.Add(Me.chk_swing)
        Me.grp_arrInfos.Controls.Add(Me.chk_precount)
        Me.grp_arrInfos.Controls.Add(Me.txt_name)
        Me.grp_arrInfos.Controls.Add(Me.lbl_arrName)
        Me.grp_arrInfos.Location = New System.Drawing.Point(6, 3)
        Me.grp_arrInfos.Name = "grp_arrInfos"
        Me.grp_arrInfos.Size = New System.Drawing.Size(227, 205)
        Me.grp_arrInfos.TabIndex = 3
        Me.grp_arrInfos.TabStop = False
        Me.grp_arrInfos.Text = "Arrangement Infos"
        '
        'btn_stylemanager
        '
        Me.btn_stylemanager.Location = New System.Drawing.Point(87, 178)
        Me.btn_stylemanager.Name = "btn_stylemanager"
        Me.btn_stylemanager.Size = New System.Drawing.Size(134, 21)
        Me.btn_stylemanager.TabIndex = 8
        Me.btn_stylemanager.Text = "Open Style Manager"
        Me.btn_stylemanager.UseVisualStyleBackColor = True
        '
        'cbo_styles
        '
        Me.cbo_styles.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbo_styles.FormattingEnabled = True
        Me.cbo_styles.Location = New System.Drawing.Point(87, 153)
        Me.cbo_styles.Name = "cbo_styles"
        Me.cbo_styles.Size = New System.Drawing.Size(134, 21)
        Me.cbo_styles.TabIndex = 7
        '
        'lbl_style
        '
        Me.lbl_style.AutoSize = True
        Me.lbl_style.Location = New System.Drawing.Point(6, 157)
        Me.lbl_style.Name = "lbl_style"
        Me.lbl_style.Size = New System.Drawing.Size(33, 13)
        Me.lbl_style.TabIndex = 6
        Me.lbl_style.Text = "Style:"
        '
        'txt_tempo
        '
        Me.txt_tempo.Location = New System.Drawing.Point(87, 101)
        Me.txt_tempo.MaxLength = 3
        Me.txt_tempo.Name = "txt_tempo"
        Me.txt_tempo.Size = New System.Drawing.Size(42, 20)
        Me.txt_tempo.TabIndex = 5
        Me.txt_tempo.Text = "120"
        '
        'btn_update
        '
        Me.btn_update.Image = My.Resources.Resources.tick
        Me.btn_update.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btn_update.Location = New System.Drawing.Point(135, 127)
        Me.btn_update.Name = "btn_update"
        Me.btn_update.Size = New System.Drawing.Size(86, 20)
        Me.btn_update.TabIndex = 2
        Me.btn_update.Text = "Update"
        Me.btn_update.UseVisualStyleBackColor = True
        '
        'lbl_tempo
        '
        Me.lbl_tempo.AutoSize = True
        Me.lbl_tempo.Location = New System.Drawing.Point(6, 104)
        Me.lbl_tempo.Name = "lbl_tempo"
        Me.lbl_tempo.Size = New System.Drawing.Size(43, 13)
        Me.lbl_tempo.TabIndex = 4
        Me.lbl_tempo.Text = "Tempo:"
        '
        'lbl_barsCount
        '
        Me.lbl_barsCount.AutoSize = True
        Me.lbl_barsCount.Location = New System.Drawing.Point(6, 130)
        Me.lbl_barsCount.Name = "lbl_barsCount"
        Me.lbl_barsCount.Size = New System.Drawing.Size(61, 13)
        Me.lbl_barsCount.TabIndex = 0
        Me.lbl_barsCount.Text = "Bars count:"
        '
        'txt_bars
        '
        Me.txt_bars.Location = New System.Drawing.Point(87, 127)
        Me.txt_bars.MaxLength = 3
        Me.txt_bars.Name = "txt_bars"
        Me.txt_bars.Size = New System.Drawing.Size(42, 20)
        Me.txt_bars.TabIndex = 1
        Me.txt_bars.Text = "16"
        '
        'chk_swing
        '
        Me.chk_swing.AutoSize = True
        Me.chk_swing.Location = New System.Drawing.Point(87, 82)
        Me.chk_swing.Name = "chk_swing"
        Me.chk_swing.Size = New System.Drawing.Size(55, 17)
        Me.chk_swing.TabIndex = 3
        Me.chk_swing.Text = "Swing"
        Me.chk_swing.UseVisualStyleBackColor = True
        '
        'chk_precount
        '
        Me.chk_precount.AutoSize = True
        Me.chk_precount.Location = New System.Drawing.Point(87, 59)
        Me.chk_precount.Name = "chk_precount"
        Me.chk_precount.Size = New System.Drawing.Size(111, 17)
        Me.chk_precount.TabIndex = 2
        Me.chk_precount.Text = "Pre-count one bar"
        Me.chk_precount.UseVisualStyleBackColor = True
        '
        'txt_name
        '
        Me.txt_name.Location = New System.Drawing.Point(87, 33)
        Me.txt_name.Name = "txt_name"
        Me.txt_name.Size = New System.Drawing.Size(134, 20)
        Me.txt_name.TabIndex = 1
        '
        'lbl_arrName
        '
        Me.lbl_arrName.AutoSize = True
        Me.lbl_arrName.Location = New System.Drawing.Point(6, 36)
        Me.lbl_arrName.Name = "lbl_arrName"
        Me.lbl_arrName.Size = New System.Drawing.Size(38, 13)
        Me.lbl_arrName.TabIndex = 0
        Me.lbl_arrName.Text = "Name:"
        '
        'ToolStrip1
        '
        Me.ToolStrip1.AutoSize = False
        Me.ToolStrip1.Dock = System.Windows.Forms.DockStyle.None
        Me.ToolStrip1.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden
        Me.ToolStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.btn_new, Me.btn_open, Me.btn_save, Me.btn_saveas, Me.btn_print, Me.toolStripSeparator1, Me.btn_transpose, Me.ToolStripSeparator5, Me.btn_play, Me.btn_stop, Me.btn_savemidi, Me.ToolStripSeparator6, Me.btn_settings, Me.ToolStripSeparator2, Me.btn_help, Me.btn_info, Me.ToolStripSeparator3, Me.btn_exit, Me.ToolStripSeparator4, Me.btn_lang})
        Me.ToolStrip1.LayoutStyle = System.Windows.Forms.ToolStripLayoutStyle.Flow
        Me.ToolStrip1.Location = New System.Drawing.Point(9, 7)
        Me.ToolStrip1.Name = "ToolStrip1"
        Me.ToolStrip1.Size = New System.Drawing.Size(773, 58)
        Me.ToolStrip1.TabIndex = 6
        Me.ToolStrip1.Text = "ToolStrip1"
        '
        'btn_new
        '
        Me.btn_new.Image = CType(resources.GetObject("btn_new.Image"), System.Drawing.Image)
        Me.btn_new.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btn_new.Name = "btn_new"
        Me.btn_new.Size = New System.Drawing.Size(51, 20)
        Me.btn_new.Text = "New"
        '
        'btn_open
        '
        Me.btn_open.Image = CType(resources.GetObject("btn_open.Image"), System.Drawing.Image)
        Me.btn_open.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btn_open.Name = "btn_open"
        Me.btn_open.Size = New System.Drawing.Size(56, 20)
        Me.btn_open.Text = "Open"
        '
        'btn_save
        '
        Me.btn_save.Image = CType(resources.GetObject("btn_save.Image"), System.Drawing.Image)
        Me.btn_save.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btn_save.Name = "btn_save"
        Me.btn_save.Size = New System.Drawing.Size(51, 20)
        Me.btn_save.Text = "Save"
        '
        'btn_saveas
        '
        Me.btn_saveas.Image = CType(resources.GetObject("btn_saveas.Image"), System.Drawing.Image)
        Me.btn_saveas.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btn_saveas.Name = "btn_saveas"
        Me.btn_saveas.Size = New System.Drawing.Size(67, 20)
        Me.btn_saveas.Text = "Save As"
        '
        'btn_print
        '
        Me.btn_print.Image = CType(resources.GetObject("btn_print.Image"), System.Drawing.Image)
        Me.btn_print.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btn_print.Name = "btn_print"
        Me.btn_print.Size = New System.Drawing.Size(52, 20)
        Me.btn_print.Text = "Print"
        '
        'toolStripSeparator1
        '
        Me.toolStripSeparator1.Name = "toolStripSeparator1"
        Me.toolStripSeparator1.Size = New System.Drawing.Size(6, 23)
        '
        'btn_transpose
        '
        Me.btn_transpose.Image = CType(resources.GetObject("btn_transpose.Image"), System.Drawing.Image)
        Me.btn_transpose.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btn_transpose.Name = "btn_transpose"
        Me.btn_transpose.Size = New System.Drawing.Size(81, 20)
        Me.btn_transpose.Text = "Transpose"
        '
        'ToolStripSeparator5
        '
        Me.ToolStripSeparator5.Name = "ToolStripSeparator5"
        Me.ToolStripSeparator5.Size = New System.Drawing.Size(6, 23)
        '
        'btn_play
        '
        Me.btn_play.Image = CType(resources.GetObject("btn_play.Image"), System.Drawing.Image)
        Me.btn_play.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btn_play.Name = "btn_play"
        Me.btn_play.Size = New System.Drawing.Size(49, 20)
        Me.btn_play.Text = "Play"
        '
        'btn_stop
        '
        Me.btn_stop.Image = CType(resources.GetObject("btn_stop.Image"), System.Drawing.Image)
        Me.btn_stop.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btn_stop.Name = "btn_stop"
        Me.btn_stop.Size = New System.Drawing.Size(51, 20)
        Me.btn_stop.Text = "Stop"
        '
        'btn_savemidi
        '
        Me.btn_savemidi.Image = CType(resources.GetObject("btn_savemidi.Image"), System.Drawing.Image)
        Me.btn_savemidi.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btn_savemidi.Name = "btn_savemidi"
        Me.btn_savemidi.Size = New System.Drawing.Size(79, 20)
        Me.btn_savemidi.Text = "Save MIDI"
        '
        'ToolStripSeparator6
        '
        Me.ToolStripSeparator6.Name = "ToolStripSeparator6"
        Me.ToolStripSeparator6.Size = New System.Drawing.Size(6, 23)
        '
        'btn_settings
        '
        Me.btn_settings.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.AutoUpdateToolStripMenuItem})
        Me.btn_settings.Image = CType(resources.GetObject("btn_settings.Image"), System.Drawing.Image)
        Me.btn_settings.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btn_settings.Name = "btn_settings"
        Me.btn_settings.Size = New System.Drawing.Size(78, 20)
        Me.btn_settings.Text = "Settings"
        '
        'AutoUpdateToolStripMenuItem
        '
        Me.AutoUpdateToolStripMenuItem.Checked = True
        Me.AutoUpdateToolStripMenuItem.CheckOnClick = True
        Me.AutoUpdateToolStripMenuItem.CheckState = System.Windows.Forms.CheckState.Checked
        Me.AutoUpdateToolStripMenuItem.Name = "AutoUpdateToolStripMenuItem"
        Me.AutoUpdateToolStripMenuItem.Size = New System.Drawing.Size(138, 22)
        Me.AutoUpdateToolStripMenuItem.Text = "AutoUpdate"
        '
        'ToolStripSeparator2
        '
        Me.ToolStripSeparator2.Name = "ToolStripSeparator2"
        Me.ToolStripSeparator2.Size = New System.Drawing.Size(6, 23)
        '
        'btn_help
        '
        Me.btn_help.Image = CType(resources.GetObject("btn_help.Image"), System.Drawing.Image)
        Me.btn_help.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btn_help.Name = "btn_help"
        Me.btn_help.Size = New System.Drawing.Size(52, 20)
        Me.btn_help.Text = "Help"
        '
        'btn_info
        '
        Me.btn_info.Image = CType(resources.GetObject("btn_info.Image"), System.Drawing.Image)
        Me.btn_info.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btn_info.Name = "btn_info"
        Me.btn_info.Size = New System.Drawing.Size(48, 20)
        Me.btn_info.Text = "Info"
        '
        'ToolStripSeparator3
        '
        Me.ToolStripSeparator3.Name = "ToolStripSeparator3"
        Me.ToolStripSeparator3.Size = New System.Drawing.Size(6, 23)
        '
        'btn_exit
        '
        Me.btn_exit.Image = CType(resources.GetObject("btn_exit.Image"), System.Drawing.Image)
        Me.btn_exit.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btn_exit.Name = "btn_exit"
        Me.btn_exit.Size = New System.Drawing.Size(45, 20)
        Me.btn_exit.Text = "Exit"
        '
        'ToolStripSeparator4
        '
        Me.ToolStripSeparator4.Name = "ToolStripSeparator4"
        Me.ToolStripSeparator4.Size = New System.Drawing.Size(6, 23)
        '
        'btn_lang
        '
        Me.btn_lang.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.btn_lang.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.btn_us, Me.btn_de, Me.btn_es, Me.btn_fr})
        Me.btn_lang.Image = My.Resources.Resources.us
        Me.btn_lang.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btn_lang.Name = "btn_lang"
        Me.btn_lang.Size = New System.Drawing.Size(29, 20)
        Me.btn_lang.Text = "Language / ÄSprache"
        '
        'btn_us
        '
        Me.btn_us.Checked = True
        Me.btn_us.CheckOnClick = True
        Me.btn_us.CheckState = System.Windows.Forms.CheckState.Checked
        Me.btn_us.Image = My.Resources.Resources.us
        Me.btn_us.Name = "btn_us"
        Me.btn_us.Size = New System.Drawing.Size(117, 22)
        Me.btn_us.Text = "English"
        '
        'btn_de
        '
        Me.btn_de.CheckOnClick = True
        Me.btn_de.Image = My.Resources.Resources.de
        Me.btn_de.Name = "btn_de"
        Me.btn_de.Size = New System.Drawing.Size(117, 22)
        Me.btn_de.Text = "Deutsch"
        '
        'btn_es
        '
        Me.btn_es.CheckOnClick = True
        Me.btn_es.Image = My.Resources.Resources.es
        Me.btn_es.Name = "btn_es"
        Me.btn_es.Size = New System.Drawing.Size(117, 22)
        Me.btn_es.Text = "Español"
        '
        'btn_fr
        '
        Me.btn_fr.CheckOnClick = True
        Me.btn_fr.Image = My.Resources.Resources.fr
        Me.btn_fr.Name = "btn_fr"
        Me.btn_fr.Size = New System.Drawing.Size(117, 22)
        Me.btn_fr.Text = "Français"
        '
        'SaveFileDialog1
        '
        Me.SaveFileDialog1.DefaultExt = "b2p"
        Me.SaveFileDialog1.Filter = "IxbeRa Arrangements|*.b2pa"
        Me.SaveFileDialog1.Title = "Save Arrangement"
        '
        'OpenFileDialog1
        '
        Me.OpenFileDialog1.Filter = "IxbeRa Arrangements|*.b2pa"
        Me.OpenFileDialog1.Title = "Open Arrangement"
        '
        'SaveFileDialog2
        '
        Me.SaveFileDialog2.Filter = "Midi-Files|*.mid"
        Me.SaveFileDialog2.Title = "Export MIDI File"
        '
        'Timer1
        '
        Me.Timer1.Enabled = True
        '
        'Wmp
        '
        Me.Wmp.Enabled = True
        Me.Wmp.Location = New System.Drawing.Point(833, 469)
        Me.Wmp.Name = "Wmp"
        Me.Wmp.OcxState = CType(resources.GetObject("Wmp.OcxState"), System.Windows.Forms.AxHost.State)
        Me.Wmp.Size = New System.Drawing.Size(770, 45)
        Me.Wmp.TabIndex = 7
        Me.Wmp.Visible = False
        '
        'WebBrowser1
        '
        Me.WebBrowser1.Location = New System.Drawing.Point(993, 80)
        Me.WebBrowser1.MinimumSize = New System.Drawing.Size(20, 20)
        Me.WebBrowser1.Name = "WebBrowser1"
        Me.WebBrowser1.Size = New System.Drawing.Size(250, 250)
        Me.WebBrowser1.TabIndex = 8
        Me.WebBrowser1.Visible = False
        '
        'frm_main
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(798, 496)
        Me.Controls.Add(Me.WebBrowser1)
        Me.Controls.Add(Me.Wmp)
        Me.Controls.Add(Me.ToolStrip1)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.pnl_main)
        Me.Controls.Add(Me.StatusStrip1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.Name = "frm_main"
        Me.SizeGripStyle = System.Windows.Forms.SizeGripStyle.Hide
        Me.Text = "IxbeRa 2.0"
        Me.StatusStrip1.ResumeLayout(False)
        Me.StatusStrip1.PerformLayout()
        Me.Panel1.ResumeLayout(False)
        Me.grp_repeats.ResumeLayout(False)
        Me.grp_repeats.PerformLayout()
        Me.grp_arrInfos.ResumeLayout(False)
        Me.grp_arrInfos.PerformLayout()
        Me.ToolStrip1.ResumeLayout(False)
        Me.ToolStrip1.PerformLayout()
        CType(Me.Wmp, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents StatusStrip1 As System.Windows.Forms.StatusStrip
    Friend WithEvents lbl_stylesav As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents lbl_anzahlstyles As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents pnl_main As System.Windows.Forms.Panel
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents btn_update As System.Windows.Forms.Button
    Friend WithEvents txt_bars As System.Windows.Forms.TextBox
    Friend WithEvents lbl_barsCount As System.Windows.Forms.Label
    Friend WithEvents ToolStrip1 As System.Windows.Forms.ToolStrip
    Friend WithEvents btn_play As System.Windows.Forms.ToolStripButton
    Friend WithEvents grp_arrInfos As System.Windows.Forms.GroupBox
    Friend WithEvents txt_name As System.Windows.Forms.TextBox
    Friend WithEvents lbl_arrName As System.Windows.Forms.Label
    Friend WithEvents txt_tempo As System.Windows.Forms.TextBox
    Friend WithEvents lbl_tempo As System.Windows.Forms.Label
    Friend WithEvents chk_swing As System.Windows.Forms.CheckBox
    Friend WithEvents chk_precount As System.Windows.Forms.CheckBox
    Friend WithEvents grp_repeats As System.Windows.Forms.GroupBox
    Friend WithEvents btn_add As System.Windows.Forms.Button
    Friend WithEvents btn_remove As System.Windows.Forms.Button
    Friend WithEvents btn_clear As System.Windows.Forms.Button
    Friend WithEvents lst_repeats As System.Windows.Forms.ListBox
    Friend WithEvents txt_times As System.Windows.Forms.TextBox
    Friend WithEvents lbl_times As System.Windows.Forms.Label
    Friend WithEvents txt_to As System.Windows.Forms.TextBox
    Friend WithEvents lbl_bis As System.Windows.Forms.Label
    Friend WithEvents txt_from As System.Windows.Forms.TextBox
    Friend WithEvents lbl_von As System.Windows.Forms.Label
    Friend WithEvents btn_down As System.Windows.Forms.Button
    Friend WithEvents btn_up As System.Windows.Forms.Button
    Friend WithEvents cbo_styles As System.Windows.Forms.ComboBox
    Friend WithEvents lbl_style As System.Windows.Forms.Label
    Friend WithEvents SaveFileDialog1 As System.Windows.Forms.SaveFileDialog
    Friend WithEvents OpenFileDialog1 As System.Windows.Forms.OpenFileDialog
    Friend WithEvents btn_new As System.Windows.Forms.ToolStripButton
    Friend WithEvents btn_open As System.Windows.Forms.ToolStripButton
    Friend WithEvents btn_saveas As System.Windows.Forms.ToolStripButton
    Friend WithEvents toolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents btn_save As System.Windows.Forms.ToolStripButton
    Friend WithEvents btn_stop As System.Windows.Forms.ToolStripButton
    Friend WithEvents btn_savemidi As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents btn_info As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator3 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents btn_exit As System.Windows.Forms.ToolStripButton
    Friend WithEvents btn_stylemanager As System.Windows.Forms.Button
    Friend WithEvents Wmp As AxWMPLib.AxWindowsMediaPlayer
    Friend WithEvents SaveFileDialog2 As System.Windows.Forms.SaveFileDialog
    Friend WithEvents Timer1 As System.Windows.Forms.Timer
    Friend WithEvents ToolStripSeparator4 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents btn_lang As System.Windows.Forms.ToolStripDropDownButton
    Friend WithEvents btn_us As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents btn_de As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents btn_transpose As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator5 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents btn_print As System.Windows.Forms.ToolStripButton
    Friend WithEvents btn_es As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents btn_fr As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents WebBrowser1 As System.Windows.Forms.WebBrowser
    Friend WithEvents btn_settings As System.Windows.Forms.ToolStripDropDownButton
    Friend WithEvents AutoUpdateToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator6 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents btn_help As System.Windows.Forms.ToolStripButton

End Class
