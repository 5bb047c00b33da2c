<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class IVMMain
    'Das Formular überschreibt den Löschvorgang, um die Komponentenliste zu bereinigen.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Wird vom Windows Form-Designer benötigt.
    Private components As System.ComponentModel.IContainer

    'Hinweis: Die folgende Prozedur ist für den Windows Form-Designer erforderlich.
    'Das Bearbeiten ist mit dem Windows Form-Designer möglich.  
    'Das Bearbeiten mit dem Code-Editor ist nicht möglich.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim DataGridViewCellStyle9 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle10 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle11 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(IVMMain))
        Me.toolTipMain = New System.Windows.Forms.ToolTip(Me.components)
        Me.picFilter = New System.Windows.Forms.PictureBox()
        Me.cmnuFilter = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.mnuOpLike = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.mnuAllCells = New System.Windows.Forms.ToolStripMenuItem()
        Me.DataGridViewImageColumn1 = New System.Windows.Forms.DataGridViewImageColumn()
        Me.errPro = New System.Windows.Forms.ErrorProvider(Me.components)
        Me.panMain = New System.Windows.Forms.Panel()
        Me.tabMain = New System.Windows.Forms.TabControl()
        Me.tpLiegList = New System.Windows.Forms.TabPage()
        Me.panKUInv = New System.Windows.Forms.SplitContainer()
        Me.FlowLayoutPanel1 = New System.Windows.Forms.FlowLayoutPanel()
        Me.txtFilter = New System.Windows.Forms.TextBox()
        Me.dtpFilterBis = New System.Windows.Forms.DateTimePicker()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.dtpFilterVon = New System.Windows.Forms.DateTimePicker()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.cmbFilter = New System.Windows.Forms.ComboBox()
        Me.cmbStandort = New System.Windows.Forms.ComboBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.cmdVerwaltung = New System.Windows.Forms.Button()
        Me.cmsVerwaltung = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.cmnuInventar = New System.Windows.Forms.ToolStripMenuItem()
        Me.chkGeloeschte = New System.Windows.Forms.CheckBox()
        Me.chkRaumZuw = New System.Windows.Forms.CheckBox()
        Me.lnkDetails = New System.Windows.Forms.LinkLabel()
        Me.lblFilter = New System.Windows.Forms.Label()
        Me.dgInv = New ISH.ADGV.AdvancedDataGridView()
        Me.colSelected = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.colAnlagennummer = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colAnlagenUnterNr = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colKostenStelle = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colWirtschaftsKoerper = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colAnlagenklasse = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colSAktivierungsDatum = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colZuweisungsDatum = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colInventarNr = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colBezeichnung = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colBezeichnung2 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colSerienNr = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colAEND_AKOSTENSTELLE = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colIXFMS_RKVID = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colNichtGefunden = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colVonDat = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colBarcode = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colAbtDienst = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colAWERT = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colRWERT = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colSpan = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.cmnuKU = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.mnuNew = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuDelete = New System.Windows.Forms.ToolStripMenuItem()
        Me.KopierenToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator()
        Me.mnuSelectAll = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuDeselectAll = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuInvert = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator3 = New System.Windows.Forms.ToolStripSeparator()
        Me.mnuFirstLine = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuLastLine = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuUncutLines = New System.Windows.Forms.ToolStripMenuItem()
        Me.tpDesign = New System.Windows.Forms.TabPage()
        Me.lblNoRights = New System.Windows.Forms.Label()
        Me.panNoDataSource = New System.Windows.Forms.Panel()
        Me.Label38 = New System.Windows.Forms.Label()
        Me.panTop = New System.Windows.Forms.Panel()
        Me.hlp = New ISH.BLL.ISHHelpProvider()
        Me.Timer1 = New System.Windows.Forms.Timer(Me.components)
        CType(Me.picFilter, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.cmnuFilter.SuspendLayout()
        CType(Me.errPro, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.panMain.SuspendLayout()
        Me.tabMain.SuspendLayout()
        Me.tpLiegList.SuspendLayout()
        CType(Me.panKUInv, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.panKUInv.Panel1.SuspendLayout()
        Me.panKUInv.SuspendLayout()
        Me.FlowLayoutPanel1.SuspendLayout()
        Me.cmsVerwaltung.SuspendLayout()
        CType(Me.dgInv, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.cmnuKU.SuspendLayout()
        Me.tpDesign.SuspendLayout()
        Me.panNoDataSource.SuspendLayout()
        Me.SuspendLayout
        '
        'toolTipMain
        '
        Me.toolTipMain.AutoPopDelay = 5000
        Me.toolTipMain.InitialDelay = 300
        Me.toolTipMain.ReshowDelay = 100
        '
        'picFilter
        '
        Me.picFilter.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right),System.Windows.Forms.AnchorStyles)
        Me.picFilter.BackColor = System.Drawing.Color.WhiteSmoke
        Me.picFilter.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.picFilter.ContextMenuStrip = Me.cmnuFilter
        Me.picFilter.Location = New System.Drawing.Point(907, 3)
        Me.picFilter.Name = "picFilter"
        Me.picFilter.Size = New System.Drawing.Size(22, 22)
        Me.picFilter.SizeMode = System.Windows.Forms.PictureBoxSizeMode.CenterImage
        Me.picFilter.TabIndex = 18
        Me.picFilter.TabStop = false
        Me.toolTipMain.SetToolTip(Me.picFilter, "Suche wiederholen")
        '
        'cmnuFilter
        '
        Me.cmnuFilter.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuOpLike, Me.ToolStripSeparator1, Me.mnuAllCells})
        Me.cmnuFilter.Name = "cmnuFilter"
        Me.cmnuFilter.Size = New System.Drawing.Size(213, 54)
        '
        'mnuOpLike
        '
        Me.mnuOpLike.Checked = true
        Me.mnuOpLike.CheckOnClick = true
        Me.mnuOpLike.CheckState = System.Windows.Forms.CheckState.Checked
        Me.mnuOpLike.Name = "mnuOpLike"
        Me.mnuOpLike.Size = New System.Drawing.Size(212, 22)
        Me.mnuOpLike.Text = "Teil des Feldes vergleichen"
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(209, 6)
        '
        'mnuAllCells
        '
        Me.mnuAllCells.Checked = true
        Me.mnuAllCells.CheckOnClick = true
        Me.mnuAllCells.CheckState = System.Windows.Forms.CheckState.Checked
        Me.mnuAllCells.Name = "mnuAllCells"
        Me.mnuAllCells.Size = New System.Drawing.Size(212, 22)
        Me.mnuAllCells.Text = "Alle Felder"
        '
        'DataGridViewImageColumn1
        '
        Me.DataGridViewImageColumn1.HeaderText = "Web Link"
        Me.DataGridViewImageColumn1.ImageLayout = System.Windows.Forms.DataGridViewImageCellLayout.Stretch
        Me.DataGridViewImageColumn1.Name = "DataGridViewImageColumn1"
        Me.DataGridViewImageColumn1.ReadOnly = true
        '
        'errPro
        '
        Me.errPro.BlinkStyle = System.Windows.Forms.ErrorBlinkStyle.NeverBlink
        Me.errPro.ContainerControl = Me
        '
        'panMain
        '
        Me.panMain.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right),System.Windows.Forms.AnchorStyles)
        Me.panMain.BackColor = System.Drawing.Color.Transparent
        Me.panMain.Controls.Add(Me.tabMain)
        Me.panMain.Location = New System.Drawing.Point(7, 66)
        Me.panMain.Name = "panMain"
        Me.panMain.Size = New System.Drawing.Size(1026, 556)
        Me.panMain.TabIndex = 6
        '
        'tabMain
        '
        Me.tabMain.AllowDrop = true
        Me.tabMain.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right),System.Windows.Forms.AnchorStyles)
        Me.tabMain.Controls.Add(Me.tpLiegList)
        Me.tabMain.Controls.Add(Me.tpDesign)
        Me.tabMain.Location = New System.Drawing.Point(3, 3)
        Me.tabMain.Multiline = true
        Me.tabMain.Name = "tabMain"
        Me.tabMain.SelectedIndex = 0
        Me.tabMain.Size = New System.Drawing.Size(1020, 550)
        Me.tabMain.TabIndex = 3
        '
        'tpLiegList
        '
        Me.tpLiegList.Controls.Add(Me.panKUInv)
        Me.tpLiegList.Location = New System.Drawing.Point(4, 22)
        Me.tpLiegList.Name = "tpLiegList"
        Me.tpLiegList.Padding = New System.Windows.Forms.Padding(3)
        Me.tpLiegList.Size = New System.Drawing.Size(1012, 524)
        Me.tpLiegList.TabIndex = 0
        Me.tpLiegList.Text = "Liegenschaften"
        Me.tpLiegList.UseVisualStyleBackColor = true
        Me.tpLiegList.BackColor = ISH.ISH_Theming.Theming.CurrentTheme.BackColorLight
        '
        'panKUInv
        '
        Me.panKUInv.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right),System.Windows.Forms.AnchorStyles)
        Me.panKUInv.FixedPanel = System.Windows.Forms.FixedPanel.Panel2
        Me.panKUInv.IsSplitterFixed = true
        Me.panKUInv.Location = New System.Drawing.Point(0, 0)
        Me.panKUInv.Name = "panKUInv"
        Me.panKUInv.Orientation = System.Windows.Forms.Orientation.Horizontal
        '
        'panKUInv.Panel1
        '
        Me.panKUInv.Panel1.Controls.Add(Me.FlowLayoutPanel1)
        Me.panKUInv.Panel1.Controls.Add(Me.lnkDetails)
        Me.panKUInv.Panel1.Controls.Add(Me.lblFilter)
        Me.panKUInv.Panel1.Controls.Add(Me.dgInv)
        Me.panKUInv.Panel1.BackColor = ISH.ISH_Theming.Theming.CurrentTheme.BackColorLight
        Me.panKUInv.Panel2Collapsed = true
        Me.panKUInv.Panel2.BackColor = ISH.ISH_Theming.Theming.CurrentTheme.BackColorLight
        Me.panKUInv.Size = New System.Drawing.Size(1012, 524)
        Me.panKUInv.SplitterDistance = 25
        Me.panKUInv.TabIndex = 2
        '
        'FlowLayoutPanel1
        '
        Me.FlowLayoutPanel1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right),System.Windows.Forms.AnchorStyles)
        Me.FlowLayoutPanel1.Controls.Add(Me.picFilter)
        Me.FlowLayoutPanel1.Controls.Add(Me.txtFilter)
        Me.FlowLayoutPanel1.Controls.Add(Me.dtpFilterBis)
        Me.FlowLayoutPanel1.Controls.Add(Me.Label2)
        Me.FlowLayoutPanel1.Controls.Add(Me.dtpFilterVon)
        Me.FlowLayoutPanel1.Controls.Add(Me.Label1)
        Me.FlowLayoutPanel1.Controls.Add(Me.cmbFilter)
        Me.FlowLayoutPanel1.Controls.Add(Me.cmbStandort)
        Me.FlowLayoutPanel1.Controls.Add(Me.Label3)
        Me.FlowLayoutPanel1.Controls.Add(Me.cmdVerwaltung)
        Me.FlowLayoutPanel1.Controls.Add(Me.chkGeloeschte)
        Me.FlowLayoutPanel1.Controls.Add(Me.chkRaumZuw)
        Me.FlowLayoutPanel1.FlowDirection = System.Windows.Forms.FlowDirection.RightToLeft
        Me.FlowLayoutPanel1.Location = New System.Drawing.Point(74, 0)
        Me.FlowLayoutPanel1.Name = "FlowLayoutPanel1"
        Me.FlowLayoutPanel1.Size = New System.Drawing.Size(932, 51)
        Me.FlowLayoutPanel1.TabIndex = 24
        '
        'txtFilter
        '
        Me.txtFilter.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right),System.Windows.Forms.AnchorStyles)
        Me.txtFilter.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.txtFilter.ForeColor = System.Drawing.Color.Gray
        Me.txtFilter.Location = New System.Drawing.Point(725, 3)
        Me.txtFilter.Name = "txtFilter"
        Me.txtFilter.Size = New System.Drawing.Size(176, 22)
        Me.txtFilter.TabIndex = 16
        Me.txtFilter.Text = "Suchtext hier eingeben..."
        '
        'dtpFilterBis
        '
        Me.dtpFilterBis.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.dtpFilterBis.Location = New System.Drawing.Point(621, 3)
        Me.dtpFilterBis.Name = "dtpFilterBis"
        Me.dtpFilterBis.Size = New System.Drawing.Size(98, 20)
        Me.dtpFilterBis.TabIndex = 26
        '
        'Label2
        '
        Me.Label2.AutoSize = true
        Me.Label2.Location = New System.Drawing.Point(595, 6)
        Me.Label2.Margin = New System.Windows.Forms.Padding(3, 6, 3, 0)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(20, 13)
        Me.Label2.TabIndex = 25
        Me.Label2.Text = "bis"
        '
        'dtpFilterVon
        '
        Me.dtpFilterVon.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right),System.Windows.Forms.AnchorStyles)
        Me.dtpFilterVon.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.dtpFilterVon.Location = New System.Drawing.Point(493, 3)
        Me.dtpFilterVon.Name = "dtpFilterVon"
        Me.dtpFilterVon.Size = New System.Drawing.Size(96, 20)
        Me.dtpFilterVon.TabIndex = 23
        '
        'Label1
        '
        Me.Label1.AutoSize = true
        Me.Label1.Location = New System.Drawing.Point(462, 6)
        Me.Label1.Margin = New System.Windows.Forms.Padding(3, 6, 3, 0)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(25, 13)
        Me.Label1.TabIndex = 24
        Me.Label1.Text = "von"
        '
        'cmbFilter
        '
        Me.cmbFilter.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right),System.Windows.Forms.AnchorStyles)
        Me.cmbFilter.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbFilter.FormattingEnabled = true
        Me.cmbFilter.Location = New System.Drawing.Point(285, 3)
        Me.cmbFilter.Name = "cmbFilter"
        Me.cmbFilter.Size = New System.Drawing.Size(171, 21)
        Me.cmbFilter.TabIndex = 22
        '
        'cmbStandort
        '
        Me.cmbStandort.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbStandort.FormattingEnabled = true
        Me.cmbStandort.Location = New System.Drawing.Point(79, 3)
        Me.cmbStandort.Name = "cmbStandort"
        Me.cmbStandort.Size = New System.Drawing.Size(200, 21)
        Me.cmbStandort.TabIndex = 28
        '
        'Label3
        '
        Me.Label3.AutoSize = true
        Me.Label3.Location = New System.Drawing.Point(26, 7)
        Me.Label3.Margin = New System.Windows.Forms.Padding(3, 7, 3, 0)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(47, 13)
        Me.Label3.TabIndex = 29
        Me.Label3.Text = "Standort"
        '
        'cmdVerwaltung
        '
        Me.cmdVerwaltung.ContextMenuStrip = Me.cmsVerwaltung
        Me.cmdVerwaltung.Location = New System.Drawing.Point(854, 31)
        Me.cmdVerwaltung.Name = "cmdVerwaltung"
        Me.cmdVerwaltung.Size = New System.Drawing.Size(75, 23)
        Me.cmdVerwaltung.TabIndex = 30
        Me.cmdVerwaltung.Text = "Verwaltung"
        Me.cmdVerwaltung.UseVisualStyleBackColor = true
        '
        'cmsVerwaltung
        '
        Me.cmsVerwaltung.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.cmnuInventar})
        Me.cmsVerwaltung.Name = "cmsVerwaltung"
        Me.cmsVerwaltung.Size = New System.Drawing.Size(320, 26)
        '
        'cmnuInventar
        '
        Me.cmnuInventar.Name = "cmnuInventar"
        Me.cmnuInventar.Size = New System.Drawing.Size(319, 22)
        Me.cmnuInventar.Text = "Inventar in Anlagenmanagement übernehmen"
        '
        'chkGeloeschte
        '
        Me.chkGeloeschte.AutoSize = true
        Me.chkGeloeschte.Location = New System.Drawing.Point(691, 33)
        Me.chkGeloeschte.Margin = New System.Windows.Forms.Padding(3, 5, 3, 3)
        Me.chkGeloeschte.Name = "chkGeloeschte"
        Me.chkGeloeschte.Size = New System.Drawing.Size(157, 17)
        Me.chkGeloeschte.TabIndex = 27
        Me.chkGeloeschte.Text = "Gelöschte Bücher anzeigen"
        Me.chkGeloeschte.UseVisualStyleBackColor = true
        Me.chkGeloeschte.Visible = false
        '
        'chkRaumZuw
        '
        Me.chkRaumZuw.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right),System.Windows.Forms.AnchorStyles)
        Me.chkRaumZuw.AutoSize = true
        Me.chkRaumZuw.Location = New System.Drawing.Point(466, 33)
        Me.chkRaumZuw.Margin = New System.Windows.Forms.Padding(3, 5, 3, 3)
        Me.chkRaumZuw.Name = "chkRaumZuw"
        Me.chkRaumZuw.Size = New System.Drawing.Size(219, 17)
        Me.chkRaumZuw.TabIndex = 21
        Me.chkRaumZuw.Text = "Inventar ohne Raumzuweisung anzeigen"
        Me.chkRaumZuw.UseVisualStyleBackColor = true
        '
        'lnkDetails
        '
        Me.lnkDetails.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left),System.Windows.Forms.AnchorStyles)
        Me.lnkDetails.AutoSize = true
        Me.lnkDetails.Location = New System.Drawing.Point(7, 506)
        Me.lnkDetails.Name = "lnkDetails"
        Me.lnkDetails.Size = New System.Drawing.Size(103, 13)
        Me.lnkDetails.TabIndex = 20
        Me.lnkDetails.TabStop = true
        Me.lnkDetails.Text = "Details einblenden..."
        '
        'lblFilter
        '
        Me.lblFilter.AutoSize = true
        Me.lblFilter.Font = New System.Drawing.Font("Arial", 9!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic),System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.lblFilter.ForeColor = System.Drawing.Color.MidnightBlue
        Me.lblFilter.Location = New System.Drawing.Point(6, 4)
        Me.lblFilter.Name = "lblFilter"
        Me.lblFilter.Size = New System.Drawing.Size(46, 15)
        Me.lblFilter.TabIndex = 17
        Me.lblFilter.Text = "Anzahl"
        '
        'dgInv
        '
        Me.dgInv.AllowUserToAddRows = false
        Me.dgInv.AllowUserToDeleteRows = false
        Me.dgInv.AllowUserToOrderColumns = true
        Me.dgInv.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right),System.Windows.Forms.AnchorStyles)
        Me.dgInv.BackgroundColor = System.Drawing.Color.White
        Me.dgInv.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.dgInv.CellBorderStyle = System.Windows.Forms.DataGridViewCellBorderStyle.SingleHorizontal
        Me.dgInv.ColumnHeadersBorderStyle = System.Windows.Forms.DataGridViewHeaderBorderStyle.None
        Me.dgInv.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgInv.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.colSelected, Me.colAnlagennummer, Me.colAnlagenUnterNr, Me.colKostenStelle, Me.colWirtschaftsKoerper, Me.colAnlagenklasse, Me.colSAktivierungsDatum, Me.colZuweisungsDatum, Me.colInventarNr, Me.colBezeichnung, Me.colBezeichnung2, Me.colSerienNr, Me.colAEND_AKOSTENSTELLE, Me.colIXFMS_RKVID, Me.colNichtGefunden, Me.colVonDat, Me.colBarcode, Me.colAbtDienst, Me.colAWERT, Me.colRWERT, Me.colSpan})
        Me.dgInv.ContextMenuStrip = Me.cmnuKU
        Me.dgInv.DefaultCellBehavior = ISH.ADGV.ADGVColumnHeaderCellBehavior.DropDownMenu
        DataGridViewCellStyle9.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle9.BackColor = System.Drawing.Color.White
        DataGridViewCellStyle9.Font = New System.Drawing.Font("Arial", 9!)
        DataGridViewCellStyle9.ForeColor = ISH.ISH_Theming.Theming.CurrentTheme.TextColor
        DataGridViewCellStyle9.SelectionBackColor = ISH.ISH_Theming.Theming.CurrentTheme.AccentColor
        DataGridViewCellStyle9.SelectionForeColor = System.Drawing.Color.White
        DataGridViewCellStyle9.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.dgInv.DefaultCellStyle = DataGridViewCellStyle9
        Me.dgInv.DefaultDateTimeGrouping = ISH.ADGV.ADGVFilterMenuDateTimeGrouping.Tag6
        Me.dgInv.EnableHeadersVisualStyles = false
        Me.dgInv.Font = New System.Drawing.Font("Arial", 9!)
        Me.dgInv.GridColor = System.Drawing.Color.White
        Me.dgInv.Location = New System.Drawing.Point(0, 56)
        Me.dgInv.MultiSelect = false
        Me.dgInv.Name = "dgInv"
        Me.dgInv.ReadOnly = true
        Me.dgInv.RowHeadersVisible = false
        Me.dgInv.RowHeadersWidth = 25
        Me.dgInv.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dgInv.Size = New System.Drawing.Size(1012, 445)
        Me.dgInv.SortDescription = CType(resources.GetObject("dgInv.SortDescription"),System.Collections.Generic.Dictionary(Of String,String))
        Me.dgInv.TabIndex = 0
        '
        'colSelected
        '
        Me.colSelected.DataPropertyName = "SELECTED"
        Me.colSelected.HeaderText = ""
        Me.colSelected.MinimumWidth = 24
        Me.colSelected.Name = "colSelected"
        Me.colSelected.ReadOnly = true
        Me.colSelected.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Programmatic
        Me.colSelected.Width = 30
        '
        'colAnlagennummer
        '
        Me.colAnlagennummer.DataPropertyName = "Anlagennummer"
        Me.colAnlagennummer.HeaderText = "Anlagen Nr."
        Me.colAnlagennummer.MinimumWidth = 24
        Me.colAnlagennummer.Name = "colAnlagennummer"
        Me.colAnlagennummer.ReadOnly = true
        Me.colAnlagennummer.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.colAnlagennummer.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Programmatic
        '
        'colAnlagenUnterNr
        '
        Me.colAnlagenUnterNr.DataPropertyName = "Anlagenunternummer"
        Me.colAnlagenUnterNr.HeaderText = "Anlagenunter Nr."
        Me.colAnlagenUnterNr.MinimumWidth = 24
        Me.colAnlagenUnterNr.Name = "colAnlagenUnterNr"
        Me.colAnlagenUnterNr.ReadOnly = true
        Me.colAnlagenUnterNr.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Programmatic
        '
        'colKostenStelle
        '
        Me.colKostenStelle.DataPropertyName = "Kostenstelle"
        DataGridViewCellStyle10.Format = "N0"
        DataGridViewCellStyle10.NullValue = "0"
        Me.colKostenStelle.DefaultCellStyle = DataGridViewCellStyle10
        Me.colKostenStelle.HeaderText = "Kostenstelle"
        Me.colKostenStelle.MinimumWidth = 24
        Me.colKostenStelle.Name = "colKostenStelle"
        Me.colKostenStelle.ReadOnly = true
        Me.colKostenStelle.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.colKostenStelle.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Programmatic
        '
        'colWirtschaftsKoerper
        '
        Me.colWirtschaftsKoerper.DataPropertyName = "Standort"
        Me.colWirtschaftsKoerper.HeaderText = "Standort"
        Me.colWirtschaftsKoerper.MinimumWidth = 24
        Me.colWirtschaftsKoerper.Name = "colWirtschaftsKoerper"
        Me.colWirtschaftsKoerper.ReadOnly = true
        Me.colWirtschaftsKoerper.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Programmatic
        '
        'colAnlagenklasse
        '
        Me.colAnlagenklasse.DataPropertyName = "Anlagenklasse"
        Me.colAnlagenklasse.HeaderText = "Anlagen- klasse"
        Me.colAnlagenklasse.MinimumWidth = 24
        Me.colAnlagenklasse.Name = "colAnlagenklasse"
        Me.colAnlagenklasse.ReadOnly = true
        Me.colAnlagenklasse.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Programmatic
        Me.colAnlagenklasse.Width = 110
        '
        'colSAktivierungsDatum
        '
        Me.colSAktivierungsDatum.DataPropertyName = "Aktivierungsdatum"
        Me.colSAktivierungsDatum.HeaderText = "Aktivierungs- datum"
        Me.colSAktivierungsDatum.MinimumWidth = 24
        Me.colSAktivierungsDatum.Name = "colSAktivierungsDatum"
        Me.colSAktivierungsDatum.ReadOnly = true
        Me.colSAktivierungsDatum.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Programmatic
        '
        'colZuweisungsDatum
        '
        Me.colZuweisungsDatum.DataPropertyName = "Zuweisungsdatum"
        Me.colZuweisungsDatum.HeaderText = "Zuweisungs- datum"
        Me.colZuweisungsDatum.MinimumWidth = 24
        Me.colZuweisungsDatum.Name = "colZuweisungsDatum"
        Me.colZuweisungsDatum.ReadOnly = true
        Me.colZuweisungsDatum.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Programmatic
        '
        'colInventarNr
        '
        Me.colInventarNr.DataPropertyName = "Inventarnummer"
        Me.colInventarNr.HeaderText = "Inventarnr."
        Me.colInventarNr.MinimumWidth = 24
        Me.colInventarNr.Name = "colInventarNr"
        Me.colInventarNr.ReadOnly = true
        Me.colInventarNr.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Programmatic
        '
        'colBezeichnung
        '
        Me.colBezeichnung.DataPropertyName = "Bezeichnung"
        Me.colBezeichnung.HeaderText = "Bezeichnung"
        Me.colBezeichnung.MinimumWidth = 24
        Me.colBezeichnung.Name = "colBezeichnung"
        Me.colBezeichnung.ReadOnly = true
        Me.colBezeichnung.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Programmatic
        Me.colBezeichnung.Width = 115
        '
        'colBezeichnung2
        '
        Me.colBezeichnung2.DataPropertyName = "Bezeichnung 2"
        Me.colBezeichnung2.HeaderText = "Bezeichnung 2"
        Me.colBezeichnung2.MinimumWidth = 24
        Me.colBezeichnung2.Name = "colBezeichnung2"
        Me.colBezeichnung2.ReadOnly = true
        Me.colBezeichnung2.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Programmatic
        Me.colBezeichnung2.Width = 115
        '
        'colSerienNr
        '
        Me.colSerienNr.DataPropertyName = "Seriennummer"
        Me.colSerienNr.HeaderText = "Seriennr."
        Me.colSerienNr.MinimumWidth = 24
        Me.colSerienNr.Name = "colSerienNr"
        Me.colSerienNr.ReadOnly = true
        Me.colSerienNr.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Programmatic
        '
        'colAEND_AKOSTENSTELLE
        '
        Me.colAEND_AKOSTENSTELLE.DataPropertyName = "AEND_AKOSTENSTELLE"
        Me.colAEND_AKOSTENSTELLE.HeaderText = "AEND_AKOSTENSTELLE"
        Me.colAEND_AKOSTENSTELLE.MinimumWidth = 24
        Me.colAEND_AKOSTENSTELLE.Name = "colAEND_AKOSTENSTELLE"
        Me.colAEND_AKOSTENSTELLE.ReadOnly = true
        Me.colAEND_AKOSTENSTELLE.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Programmatic
        Me.colAEND_AKOSTENSTELLE.Width = 120
        '
        'colIXFMS_RKVID
        '
        Me.colIXFMS_RKVID.DataPropertyName = "IXFMS_RKVID"
        DataGridViewCellStyle11.Format = "N2"
        Me.colIXFMS_RKVID.DefaultCellStyle = DataGridViewCellStyle11
        Me.colIXFMS_RKVID.HeaderText = "IXFMS_RKVID"
        Me.colIXFMS_RKVID.MinimumWidth = 24
        Me.colIXFMS_RKVID.Name = "colIXFMS_RKVID"
        Me.colIXFMS_RKVID.ReadOnly = true
        Me.colIXFMS_RKVID.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Programmatic
        '
        'colNichtGefunden
        '
        Me.colNichtGefunden.DataPropertyName = "NICHT_GEFUNDEN"
        Me.colNichtGefunden.HeaderText = "NICHT GEFUNDEN"
        Me.colNichtGefunden.MinimumWidth = 24
        Me.colNichtGefunden.Name = "colNichtGefunden"
        Me.colNichtGefunden.ReadOnly = true
        Me.colNichtGefunden.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Programmatic
        '
        'colVonDat
        '
        Me.colVonDat.DataPropertyName = "VONDAT"
        Me.colVonDat.HeaderText = "VON"
        Me.colVonDat.MinimumWidth = 24
        Me.colVonDat.Name = "colVonDat"
        Me.colVonDat.ReadOnly = true
        Me.colVonDat.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Programmatic
        '
        'colBarcode
        '
        Me.colBarcode.DataPropertyName = "Barcode"
        Me.colBarcode.HeaderText = "Barcode"
        Me.colBarcode.MinimumWidth = 24
        Me.colBarcode.Name = "colBarcode"
        Me.colBarcode.ReadOnly = true
        Me.colBarcode.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Programmatic
        '
        'colAbtDienst
        '
        Me.colAbtDienst.DataPropertyName = "ORGBEZ"
        Me.colAbtDienst.HeaderText = "Abteilung/Dienstelle"
        Me.colAbtDienst.MinimumWidth = 24
        Me.colAbtDienst.Name = "colAbtDienst"
        Me.colAbtDienst.ReadOnly = true
        Me.colAbtDienst.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Programmatic
        Me.colAbtDienst.Width = 130
        '
        'colAWERT
        '
        Me.colAWERT.DataPropertyName = "AWERT"
        Me.colAWERT.HeaderText = "A-Wert"
        Me.colAWERT.MinimumWidth = 24
        Me.colAWERT.Name = "colAWERT"
        Me.colAWERT.ReadOnly = true
        Me.colAWERT.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Programmatic
        '
        'colRWERT
        '
        Me.colRWERT.DataPropertyName = "RWERT"
        Me.colRWERT.HeaderText = "R-Wert"
        Me.colRWERT.MinimumWidth = 24
        Me.colRWERT.Name = "colRWERT"
        Me.colRWERT.ReadOnly = true
        Me.colRWERT.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Programmatic
        '
        'colSpan
        '
        Me.colSpan.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        Me.colSpan.HeaderText = ""
        Me.colSpan.MinimumWidth = 24
        Me.colSpan.Name = "colSpan"
        Me.colSpan.ReadOnly = true
        Me.colSpan.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Programmatic
        '
        'cmnuKU
        '
        Me.cmnuKU.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuNew, Me.mnuDelete, Me.KopierenToolStripMenuItem, Me.ToolStripSeparator2, Me.mnuSelectAll, Me.mnuDeselectAll, Me.mnuInvert, Me.ToolStripSeparator3, Me.mnuFirstLine, Me.mnuLastLine, Me.mnuUncutLines})
        Me.cmnuKU.Name = "cmnuKU"
        Me.cmnuKU.Size = New System.Drawing.Size(199, 214)
        '
        'mnuNew
        '
        Me.mnuNew.Name = "mnuNew"
        Me.mnuNew.Size = New System.Drawing.Size(198, 22)
        Me.mnuNew.Text = "Neu..."
        '
        'mnuDelete
        '
        Me.mnuDelete.Image = CType(resources.GetObject("mnuDelete.Image"),System.Drawing.Image)
        Me.mnuDelete.Name = "mnuDelete"
        Me.mnuDelete.Size = New System.Drawing.Size(198, 22)
        Me.mnuDelete.Text = "Löschen"
        '
        'KopierenToolStripMenuItem
        '
        Me.KopierenToolStripMenuItem.Image = CType(resources.GetObject("KopierenToolStripMenuItem.Image"),System.Drawing.Image)
        Me.KopierenToolStripMenuItem.Name = "KopierenToolStripMenuItem"
        Me.KopierenToolStripMenuItem.Size = New System.Drawing.Size(198, 22)
        Me.KopierenToolStripMenuItem.Text = "Kopieren"
        '
        'ToolStripSeparator2
        '
        Me.ToolStripSeparator2.Name = "ToolStripSeparator2"
        Me.ToolStripSeparator2.Size = New System.Drawing.Size(195, 6)
        '
        'mnuSelectAll
        '
        Me.mnuSelectAll.Name = "mnuSelectAll"
        Me.mnuSelectAll.Size = New System.Drawing.Size(198, 22)
        Me.mnuSelectAll.Text = "Alle wählen"
        '
        'mnuDeselectAll
        '
        Me.mnuDeselectAll.Name = "mnuDeselectAll"
        Me.mnuDeselectAll.Size = New System.Drawing.Size(198, 22)
        Me.mnuDeselectAll.Text = "Keine wählen"
        '
        'mnuInvert
        '
        Me.mnuInvert.Name = "mnuInvert"
        Me.mnuInvert.Size = New System.Drawing.Size(198, 22)
        Me.mnuInvert.Text = "Auswahl umkehren"
        '
        'ToolStripSeparator3
        '
        Me.ToolStripSeparator3.Name = "ToolStripSeparator3"
        Me.ToolStripSeparator3.Size = New System.Drawing.Size(195, 6)
        '
        'mnuFirstLine
        '
        Me.mnuFirstLine.Name = "mnuFirstLine"
        Me.mnuFirstLine.Size = New System.Drawing.Size(198, 22)
        Me.mnuFirstLine.Text = "Erste Zeile"
        '
        'mnuLastLine
        '
        Me.mnuLastLine.Name = "mnuLastLine"
        Me.mnuLastLine.Size = New System.Drawing.Size(198, 22)
        Me.mnuLastLine.Text = "Letzte Zeile"
        '
        'mnuUncutLines
        '
        Me.mnuUncutLines.Name = "mnuUncutLines"
        Me.mnuUncutLines.Size = New System.Drawing.Size(198, 22)
        Me.mnuUncutLines.Text = "Zeilensperren aufheben"
        '
        'tpDesign
        '
        Me.tpDesign.Controls.Add(Me.lblNoRights)
        Me.tpDesign.Controls.Add(Me.panNoDataSource)
        Me.tpDesign.Location = New System.Drawing.Point(4, 22)
        Me.tpDesign.Name = "tpDesign"
        Me.tpDesign.Size = New System.Drawing.Size(1012, 484)
        Me.tpDesign.TabIndex = 3
        Me.tpDesign.Text = "Design"
        Me.tpDesign.UseVisualStyleBackColor = true
        Me.tpDesign.BackColor = ISH.ISH_Theming.Theming.CurrentTheme.BackColorLight
        '
        'lblNoRights
        '
        Me.lblNoRights.Font = New System.Drawing.Font("Arial", 14.25!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic),System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.lblNoRights.ForeColor = System.Drawing.Color.Firebrick
        Me.lblNoRights.Location = New System.Drawing.Point(83, 187)
        Me.lblNoRights.Name = "lblNoRights"
        Me.lblNoRights.Size = New System.Drawing.Size(557, 46)
        Me.lblNoRights.TabIndex = 1
        Me.lblNoRights.Text = "Sie haben leider nicht die nötigen Rechte zum ausführen dieser Erweiterung!"&Global.Microsoft.VisualBasic.ChrW(13)&Global.Microsoft.VisualBasic.ChrW(10)
        Me.lblNoRights.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'panNoDataSource
        '
        Me.panNoDataSource.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.panNoDataSource.Controls.Add(Me.Label38)
        Me.panNoDataSource.Location = New System.Drawing.Point(18, 15)
        Me.panNoDataSource.Name = "panNoDataSource"
        Me.panNoDataSource.Size = New System.Drawing.Size(576, 56)
        Me.panNoDataSource.TabIndex = 7
        '
        'Label38
        '
        Me.Label38.AutoSize = true
        Me.Label38.Font = New System.Drawing.Font("Arial", 14.25!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic),System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.Label38.ForeColor = System.Drawing.Color.Firebrick
        Me.Label38.Location = New System.Drawing.Point(10, 5)
        Me.Label38.Name = "Label38"
        Me.Label38.Size = New System.Drawing.Size(557, 46)
        Me.Label38.TabIndex = 1
        Me.Label38.Text = "In dem aktivem Projekt konnte leider keine entsprechende "&Global.Microsoft.VisualBasic.ChrW(13)&Global.Microsoft.VisualBasic.ChrW(10)&"Datenquelle gefunden werden! "
        Me.Label38.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'panTop
        '
        Me.panTop.Dock = System.Windows.Forms.DockStyle.Top
        Me.panTop.Location = New System.Drawing.Point(0, 0)
        Me.panTop.Name = "panTop"
        Me.panTop.Size = New System.Drawing.Size(1040, 60)
        Me.panTop.TabIndex = 7
        '
        'hlp
        '
        '
        'Timer1
        '
        '
        'IVMMain
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6!, 13!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.White
        Me.Controls.Add(Me.panTop)
        Me.Controls.Add(Me.panMain)
        Me.MinimumSize = New System.Drawing.Size(500, 400)
        Me.Name = "IVMMain"
        Me.Size = New System.Drawing.Size(1040, 625)
        CType(Me.picFilter, System.ComponentModel.ISupportInitialize).EndInit
        Me.cmnuFilter.ResumeLayout(false)
        CType(Me.errPro, System.ComponentModel.ISupportInitialize).EndInit
        Me.panMain.ResumeLayout(false)
        Me.tabMain.ResumeLayout(false)
        Me.tpLiegList.ResumeLayout(false)
        Me.panKUInv.Panel1.ResumeLayout(false)
        Me.panKUInv.Panel1.PerformLayout
        CType(Me.panKUInv, System.ComponentModel.ISupportInitialize).EndInit
        Me.panKUInv.ResumeLayout(false)
        Me.FlowLayoutPanel1.ResumeLayout(false)
        Me.FlowLayoutPanel1.PerformLayout
        Me.cmsVerwaltung.ResumeLayout(false)
        CType(Me.dgInv, System.ComponentModel.ISupportInitialize).EndInit
        Me.cmnuKU.ResumeLayout(false)
        Me.tpDesign.ResumeLayout(false)
        Me.panNoDataSource.ResumeLayout(false)
        Me.panNoDataSource.PerformLayout
        Me.ResumeLayout(false)

End Sub
    Friend WithEvents toolTipMain As System.Windows.Forms.ToolTip
    Friend WithEvents errPro As System.Windows.Forms.ErrorProvider
    Friend WithEvents DataGridViewImageColumn1 As System.Windows.Forms.DataGridViewImageColumn
    Friend WithEvents panMain As System.Windows.Forms.Panel
    Friend WithEvents tabMain As System.Windows.Forms.TabControl
    Friend WithEvents tpLiegList As System.Windows.Forms.TabPage
    Friend WithEvents tpDesign As System.Windows.Forms.TabPage
    Friend WithEvents panNoDataSource As System.Windows.Forms.Panel
    Friend WithEvents Label38 As System.Windows.Forms.Label
    Friend WithEvents panTop As System.Windows.Forms.Panel
    Friend WithEvents lblFilter As System.Windows.Forms.Label
    Friend WithEvents txtFilter As System.Windows.Forms.TextBox
    Friend WithEvents Timer1 As System.Windows.Forms.Timer
    Friend WithEvents panKUInv As System.Windows.Forms.SplitContainer
    Friend WithEvents picFilter As System.Windows.Forms.PictureBox
    Friend WithEvents lnkDetails As System.Windows.Forms.LinkLabel
    Friend WithEvents cmnuFilter As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents mnuOpLike As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents mnuAllCells As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents cmnuKU As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents mnuNew As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuDelete As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents mnuSelectAll As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuDeselectAll As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuInvert As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator3 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents mnuFirstLine As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuLastLine As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuUncutLines As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents lblNoRights As System.Windows.Forms.Label
    Friend WithEvents chkRaumZuw As System.Windows.Forms.CheckBox
    Friend WithEvents KopierenToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents cmbFilter As System.Windows.Forms.ComboBox
    Friend WithEvents dtpFilterVon As System.Windows.Forms.DateTimePicker
    Friend WithEvents FlowLayoutPanel1 As System.Windows.Forms.FlowLayoutPanel
    Friend WithEvents dtpFilterBis As System.Windows.Forms.DateTimePicker
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents chkGeloeschte As System.Windows.Forms.CheckBox
    Friend WithEvents dgInv As ISH.ADGV.AdvancedDataGridView
    Friend WithEvents cmbStandort As System.Windows.Forms.ComboBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents colSelected As System.Windows.Forms.DataGridViewCheckBoxColumn
    Friend WithEvents colAnlagennummer As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colAnlagenUnterNr As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colKostenStelle As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colWirtschaftsKoerper As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colAnlagenklasse As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colSAktivierungsDatum As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colZuweisungsDatum As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colInventarNr As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colBezeichnung As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colBezeichnung2 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colSerienNr As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colAEND_AKOSTENSTELLE As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colIXFMS_RKVID As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colNichtGefunden As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colVonDat As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colBarcode As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colAbtDienst As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colAWERT As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colRWERT As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colSpan As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents cmdVerwaltung As System.Windows.Forms.Button
    Friend WithEvents cmsVerwaltung As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents cmnuInventar As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents hlp As ISH.BLL.ISHHelpProvider
End Class
