<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ucDetails
    Inherits System.Windows.Forms.UserControl

    'UserControl overrides dispose to clean up the component list.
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

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(ucDetails))
        Me.tabMain = New System.Windows.Forms.TabControl()
        Me.tpOverview = New System.Windows.Forms.TabPage()
        Me.grpDaten = New System.Windows.Forms.GroupBox()
        Me.TableLayoutPanel2 = New System.Windows.Forms.TableLayoutPanel()
        Me.tbMAC = New System.Windows.Forms.TextBox()
        Me.tbNummer = New System.Windows.Forms.TextBox()
        Me.Label34 = New System.Windows.Forms.Label()
        Me.Label35 = New System.Windows.Forms.Label()
        Me.Label36 = New System.Windows.Forms.Label()
        Me.tbTyp = New System.Windows.Forms.TextBox()
        Me.FlowLayoutPanel1 = New System.Windows.Forms.FlowLayoutPanel()
        Me.cmdCancel = New System.Windows.Forms.Button()
        Me.cmdSave = New System.Windows.Forms.Button()
        Me.cmdReportBuch = New System.Windows.Forms.Button()
        Me.Dokumente = New System.Windows.Forms.Button()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.Label33 = New System.Windows.Forms.Label()
        Me.cmbAnlagenklassen = New System.Windows.Forms.ComboBox()
        Me.Label32 = New System.Windows.Forms.Label()
        Me.cmbORGBEZ = New System.Windows.Forms.ComboBox()
        Me.Label27 = New System.Windows.Forms.Label()
        Me.cmbKostenstelle = New System.Windows.Forms.ComboBox()
        Me.TextBox2 = New System.Windows.Forms.TextBox()
        Me.txtInventarNr = New System.Windows.Forms.TextBox()
        Me.Label38 = New System.Windows.Forms.Label()
        Me.Label31 = New System.Windows.Forms.Label()
        Me.txtBarcode = New System.Windows.Forms.TextBox()
        Me.Label29 = New System.Windows.Forms.Label()
        Me.txtSerienNr = New System.Windows.Forms.TextBox()
        Me.Label30 = New System.Windows.Forms.Label()
        Me.TextBox1 = New System.Windows.Forms.TextBox()
        Me.Label37 = New System.Windows.Forms.Label()
        Me.txtIXFMS_RKVID = New System.Windows.Forms.TextBox()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.chkNotFound = New System.Windows.Forms.CheckBox()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.txtAnlagenUnterNr = New System.Windows.Forms.TextBox()
        Me.txtBezeichnung2 = New System.Windows.Forms.TextBox()
        Me.txtAnlagenNr = New System.Windows.Forms.TextBox()
        Me.txtBezeichnung = New System.Windows.Forms.TextBox()
        Me.GroupBox3 = New System.Windows.Forms.GroupBox()
        Me.cmdSetRoom = New System.Windows.Forms.Button()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.txtVirtuellerRaum = New System.Windows.Forms.TextBox()
        Me.txtRaumId = New System.Windows.Forms.TextBox()
        Me.cmbStandort = New System.Windows.Forms.ComboBox()
        Me.cmdDeleteRoom = New System.Windows.Forms.Button()
        Me.cmdRoomSelect = New System.Windows.Forms.Button()
        Me.GrpVerleihen = New System.Windows.Forms.GroupBox()
        Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel()
        Me.Label24 = New System.Windows.Forms.Label()
        Me.Label28 = New System.Windows.Forms.Label()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.dtpVONDAT = New System.Windows.Forms.DateTimePicker()
        Me.dtpAktivierungsdatum = New System.Windows.Forms.DateTimePicker()
        Me.dtpZuweisungsdatum = New System.Windows.Forms.DateTimePicker()
        Me.tpDetails2 = New System.Windows.Forms.TabPage()
        Me.cmdSave1 = New System.Windows.Forms.Button()
        Me.GroupBox5 = New System.Windows.Forms.GroupBox()
        Me.dtAnkaufsDatum = New System.Windows.Forms.DateTimePicker()
        Me.Label26 = New System.Windows.Forms.Label()
        Me.Label25 = New System.Windows.Forms.Label()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.txtVerlag = New System.Windows.Forms.TextBox()
        Me.Label23 = New System.Windows.Forms.Label()
        Me.Label22 = New System.Windows.Forms.Label()
        Me.Label18 = New System.Windows.Forms.Label()
        Me.Label20 = New System.Windows.Forms.Label()
        Me.Label21 = New System.Windows.Forms.Label()
        Me.Label19 = New System.Windows.Forms.Label()
        Me.txtHerausgeber1 = New System.Windows.Forms.TextBox()
        Me.txtBeschlagwortung = New System.Windows.Forms.TextBox()
        Me.txtBemerkung = New System.Windows.Forms.TextBox()
        Me.txtHerausgeber2 = New System.Windows.Forms.TextBox()
        Me.txtAuflage = New System.Windows.Forms.TextBox()
        Me.txtISBN = New System.Windows.Forms.TextBox()
        Me.txtErscheinungsjahr = New System.Windows.Forms.TextBox()
        Me.GroupBox11 = New System.Windows.Forms.GroupBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.cmbStatus = New System.Windows.Forms.ComboBox()
        Me.cmbKategorie = New System.Windows.Forms.ComboBox()
        Me.cmbTyp = New System.Windows.Forms.ComboBox()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.txtKaufdatum = New System.Windows.Forms.TextBox()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.Lieferfirma = New System.Windows.Forms.TextBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.txtPreis = New System.Windows.Forms.TextBox()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.tpImage = New System.Windows.Forms.TabPage()
        Me.lnkOpenImage = New System.Windows.Forms.LinkLabel()
        Me.cmdNewImage = New System.Windows.Forms.Button()
        Me.cmdDeleteImage = New System.Windows.Forms.Button()
        Me.lblNoImFound = New System.Windows.Forms.Label()
        Me.imgPreview = New System.Windows.Forms.PictureBox()
        Me.errPro = New System.Windows.Forms.ErrorProvider(Me.components)
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.tabMain.SuspendLayout()
        Me.tpOverview.SuspendLayout()
        Me.grpDaten.SuspendLayout()
        Me.TableLayoutPanel2.SuspendLayout()
        Me.FlowLayoutPanel1.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.GroupBox3.SuspendLayout()
        Me.GrpVerleihen.SuspendLayout()
        Me.TableLayoutPanel1.SuspendLayout()
        Me.tpDetails2.SuspendLayout()
        Me.GroupBox5.SuspendLayout()
        Me.GroupBox11.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.tpImage.SuspendLayout()
        CType(Me.imgPreview, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.errPro, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'tabMain
        '
        Me.tabMain.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.tabMain.Controls.Add(Me.tpOverview)
        Me.tabMain.Controls.Add(Me.tpDetails2)
        Me.tabMain.Controls.Add(Me.tpImage)
        Me.tabMain.Location = New System.Drawing.Point(1, 1)
        Me.tabMain.Name = "tabMain"
        Me.tabMain.SelectedIndex = 0
        Me.tabMain.Size = New System.Drawing.Size(784, 407)
        Me.tabMain.TabIndex = 0
        '
        'tpOverview
        '
        Me.tpOverview.BackColor = System.Drawing.Color.White
        Me.tpOverview.Controls.Add(Me.grpDaten)
        Me.tpOverview.Controls.Add(Me.FlowLayoutPanel1)
        Me.tpOverview.Controls.Add(Me.GroupBox1)
        Me.tpOverview.Controls.Add(Me.GroupBox3)
        Me.tpOverview.Controls.Add(Me.GrpVerleihen)
        Me.tpOverview.Location = New System.Drawing.Point(4, 22)
        Me.tpOverview.Name = "tpOverview"
        Me.tpOverview.Padding = New System.Windows.Forms.Padding(3)
        Me.tpOverview.Size = New System.Drawing.Size(776, 381)
        Me.tpOverview.TabIndex = 0
        Me.tpOverview.Text = "Übersicht"
        '
        'grpDaten
        '
        Me.grpDaten.Controls.Add(Me.TableLayoutPanel2)
        Me.grpDaten.Location = New System.Drawing.Point(337, 239)
        Me.grpDaten.Name = "grpDaten"
        Me.grpDaten.Size = New System.Drawing.Size(433, 104)
        Me.grpDaten.TabIndex = 46
        Me.grpDaten.TabStop = False
        Me.grpDaten.Text = "Daten"
        '
        'TableLayoutPanel2
        '
        Me.TableLayoutPanel2.ColumnCount = 2
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 85.0!))
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel2.Controls.Add(Me.tbMAC, 1, 2)
        Me.TableLayoutPanel2.Controls.Add(Me.tbNummer, 1, 1)
        Me.TableLayoutPanel2.Controls.Add(Me.Label34, 0, 0)
        Me.TableLayoutPanel2.Controls.Add(Me.Label35, 0, 1)
        Me.TableLayoutPanel2.Controls.Add(Me.Label36, 0, 2)
        Me.TableLayoutPanel2.Controls.Add(Me.tbTyp, 1, 0)
        Me.TableLayoutPanel2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel2.Location = New System.Drawing.Point(3, 16)
        Me.TableLayoutPanel2.Name = "TableLayoutPanel2"
        Me.TableLayoutPanel2.RowCount = 3
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 27.0!))
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 27.0!))
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 27.0!))
        Me.TableLayoutPanel2.Size = New System.Drawing.Size(427, 85)
        Me.TableLayoutPanel2.TabIndex = 0
        '
        'tbMAC
        '
        Me.tbMAC.Dock = System.Windows.Forms.DockStyle.Fill
        Me.tbMAC.Location = New System.Drawing.Point(88, 57)
        Me.tbMAC.Name = "tbMAC"
        Me.tbMAC.Size = New System.Drawing.Size(336, 20)
        Me.tbMAC.TabIndex = 26
        Me.tbMAC.Tag = "mac"
        '
        'tbNummer
        '
        Me.tbNummer.Dock = System.Windows.Forms.DockStyle.Fill
        Me.tbNummer.Location = New System.Drawing.Point(88, 30)
        Me.tbNummer.Name = "tbNummer"
        Me.tbNummer.Size = New System.Drawing.Size(336, 20)
        Me.tbNummer.TabIndex = 25
        Me.tbNummer.Tag = "nummer"
        '
        'Label34
        '
        Me.Label34.AutoSize = True
        Me.Label34.Location = New System.Drawing.Point(3, 5)
        Me.Label34.Margin = New System.Windows.Forms.Padding(3, 5, 3, 0)
        Me.Label34.Name = "Label34"
        Me.Label34.Size = New System.Drawing.Size(28, 13)
        Me.Label34.TabIndex = 23
        Me.Label34.Text = "Typ:"
        '
        'Label35
        '
        Me.Label35.AutoSize = True
        Me.Label35.Location = New System.Drawing.Point(3, 32)
        Me.Label35.Margin = New System.Windows.Forms.Padding(3, 5, 3, 0)
        Me.Label35.Name = "Label35"
        Me.Label35.Size = New System.Drawing.Size(49, 13)
        Me.Label35.TabIndex = 23
        Me.Label35.Text = "Nummer:"
        '
        'Label36
        '
        Me.Label36.AutoSize = True
        Me.Label36.Location = New System.Drawing.Point(3, 59)
        Me.Label36.Margin = New System.Windows.Forms.Padding(3, 5, 3, 0)
        Me.Label36.Name = "Label36"
        Me.Label36.Size = New System.Drawing.Size(33, 13)
        Me.Label36.TabIndex = 23
        Me.Label36.Text = "MAC:"
        '
        'tbTyp
        '
        Me.tbTyp.Dock = System.Windows.Forms.DockStyle.Fill
        Me.tbTyp.Location = New System.Drawing.Point(88, 3)
        Me.tbTyp.Name = "tbTyp"
        Me.tbTyp.Size = New System.Drawing.Size(336, 20)
        Me.tbTyp.TabIndex = 24
        Me.tbTyp.Tag = "typ"
        '
        'FlowLayoutPanel1
        '
        Me.FlowLayoutPanel1.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.FlowLayoutPanel1.Controls.Add(Me.cmdCancel)
        Me.FlowLayoutPanel1.Controls.Add(Me.cmdSave)
        Me.FlowLayoutPanel1.Controls.Add(Me.cmdReportBuch)
        Me.FlowLayoutPanel1.Controls.Add(Me.Dokumente)
        Me.FlowLayoutPanel1.FlowDirection = System.Windows.Forms.FlowDirection.RightToLeft
        Me.FlowLayoutPanel1.Location = New System.Drawing.Point(383, 344)
        Me.FlowLayoutPanel1.Name = "FlowLayoutPanel1"
        Me.FlowLayoutPanel1.Size = New System.Drawing.Size(383, 31)
        Me.FlowLayoutPanel1.TabIndex = 45
        '
        'cmdCancel
        '
        Me.cmdCancel.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.cmdCancel.Image = CType(resources.GetObject("cmdCancel.Image"), System.Drawing.Image)
        Me.cmdCancel.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.cmdCancel.Location = New System.Drawing.Point(292, 3)
        Me.cmdCancel.Name = "cmdCancel"
        Me.cmdCancel.Padding = New System.Windows.Forms.Padding(2, 0, 4, 0)
        Me.cmdCancel.Size = New System.Drawing.Size(88, 24)
        Me.cmdCancel.TabIndex = 0
        Me.cmdCancel.Text = "Abbrechen"
        Me.cmdCancel.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.cmdCancel.UseVisualStyleBackColor = True
        Me.cmdCancel.Visible = False
        '
        'cmdSave
        '
        Me.cmdSave.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdSave.Enabled = False
        Me.cmdSave.Image = CType(resources.GetObject("cmdSave.Image"), System.Drawing.Image)
        Me.cmdSave.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.cmdSave.Location = New System.Drawing.Point(198, 3)
        Me.cmdSave.Name = "cmdSave"
        Me.cmdSave.Padding = New System.Windows.Forms.Padding(2, 0, 4, 0)
        Me.cmdSave.Size = New System.Drawing.Size(88, 24)
        Me.cmdSave.TabIndex = 1
        Me.cmdSave.Text = "Speichern"
        Me.cmdSave.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.cmdSave.UseVisualStyleBackColor = True
        '
        'cmdReportBuch
        '
        Me.cmdReportBuch.Image = CType(resources.GetObject("cmdReportBuch.Image"), System.Drawing.Image)
        Me.cmdReportBuch.Location = New System.Drawing.Point(156, 3)
        Me.cmdReportBuch.Name = "cmdReportBuch"
        Me.cmdReportBuch.Size = New System.Drawing.Size(36, 23)
        Me.cmdReportBuch.TabIndex = 2
        Me.cmdReportBuch.UseVisualStyleBackColor = True
        Me.cmdReportBuch.Visible = False
        '
        'Dokumente
        '
        Me.Dokumente.Image = CType(resources.GetObject("Dokumente.Image"), System.Drawing.Image)
        Me.Dokumente.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Dokumente.Location = New System.Drawing.Point(68, 3)
        Me.Dokumente.Name = "Dokumente"
        Me.Dokumente.Size = New System.Drawing.Size(82, 23)
        Me.Dokumente.TabIndex = 3
        Me.Dokumente.Text = "Dokumente"
        Me.Dokumente.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Dokumente.UseVisualStyleBackColor = True
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.Label33)
        Me.GroupBox1.Controls.Add(Me.cmbAnlagenklassen)
        Me.GroupBox1.Controls.Add(Me.Label32)
        Me.GroupBox1.Controls.Add(Me.cmbORGBEZ)
        Me.GroupBox1.Controls.Add(Me.Label27)
        Me.GroupBox1.Controls.Add(Me.cmbKostenstelle)
        Me.GroupBox1.Controls.Add(Me.TextBox2)
        Me.GroupBox1.Controls.Add(Me.txtInventarNr)
        Me.GroupBox1.Controls.Add(Me.Label38)
        Me.GroupBox1.Controls.Add(Me.Label31)
        Me.GroupBox1.Controls.Add(Me.txtBarcode)
        Me.GroupBox1.Controls.Add(Me.Label29)
        Me.GroupBox1.Controls.Add(Me.txtSerienNr)
        Me.GroupBox1.Controls.Add(Me.Label30)
        Me.GroupBox1.Controls.Add(Me.TextBox1)
        Me.GroupBox1.Controls.Add(Me.Label37)
        Me.GroupBox1.Controls.Add(Me.txtIXFMS_RKVID)
        Me.GroupBox1.Controls.Add(Me.Label9)
        Me.GroupBox1.Controls.Add(Me.chkNotFound)
        Me.GroupBox1.Controls.Add(Me.Label15)
        Me.GroupBox1.Controls.Add(Me.Label1)
        Me.GroupBox1.Controls.Add(Me.Label2)
        Me.GroupBox1.Controls.Add(Me.Label6)
        Me.GroupBox1.Controls.Add(Me.txtAnlagenUnterNr)
        Me.GroupBox1.Controls.Add(Me.txtBezeichnung2)
        Me.GroupBox1.Controls.Add(Me.txtAnlagenNr)
        Me.GroupBox1.Controls.Add(Me.txtBezeichnung)
        Me.GroupBox1.Location = New System.Drawing.Point(6, 6)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(764, 151)
        Me.GroupBox1.TabIndex = 43
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Allgemeine Daten"
        '
        'Label33
        '
        Me.Label33.AutoSize = True
        Me.Label33.Location = New System.Drawing.Point(344, 71)
        Me.Label33.Name = "Label33"
        Me.Label33.Size = New System.Drawing.Size(79, 13)
        Me.Label33.TabIndex = 36
        Me.Label33.Text = "Anlagenklasse:"
        '
        'cmbAnlagenklassen
        '
        Me.cmbAnlagenklassen.AccessibleRole = System.Windows.Forms.AccessibleRole.None
        Me.cmbAnlagenklassen.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbAnlagenklassen.FormattingEnabled = True
        Me.cmbAnlagenklassen.Location = New System.Drawing.Point(435, 68)
        Me.cmbAnlagenklassen.MaxDropDownItems = 20
        Me.cmbAnlagenklassen.Name = "cmbAnlagenklassen"
        Me.cmbAnlagenklassen.Size = New System.Drawing.Size(322, 21)
        Me.cmbAnlagenklassen.TabIndex = 35
        Me.cmbAnlagenklassen.Tag = "AnlagenklasseID"
        '
        'Label32
        '
        Me.Label32.AutoSize = True
        Me.Label32.Location = New System.Drawing.Point(344, 125)
        Me.Label32.Name = "Label32"
        Me.Label32.Size = New System.Drawing.Size(64, 13)
        Me.Label32.TabIndex = 34
        Me.Label32.Text = "Dienststelle:"
        '
        'cmbORGBEZ
        '
        Me.cmbORGBEZ.AccessibleRole = System.Windows.Forms.AccessibleRole.None
        Me.cmbORGBEZ.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbORGBEZ.FormattingEnabled = True
        Me.cmbORGBEZ.Location = New System.Drawing.Point(435, 122)
        Me.cmbORGBEZ.MaxDropDownItems = 20
        Me.cmbORGBEZ.Name = "cmbORGBEZ"
        Me.cmbORGBEZ.Size = New System.Drawing.Size(322, 21)
        Me.cmbORGBEZ.TabIndex = 33
        Me.cmbORGBEZ.Tag = "ORGBEZID"
        '
        'Label27
        '
        Me.Label27.AutoSize = True
        Me.Label27.Location = New System.Drawing.Point(344, 98)
        Me.Label27.Name = "Label27"
        Me.Label27.Size = New System.Drawing.Size(67, 13)
        Me.Label27.TabIndex = 26
        Me.Label27.Text = "Kostenstelle:"
        '
        'cmbKostenstelle
        '
        Me.cmbKostenstelle.AccessibleRole = System.Windows.Forms.AccessibleRole.None
        Me.cmbKostenstelle.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbKostenstelle.FormattingEnabled = True
        Me.cmbKostenstelle.Location = New System.Drawing.Point(435, 95)
        Me.cmbKostenstelle.MaxDropDownItems = 20
        Me.cmbKostenstelle.Name = "cmbKostenstelle"
        Me.cmbKostenstelle.Size = New System.Drawing.Size(322, 21)
        Me.cmbKostenstelle.TabIndex = 25
        Me.cmbKostenstelle.Tag = "KostenstelleID"
        '
        'TextBox2
        '
        Me.TextBox2.Location = New System.Drawing.Point(637, 40)
        Me.TextBox2.MaxLength = 250
        Me.TextBox2.Name = "TextBox2"
        Me.TextBox2.Size = New System.Drawing.Size(120, 20)
        Me.TextBox2.TabIndex = 32
        Me.TextBox2.Tag = "RWERT"
        '
        'txtInventarNr
        '
        Me.txtInventarNr.Location = New System.Drawing.Point(447, 40)
        Me.txtInventarNr.MaxLength = 250
        Me.txtInventarNr.Name = "txtInventarNr"
        Me.txtInventarNr.Size = New System.Drawing.Size(120, 20)
        Me.txtInventarNr.TabIndex = 32
        Me.txtInventarNr.Tag = "Inventarnummer"
        '
        'Label38
        '
        Me.Label38.AutoSize = True
        Me.Label38.Location = New System.Drawing.Point(570, 42)
        Me.Label38.Name = "Label38"
        Me.Label38.Size = New System.Drawing.Size(44, 13)
        Me.Label38.TabIndex = 31
        Me.Label38.Text = "R-Wert:"
        '
        'Label31
        '
        Me.Label31.AutoSize = True
        Me.Label31.Location = New System.Drawing.Point(380, 42)
        Me.Label31.Name = "Label31"
        Me.Label31.Size = New System.Drawing.Size(63, 13)
        Me.Label31.TabIndex = 31
        Me.Label31.Text = "Inventar Nr."
        '
        'txtBarcode
        '
        Me.txtBarcode.Location = New System.Drawing.Point(74, 39)
        Me.txtBarcode.MaxLength = 250
        Me.txtBarcode.Name = "txtBarcode"
        Me.txtBarcode.Size = New System.Drawing.Size(120, 20)
        Me.txtBarcode.TabIndex = 30
        Me.txtBarcode.Tag = "Barcode"
        '
        'Label29
        '
        Me.Label29.AutoSize = True
        Me.Label29.Location = New System.Drawing.Point(6, 42)
        Me.Label29.Name = "Label29"
        Me.Label29.Size = New System.Drawing.Size(50, 13)
        Me.Label29.TabIndex = 29
        Me.Label29.Text = "Barcode:"
        '
        'txtSerienNr
        '
        Me.txtSerienNr.Location = New System.Drawing.Point(254, 39)
        Me.txtSerienNr.MaxLength = 250
        Me.txtSerienNr.Name = "txtSerienNr"
        Me.txtSerienNr.Size = New System.Drawing.Size(120, 20)
        Me.txtSerienNr.TabIndex = 28
        Me.txtSerienNr.Tag = "Seriennummer"
        '
        'Label30
        '
        Me.Label30.AutoSize = True
        Me.Label30.Location = New System.Drawing.Point(199, 42)
        Me.Label30.Name = "Label30"
        Me.Label30.Size = New System.Drawing.Size(54, 13)
        Me.Label30.TabIndex = 27
        Me.Label30.Text = "Serien Nr."
        '
        'TextBox1
        '
        Me.TextBox1.Location = New System.Drawing.Point(637, 14)
        Me.TextBox1.MaxLength = 250
        Me.TextBox1.Name = "TextBox1"
        Me.TextBox1.Size = New System.Drawing.Size(120, 20)
        Me.TextBox1.TabIndex = 26
        Me.TextBox1.Tag = "AWERT"
        '
        'Label37
        '
        Me.Label37.AutoSize = True
        Me.Label37.Location = New System.Drawing.Point(570, 17)
        Me.Label37.Name = "Label37"
        Me.Label37.Size = New System.Drawing.Size(43, 13)
        Me.Label37.TabIndex = 25
        Me.Label37.Tag = "AWERT"
        Me.Label37.Text = "A-Wert:"
        '
        'txtIXFMS_RKVID
        '
        Me.txtIXFMS_RKVID.Location = New System.Drawing.Point(447, 14)
        Me.txtIXFMS_RKVID.MaxLength = 250
        Me.txtIXFMS_RKVID.Name = "txtIXFMS_RKVID"
        Me.txtIXFMS_RKVID.Size = New System.Drawing.Size(120, 20)
        Me.txtIXFMS_RKVID.TabIndex = 26
        Me.txtIXFMS_RKVID.Tag = "IXFMS_RKVID"
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Location = New System.Drawing.Point(380, 17)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(43, 13)
        Me.Label9.TabIndex = 25
        Me.Label9.Tag = "IXFMS_RKVID"
        Me.Label9.Text = "RKVID:"
        '
        'chkNotFound
        '
        Me.chkNotFound.AutoSize = True
        Me.chkNotFound.Location = New System.Drawing.Point(9, 70)
        Me.chkNotFound.Name = "chkNotFound"
        Me.chkNotFound.Size = New System.Drawing.Size(97, 17)
        Me.chkNotFound.TabIndex = 22
        Me.chkNotFound.Tag = "NICHT_GEFUNDEN"
        Me.chkNotFound.Text = "nicht gefunden"
        Me.chkNotFound.UseVisualStyleBackColor = True
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.Location = New System.Drawing.Point(6, 126)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(81, 13)
        Me.Label15.TabIndex = 21
        Me.Label15.Text = "Bezeichnung 2:"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(199, 17)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(50, 13)
        Me.Label1.TabIndex = 15
        Me.Label1.Text = "UnterNr.:"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(6, 99)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(72, 13)
        Me.Label2.TabIndex = 16
        Me.Label2.Text = "Bezeichnung:"
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(6, 17)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(63, 13)
        Me.Label6.TabIndex = 18
        Me.Label6.Text = "AnlagenNr.:"
        '
        'txtAnlagenUnterNr
        '
        Me.txtAnlagenUnterNr.BackColor = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(246, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.txtAnlagenUnterNr.Location = New System.Drawing.Point(254, 14)
        Me.txtAnlagenUnterNr.Margin = New System.Windows.Forms.Padding(2)
        Me.txtAnlagenUnterNr.MaxLength = 10
        Me.txtAnlagenUnterNr.Name = "txtAnlagenUnterNr"
        Me.txtAnlagenUnterNr.ReadOnly = True
        Me.txtAnlagenUnterNr.Size = New System.Drawing.Size(52, 20)
        Me.txtAnlagenUnterNr.TabIndex = 1
        Me.txtAnlagenUnterNr.Tag = "Anlagenunternummer"
        '
        'txtBezeichnung2
        '
        Me.txtBezeichnung2.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtBezeichnung2.Location = New System.Drawing.Point(93, 123)
        Me.txtBezeichnung2.Margin = New System.Windows.Forms.Padding(2)
        Me.txtBezeichnung2.MaxLength = 150
        Me.txtBezeichnung2.Name = "txtBezeichnung2"
        Me.txtBezeichnung2.Size = New System.Drawing.Size(246, 20)
        Me.txtBezeichnung2.TabIndex = 4
        Me.txtBezeichnung2.Tag = "Bezeichnung 2"
        '
        'txtAnlagenNr
        '
        Me.txtAnlagenNr.BackColor = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(246, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.txtAnlagenNr.Location = New System.Drawing.Point(74, 14)
        Me.txtAnlagenNr.Margin = New System.Windows.Forms.Padding(2)
        Me.txtAnlagenNr.MaxLength = 30
        Me.txtAnlagenNr.Name = "txtAnlagenNr"
        Me.txtAnlagenNr.ReadOnly = True
        Me.txtAnlagenNr.Size = New System.Drawing.Size(120, 20)
        Me.txtAnlagenNr.TabIndex = 0
        Me.txtAnlagenNr.Tag = "Anlagennummer"
        '
        'txtBezeichnung
        '
        Me.txtBezeichnung.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtBezeichnung.BackColor = System.Drawing.SystemColors.Window
        Me.txtBezeichnung.Location = New System.Drawing.Point(93, 96)
        Me.txtBezeichnung.Margin = New System.Windows.Forms.Padding(2)
        Me.txtBezeichnung.MaxLength = 150
        Me.txtBezeichnung.Name = "txtBezeichnung"
        Me.txtBezeichnung.Size = New System.Drawing.Size(246, 20)
        Me.txtBezeichnung.TabIndex = 3
        Me.txtBezeichnung.Tag = "Bezeichnung"
        '
        'GroupBox3
        '
        Me.GroupBox3.Controls.Add(Me.cmdSetRoom)
        Me.GroupBox3.Controls.Add(Me.Label12)
        Me.GroupBox3.Controls.Add(Me.Label13)
        Me.GroupBox3.Controls.Add(Me.Label4)
        Me.GroupBox3.Controls.Add(Me.txtVirtuellerRaum)
        Me.GroupBox3.Controls.Add(Me.txtRaumId)
        Me.GroupBox3.Controls.Add(Me.cmbStandort)
        Me.GroupBox3.Controls.Add(Me.cmdDeleteRoom)
        Me.GroupBox3.Controls.Add(Me.cmdRoomSelect)
        Me.GroupBox3.Location = New System.Drawing.Point(6, 162)
        Me.GroupBox3.Margin = New System.Windows.Forms.Padding(2)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(764, 72)
        Me.GroupBox3.TabIndex = 42
        Me.GroupBox3.TabStop = False
        Me.GroupBox3.Text = "Raumdaten"
        '
        'cmdSetRoom
        '
        Me.cmdSetRoom.Enabled = False
        Me.cmdSetRoom.Location = New System.Drawing.Point(644, 20)
        Me.cmdSetRoom.Name = "cmdSetRoom"
        Me.cmdSetRoom.Size = New System.Drawing.Size(113, 46)
        Me.cmdSetRoom.TabIndex = 4
        Me.cmdSetRoom.Text = "Ausgewählten Raum zuweisen"
        Me.cmdSetRoom.UseVisualStyleBackColor = True
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Location = New System.Drawing.Point(6, 21)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(50, 13)
        Me.Label12.TabIndex = 24
        Me.Label12.Text = "Standort:"
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.Location = New System.Drawing.Point(8, 48)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(48, 13)
        Me.Label13.TabIndex = 24
        Me.Label13.Text = "V-Raum:"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(304, 48)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(38, 13)
        Me.Label4.TabIndex = 24
        Me.Label4.Text = "Raum:"
        '
        'txtVirtuellerRaum
        '
        Me.txtVirtuellerRaum.BackColor = System.Drawing.SystemColors.Window
        Me.txtVirtuellerRaum.Location = New System.Drawing.Point(57, 45)
        Me.txtVirtuellerRaum.MaxLength = 250
        Me.txtVirtuellerRaum.Name = "txtVirtuellerRaum"
        Me.txtVirtuellerRaum.Size = New System.Drawing.Size(229, 20)
        Me.txtVirtuellerRaum.TabIndex = 1
        Me.txtVirtuellerRaum.Tag = "OrgRaumBez"
        '
        'txtRaumId
        '
        Me.txtRaumId.BackColor = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(246, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.txtRaumId.Location = New System.Drawing.Point(355, 45)
        Me.txtRaumId.Name = "txtRaumId"
        Me.txtRaumId.ReadOnly = True
        Me.txtRaumId.Size = New System.Drawing.Size(229, 20)
        Me.txtRaumId.TabIndex = 1
        Me.txtRaumId.Tag = "IXFMS_RKVID"
        '
        'cmbStandort
        '
        Me.cmbStandort.AccessibleRole = System.Windows.Forms.AccessibleRole.None
        Me.cmbStandort.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbStandort.FormattingEnabled = True
        Me.cmbStandort.Location = New System.Drawing.Point(57, 18)
        Me.cmbStandort.MaxDropDownItems = 20
        Me.cmbStandort.Name = "cmbStandort"
        Me.cmbStandort.Size = New System.Drawing.Size(348, 21)
        Me.cmbStandort.TabIndex = 0
        Me.cmbStandort.Tag = "StandortID"
        '
        'cmdDeleteRoom
        '
        Me.cmdDeleteRoom.Image = CType(resources.GetObject("cmdDeleteRoom.Image"), System.Drawing.Image)
        Me.cmdDeleteRoom.Location = New System.Drawing.Point(617, 43)
        Me.cmdDeleteRoom.Margin = New System.Windows.Forms.Padding(1, 3, 3, 3)
        Me.cmdDeleteRoom.Name = "cmdDeleteRoom"
        Me.cmdDeleteRoom.Size = New System.Drawing.Size(23, 23)
        Me.cmdDeleteRoom.TabIndex = 3
        Me.ToolTip1.SetToolTip(Me.cmdDeleteRoom, "Raumzuweisung aufheben.")
        Me.cmdDeleteRoom.UseVisualStyleBackColor = True
        '
        'cmdRoomSelect
        '
        Me.cmdRoomSelect.Image = CType(resources.GetObject("cmdRoomSelect.Image"), System.Drawing.Image)
        Me.cmdRoomSelect.Location = New System.Drawing.Point(590, 43)
        Me.cmdRoomSelect.Name = "cmdRoomSelect"
        Me.cmdRoomSelect.Size = New System.Drawing.Size(23, 23)
        Me.cmdRoomSelect.TabIndex = 2
        Me.ToolTip1.SetToolTip(Me.cmdRoomSelect, "Wählen Sie hier den Raum aus.")
        Me.cmdRoomSelect.UseVisualStyleBackColor = True
        '
        'GrpVerleihen
        '
        Me.GrpVerleihen.Controls.Add(Me.TableLayoutPanel1)
        Me.GrpVerleihen.Location = New System.Drawing.Point(6, 239)
        Me.GrpVerleihen.Name = "GrpVerleihen"
        Me.GrpVerleihen.Size = New System.Drawing.Size(325, 104)
        Me.GrpVerleihen.TabIndex = 44
        Me.GrpVerleihen.TabStop = False
        Me.GrpVerleihen.Text = "Datum"
        '
        'TableLayoutPanel1
        '
        Me.TableLayoutPanel1.ColumnCount = 2
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 201.0!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 498.0!))
        Me.TableLayoutPanel1.Controls.Add(Me.Label24, 0, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.Label28, 0, 2)
        Me.TableLayoutPanel1.Controls.Add(Me.Label10, 0, 1)
        Me.TableLayoutPanel1.Controls.Add(Me.dtpVONDAT, 1, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.dtpAktivierungsdatum, 1, 1)
        Me.TableLayoutPanel1.Controls.Add(Me.dtpZuweisungsdatum, 1, 2)
        Me.TableLayoutPanel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel1.Location = New System.Drawing.Point(3, 16)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        Me.TableLayoutPanel1.RowCount = 3
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 27.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 27.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 27.0!))
        Me.TableLayoutPanel1.Size = New System.Drawing.Size(319, 85)
        Me.TableLayoutPanel1.TabIndex = 26
        '
        'Label24
        '
        Me.Label24.AutoSize = True
        Me.Label24.Location = New System.Drawing.Point(3, 5)
        Me.Label24.Margin = New System.Windows.Forms.Padding(3, 5, 3, 0)
        Me.Label24.Name = "Label24"
        Me.Label24.Size = New System.Drawing.Size(29, 13)
        Me.Label24.TabIndex = 23
        Me.Label24.Text = "Von:"
        '
        'Label28
        '
        Me.Label28.AutoSize = True
        Me.Label28.Location = New System.Drawing.Point(3, 59)
        Me.Label28.Margin = New System.Windows.Forms.Padding(3, 5, 3, 0)
        Me.Label28.Name = "Label28"
        Me.Label28.Size = New System.Drawing.Size(96, 13)
        Me.Label28.TabIndex = 23
        Me.Label28.Tag = ""
        Me.Label28.Text = "Zuweisungsdatum:"
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Location = New System.Drawing.Point(3, 32)
        Me.Label10.Margin = New System.Windows.Forms.Padding(3, 5, 3, 0)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(97, 13)
        Me.Label10.TabIndex = 23
        Me.Label10.Text = "Aktivierungsdatum:"
        '
        'dtpVONDAT
        '
        Me.dtpVONDAT.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.dtpVONDAT.Location = New System.Drawing.Point(204, 3)
        Me.dtpVONDAT.Name = "dtpVONDAT"
        Me.dtpVONDAT.Size = New System.Drawing.Size(96, 20)
        Me.dtpVONDAT.TabIndex = 24
        Me.dtpVONDAT.Tag = "VONDAT"
        '
        'dtpAktivierungsdatum
        '
        Me.dtpAktivierungsdatum.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.dtpAktivierungsdatum.Location = New System.Drawing.Point(204, 30)
        Me.dtpAktivierungsdatum.Name = "dtpAktivierungsdatum"
        Me.dtpAktivierungsdatum.Size = New System.Drawing.Size(95, 20)
        Me.dtpAktivierungsdatum.TabIndex = 25
        Me.dtpAktivierungsdatum.Tag = "Aktivierungsdatum"
        '
        'dtpZuweisungsdatum
        '
        Me.dtpZuweisungsdatum.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.dtpZuweisungsdatum.Location = New System.Drawing.Point(204, 57)
        Me.dtpZuweisungsdatum.Name = "dtpZuweisungsdatum"
        Me.dtpZuweisungsdatum.Size = New System.Drawing.Size(95, 20)
        Me.dtpZuweisungsdatum.TabIndex = 24
        Me.dtpZuweisungsdatum.Tag = "Zuweisungsdatum"
        '
        'tpDetails2
        '
        Me.tpDetails2.BackColor = System.Drawing.Color.White
        Me.tpDetails2.Controls.Add(Me.cmdSave1)
        Me.tpDetails2.Controls.Add(Me.GroupBox5)
        Me.tpDetails2.Controls.Add(Me.GroupBox11)
        Me.tpDetails2.Controls.Add(Me.GroupBox2)
        Me.tpDetails2.Location = New System.Drawing.Point(4, 22)
        Me.tpDetails2.Name = "tpDetails2"
        Me.tpDetails2.Size = New System.Drawing.Size(776, 381)
        Me.tpDetails2.TabIndex = 2
        Me.tpDetails2.Text = "Details"
        '
        'cmdSave1
        '
        Me.cmdSave1.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdSave1.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.cmdSave1.Enabled = False
        Me.cmdSave1.Image = CType(resources.GetObject("cmdSave1.Image"), System.Drawing.Image)
        Me.cmdSave1.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.cmdSave1.Location = New System.Drawing.Point(625, 335)
        Me.cmdSave1.Name = "cmdSave1"
        Me.cmdSave1.Padding = New System.Windows.Forms.Padding(2, 0, 4, 0)
        Me.cmdSave1.Size = New System.Drawing.Size(88, 24)
        Me.cmdSave1.TabIndex = 44
        Me.cmdSave1.Text = "Speichern"
        Me.cmdSave1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.cmdSave1.UseVisualStyleBackColor = True
        '
        'GroupBox5
        '
        Me.GroupBox5.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.GroupBox5.Controls.Add(Me.dtAnkaufsDatum)
        Me.GroupBox5.Controls.Add(Me.Label26)
        Me.GroupBox5.Controls.Add(Me.Label25)
        Me.GroupBox5.Controls.Add(Me.Label16)
        Me.GroupBox5.Controls.Add(Me.txtVerlag)
        Me.GroupBox5.Controls.Add(Me.Label23)
        Me.GroupBox5.Controls.Add(Me.Label22)
        Me.GroupBox5.Controls.Add(Me.Label18)
        Me.GroupBox5.Controls.Add(Me.Label20)
        Me.GroupBox5.Controls.Add(Me.Label21)
        Me.GroupBox5.Controls.Add(Me.Label19)
        Me.GroupBox5.Controls.Add(Me.txtHerausgeber1)
        Me.GroupBox5.Controls.Add(Me.txtBeschlagwortung)
        Me.GroupBox5.Controls.Add(Me.txtBemerkung)
        Me.GroupBox5.Controls.Add(Me.txtHerausgeber2)
        Me.GroupBox5.Controls.Add(Me.txtAuflage)
        Me.GroupBox5.Controls.Add(Me.txtISBN)
        Me.GroupBox5.Controls.Add(Me.txtErscheinungsjahr)
        Me.GroupBox5.Location = New System.Drawing.Point(3, 3)
        Me.GroupBox5.Name = "GroupBox5"
        Me.GroupBox5.Size = New System.Drawing.Size(715, 143)
        Me.GroupBox5.TabIndex = 43
        Me.GroupBox5.TabStop = False
        Me.GroupBox5.Text = "Details 1"
        '
        'dtAnkaufsDatum
        '
        Me.dtAnkaufsDatum.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.dtAnkaufsDatum.Location = New System.Drawing.Point(258, 114)
        Me.dtAnkaufsDatum.Name = "dtAnkaufsDatum"
        Me.dtAnkaufsDatum.ShowCheckBox = True
        Me.dtAnkaufsDatum.Size = New System.Drawing.Size(108, 20)
        Me.dtAnkaufsDatum.TabIndex = 25
        Me.dtAnkaufsDatum.Tag = "kaufdatum"
        '
        'Label26
        '
        Me.Label26.AutoSize = True
        Me.Label26.Location = New System.Drawing.Point(174, 117)
        Me.Label26.Name = "Label26"
        Me.Label26.Size = New System.Drawing.Size(78, 13)
        Me.Label26.TabIndex = 26
        Me.Label26.Text = "Ankaufsdatum:"
        '
        'Label25
        '
        Me.Label25.AutoSize = True
        Me.Label25.Location = New System.Drawing.Point(5, 93)
        Me.Label25.Name = "Label25"
        Me.Label25.Size = New System.Drawing.Size(40, 13)
        Me.Label25.TabIndex = 18
        Me.Label25.Text = "Verlag:"
        '
        'Label16
        '
        Me.Label16.AutoSize = True
        Me.Label16.Location = New System.Drawing.Point(5, 69)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(80, 13)
        Me.Label16.TabIndex = 18
        Me.Label16.Text = "Herausgeber 1:"
        '
        'txtVerlag
        '
        Me.txtVerlag.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtVerlag.Location = New System.Drawing.Point(107, 90)
        Me.txtVerlag.Margin = New System.Windows.Forms.Padding(2)
        Me.txtVerlag.MaxLength = 80
        Me.txtVerlag.Name = "txtVerlag"
        Me.txtVerlag.Size = New System.Drawing.Size(603, 20)
        Me.txtVerlag.TabIndex = 2
        Me.txtVerlag.Tag = "Verlag"
        '
        'Label23
        '
        Me.Label23.AutoSize = True
        Me.Label23.Location = New System.Drawing.Point(6, 45)
        Me.Label23.Name = "Label23"
        Me.Label23.Size = New System.Drawing.Size(92, 13)
        Me.Label23.TabIndex = 18
        Me.Label23.Text = "Beschlagwortung:"
        '
        'Label22
        '
        Me.Label22.AutoSize = True
        Me.Label22.Location = New System.Drawing.Point(6, 21)
        Me.Label22.Name = "Label22"
        Me.Label22.Size = New System.Drawing.Size(64, 13)
        Me.Label22.TabIndex = 18
        Me.Label22.Text = "Bemerkung:"
        '
        'Label18
        '
        Me.Label18.AutoSize = True
        Me.Label18.Location = New System.Drawing.Point(363, 69)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(80, 13)
        Me.Label18.TabIndex = 18
        Me.Label18.Text = "Herausgeber 2:"
        '
        'Label20
        '
        Me.Label20.AutoSize = True
        Me.Label20.Location = New System.Drawing.Point(527, 117)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(35, 13)
        Me.Label20.TabIndex = 23
        Me.Label20.Text = "ISBN:"
        '
        'Label21
        '
        Me.Label21.AutoSize = True
        Me.Label21.Location = New System.Drawing.Point(408, 117)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(46, 13)
        Me.Label21.TabIndex = 23
        Me.Label21.Text = "Auflage:"
        '
        'Label19
        '
        Me.Label19.AutoSize = True
        Me.Label19.Location = New System.Drawing.Point(6, 117)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(91, 13)
        Me.Label19.TabIndex = 23
        Me.Label19.Text = "Erscheinungsjahr:"
        '
        'txtHerausgeber1
        '
        Me.txtHerausgeber1.Location = New System.Drawing.Point(107, 66)
        Me.txtHerausgeber1.Margin = New System.Windows.Forms.Padding(2)
        Me.txtHerausgeber1.MaxLength = 120
        Me.txtHerausgeber1.Name = "txtHerausgeber1"
        Me.txtHerausgeber1.Size = New System.Drawing.Size(251, 20)
        Me.txtHerausgeber1.TabIndex = 2
        Me.txtHerausgeber1.Tag = "Herausgeber1"
        '
        'txtBeschlagwortung
        '
        Me.txtBeschlagwortung.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtBeschlagwortung.Location = New System.Drawing.Point(107, 42)
        Me.txtBeschlagwortung.Margin = New System.Windows.Forms.Padding(2)
        Me.txtBeschlagwortung.MaxLength = 250
        Me.txtBeschlagwortung.Name = "txtBeschlagwortung"
        Me.txtBeschlagwortung.Size = New System.Drawing.Size(603, 20)
        Me.txtBeschlagwortung.TabIndex = 1
        Me.txtBeschlagwortung.Tag = "Beschlagwortung"
        '
        'txtBemerkung
        '
        Me.txtBemerkung.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtBemerkung.Location = New System.Drawing.Point(107, 18)
        Me.txtBemerkung.Margin = New System.Windows.Forms.Padding(2)
        Me.txtBemerkung.MaxLength = 250
        Me.txtBemerkung.Name = "txtBemerkung"
        Me.txtBemerkung.Size = New System.Drawing.Size(603, 20)
        Me.txtBemerkung.TabIndex = 0
        Me.txtBemerkung.Tag = "Bemerkung"
        '
        'txtHerausgeber2
        '
        Me.txtHerausgeber2.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtHerausgeber2.Location = New System.Drawing.Point(459, 66)
        Me.txtHerausgeber2.Margin = New System.Windows.Forms.Padding(2)
        Me.txtHerausgeber2.MaxLength = 120
        Me.txtHerausgeber2.Name = "txtHerausgeber2"
        Me.txtHerausgeber2.Size = New System.Drawing.Size(251, 20)
        Me.txtHerausgeber2.TabIndex = 3
        Me.txtHerausgeber2.Tag = "Herausgeber2"
        '
        'txtAuflage
        '
        Me.txtAuflage.Location = New System.Drawing.Point(459, 114)
        Me.txtAuflage.Margin = New System.Windows.Forms.Padding(2)
        Me.txtAuflage.MaxLength = 5
        Me.txtAuflage.Name = "txtAuflage"
        Me.txtAuflage.Size = New System.Drawing.Size(62, 20)
        Me.txtAuflage.TabIndex = 5
        Me.txtAuflage.Tag = "Auflage"
        '
        'txtISBN
        '
        Me.txtISBN.Location = New System.Drawing.Point(567, 114)
        Me.txtISBN.Margin = New System.Windows.Forms.Padding(2)
        Me.txtISBN.MaxLength = 80
        Me.txtISBN.Name = "txtISBN"
        Me.txtISBN.Size = New System.Drawing.Size(143, 20)
        Me.txtISBN.TabIndex = 6
        Me.txtISBN.Tag = "ISBN"
        '
        'txtErscheinungsjahr
        '
        Me.txtErscheinungsjahr.Location = New System.Drawing.Point(107, 114)
        Me.txtErscheinungsjahr.Margin = New System.Windows.Forms.Padding(2)
        Me.txtErscheinungsjahr.MaxLength = 6
        Me.txtErscheinungsjahr.Name = "txtErscheinungsjahr"
        Me.txtErscheinungsjahr.Size = New System.Drawing.Size(62, 20)
        Me.txtErscheinungsjahr.TabIndex = 4
        Me.txtErscheinungsjahr.Tag = "Erscheinungsjahr"
        '
        'GroupBox11
        '
        Me.GroupBox11.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.GroupBox11.Controls.Add(Me.Label5)
        Me.GroupBox11.Controls.Add(Me.Label14)
        Me.GroupBox11.Controls.Add(Me.cmbStatus)
        Me.GroupBox11.Controls.Add(Me.cmbKategorie)
        Me.GroupBox11.Controls.Add(Me.cmbTyp)
        Me.GroupBox11.Controls.Add(Me.Label11)
        Me.GroupBox11.Location = New System.Drawing.Point(3, 152)
        Me.GroupBox11.Name = "GroupBox11"
        Me.GroupBox11.Size = New System.Drawing.Size(415, 91)
        Me.GroupBox11.TabIndex = 40
        Me.GroupBox11.TabStop = False
        Me.GroupBox11.Text = "Details 2"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(6, 21)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(28, 13)
        Me.Label5.TabIndex = 18
        Me.Label5.Text = "Typ:"
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.Location = New System.Drawing.Point(6, 45)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(55, 13)
        Me.Label14.TabIndex = 18
        Me.Label14.Text = "Kategorie:"
        '
        'cmbStatus
        '
        Me.cmbStatus.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmbStatus.FormattingEnabled = True
        Me.cmbStatus.Location = New System.Drawing.Point(71, 65)
        Me.cmbStatus.Name = "cmbStatus"
        Me.cmbStatus.Size = New System.Drawing.Size(338, 21)
        Me.cmbStatus.TabIndex = 2
        Me.cmbStatus.Tag = "Status"
        '
        'cmbKategorie
        '
        Me.cmbKategorie.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmbKategorie.FormattingEnabled = True
        Me.cmbKategorie.Location = New System.Drawing.Point(71, 42)
        Me.cmbKategorie.Name = "cmbKategorie"
        Me.cmbKategorie.Size = New System.Drawing.Size(338, 21)
        Me.cmbKategorie.TabIndex = 1
        Me.cmbKategorie.Tag = "Kategorie"
        '
        'cmbTyp
        '
        Me.cmbTyp.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmbTyp.FormattingEnabled = True
        Me.cmbTyp.Location = New System.Drawing.Point(71, 18)
        Me.cmbTyp.Name = "cmbTyp"
        Me.cmbTyp.Size = New System.Drawing.Size(338, 21)
        Me.cmbTyp.TabIndex = 0
        Me.cmbTyp.Tag = "Typ"
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Location = New System.Drawing.Point(6, 68)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(40, 13)
        Me.Label11.TabIndex = 23
        Me.Label11.Text = "Status:"
        '
        'GroupBox2
        '
        Me.GroupBox2.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.GroupBox2.Controls.Add(Me.txtKaufdatum)
        Me.GroupBox2.Controls.Add(Me.Label7)
        Me.GroupBox2.Controls.Add(Me.Label8)
        Me.GroupBox2.Controls.Add(Me.Lieferfirma)
        Me.GroupBox2.Controls.Add(Me.Label3)
        Me.GroupBox2.Controls.Add(Me.txtPreis)
        Me.GroupBox2.Controls.Add(Me.Label17)
        Me.GroupBox2.Location = New System.Drawing.Point(3, 249)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(415, 91)
        Me.GroupBox2.TabIndex = 42
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "Verrechnungsdaten"
        Me.GroupBox2.Visible = False
        '
        'txtKaufdatum
        '
        Me.txtKaufdatum.Location = New System.Drawing.Point(272, 18)
        Me.txtKaufdatum.Margin = New System.Windows.Forms.Padding(2)
        Me.txtKaufdatum.Name = "txtKaufdatum"
        Me.txtKaufdatum.Size = New System.Drawing.Size(133, 20)
        Me.txtKaufdatum.TabIndex = 1
        Me.txtKaufdatum.Tag = "Kaufdatum"
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(206, 21)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(61, 13)
        Me.Label7.TabIndex = 23
        Me.Label7.Text = "Kaufdatum:"
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(6, 45)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(40, 13)
        Me.Label8.TabIndex = 23
        Me.Label8.Text = "Verlag:"
        '
        'Lieferfirma
        '
        Me.Lieferfirma.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Lieferfirma.Location = New System.Drawing.Point(107, 66)
        Me.Lieferfirma.Margin = New System.Windows.Forms.Padding(2)
        Me.Lieferfirma.MaxLength = 120
        Me.Lieferfirma.Name = "Lieferfirma"
        Me.Lieferfirma.Size = New System.Drawing.Size(303, 20)
        Me.Lieferfirma.TabIndex = 3
        Me.Lieferfirma.Tag = "Lieferfirma"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(6, 69)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(58, 13)
        Me.Label3.TabIndex = 23
        Me.Label3.Text = "Lieferfirma:"
        '
        'txtPreis
        '
        Me.txtPreis.Location = New System.Drawing.Point(107, 18)
        Me.txtPreis.Margin = New System.Windows.Forms.Padding(2)
        Me.txtPreis.Name = "txtPreis"
        Me.txtPreis.Size = New System.Drawing.Size(94, 20)
        Me.txtPreis.TabIndex = 0
        Me.txtPreis.Tag = "Preis"
        '
        'Label17
        '
        Me.Label17.AutoSize = True
        Me.Label17.Location = New System.Drawing.Point(6, 21)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(65, 13)
        Me.Label17.TabIndex = 23
        Me.Label17.Text = "Preis (EUR):"
        '
        'tpImage
        '
        Me.tpImage.BackColor = System.Drawing.Color.White
        Me.tpImage.Controls.Add(Me.lnkOpenImage)
        Me.tpImage.Controls.Add(Me.cmdNewImage)
        Me.tpImage.Controls.Add(Me.cmdDeleteImage)
        Me.tpImage.Controls.Add(Me.lblNoImFound)
        Me.tpImage.Controls.Add(Me.imgPreview)
        Me.tpImage.Location = New System.Drawing.Point(4, 22)
        Me.tpImage.Name = "tpImage"
        Me.tpImage.Padding = New System.Windows.Forms.Padding(3)
        Me.tpImage.Size = New System.Drawing.Size(776, 381)
        Me.tpImage.TabIndex = 1
        Me.tpImage.Text = "Bildvorschau"
        '
        'lnkOpenImage
        '
        Me.lnkOpenImage.AutoSize = True
        Me.lnkOpenImage.Location = New System.Drawing.Point(6, 76)
        Me.lnkOpenImage.Name = "lnkOpenImage"
        Me.lnkOpenImage.Size = New System.Drawing.Size(66, 13)
        Me.lnkOpenImage.TabIndex = 2
        Me.lnkOpenImage.TabStop = True
        Me.lnkOpenImage.Text = "Bild öffnen..."
        '
        'cmdNewImage
        '
        Me.cmdNewImage.Image = CType(resources.GetObject("cmdNewImage.Image"), System.Drawing.Image)
        Me.cmdNewImage.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.cmdNewImage.Location = New System.Drawing.Point(6, 6)
        Me.cmdNewImage.Name = "cmdNewImage"
        Me.cmdNewImage.Size = New System.Drawing.Size(92, 24)
        Me.cmdNewImage.TabIndex = 0
        Me.cmdNewImage.Text = "Neues Bild..."
        Me.cmdNewImage.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.cmdNewImage.UseVisualStyleBackColor = True
        Me.cmdNewImage.Visible = False
        '
        'cmdDeleteImage
        '
        Me.cmdDeleteImage.Image = CType(resources.GetObject("cmdDeleteImage.Image"), System.Drawing.Image)
        Me.cmdDeleteImage.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.cmdDeleteImage.Location = New System.Drawing.Point(6, 35)
        Me.cmdDeleteImage.Name = "cmdDeleteImage"
        Me.cmdDeleteImage.Size = New System.Drawing.Size(92, 24)
        Me.cmdDeleteImage.TabIndex = 1
        Me.cmdDeleteImage.Text = "Bild löschen"
        Me.cmdDeleteImage.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.cmdDeleteImage.UseVisualStyleBackColor = True
        Me.cmdDeleteImage.Visible = False
        '
        'lblNoImFound
        '
        Me.lblNoImFound.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblNoImFound.Font = New System.Drawing.Font("Arial", 12.0!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblNoImFound.ForeColor = System.Drawing.Color.DarkRed
        Me.lblNoImFound.Location = New System.Drawing.Point(118, 153)
        Me.lblNoImFound.Name = "lblNoImFound"
        Me.lblNoImFound.Size = New System.Drawing.Size(484, 21)
        Me.lblNoImFound.TabIndex = 1
        Me.lblNoImFound.Text = "Es wurde leider kein Bild gefunden!"
        Me.lblNoImFound.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'imgPreview
        '
        Me.imgPreview.Anchor = CType((System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.imgPreview.Location = New System.Drawing.Point(141, -7)
        Me.imgPreview.Name = "imgPreview"
        Me.imgPreview.Size = New System.Drawing.Size(439, 282)
        Me.imgPreview.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.imgPreview.TabIndex = 0
        Me.imgPreview.TabStop = False
        '
        'errPro
        '
        Me.errPro.BlinkStyle = System.Windows.Forms.ErrorBlinkStyle.NeverBlink
        Me.errPro.ContainerControl = Me
        '
        'ucDetails
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.tabMain)
        Me.MinimumSize = New System.Drawing.Size(0, 400)
        Me.Name = "ucDetails"
        Me.Size = New System.Drawing.Size(785, 408)
        Me.tabMain.ResumeLayout(False)
        Me.tpOverview.ResumeLayout(False)
        Me.grpDaten.ResumeLayout(False)
        Me.TableLayoutPanel2.ResumeLayout(False)
        Me.TableLayoutPanel2.PerformLayout()
        Me.FlowLayoutPanel1.ResumeLayout(False)
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.GroupBox3.ResumeLayout(False)
        Me.GroupBox3.PerformLayout()
        Me.GrpVerleihen.ResumeLayout(False)
        Me.TableLayoutPanel1.ResumeLayout(False)
        Me.TableLayoutPanel1.PerformLayout()
        Me.tpDetails2.ResumeLayout(False)
        Me.GroupBox5.ResumeLayout(False)
        Me.GroupBox5.PerformLayout()
        Me.GroupBox11.ResumeLayout(False)
        Me.GroupBox11.PerformLayout()
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        Me.tpImage.ResumeLayout(False)
        Me.tpImage.PerformLayout()
        CType(Me.imgPreview, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.errPro, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents tabMain As System.Windows.Forms.TabControl
    Friend WithEvents tpOverview As System.Windows.Forms.TabPage
    Friend WithEvents cmdSave As System.Windows.Forms.Button
    Friend WithEvents txtAnlagenNr As System.Windows.Forms.TextBox
    Friend WithEvents txtBezeichnung As System.Windows.Forms.TextBox
    Friend WithEvents txtAnlagenUnterNr As System.Windows.Forms.TextBox
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents tpImage As System.Windows.Forms.TabPage
    Friend WithEvents errPro As System.Windows.Forms.ErrorProvider
    Friend WithEvents lblNoImFound As System.Windows.Forms.Label
    Friend WithEvents imgPreview As System.Windows.Forms.PictureBox
    Friend WithEvents cmdRoomSelect As System.Windows.Forms.Button
    Friend WithEvents txtRaumId As System.Windows.Forms.TextBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents cmbStandort As System.Windows.Forms.ComboBox
    Friend WithEvents GroupBox3 As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox11 As System.Windows.Forms.GroupBox
    Friend WithEvents cmbTyp As System.Windows.Forms.ComboBox
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents cmdDeleteRoom As System.Windows.Forms.Button
    Friend WithEvents cmdSetRoom As System.Windows.Forms.Button
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents cmdCancel As System.Windows.Forms.Button
    Friend WithEvents cmdNewImage As System.Windows.Forms.Button
    Friend WithEvents cmdDeleteImage As System.Windows.Forms.Button
    Friend WithEvents lnkOpenImage As System.Windows.Forms.LinkLabel
    Friend WithEvents tpDetails2 As System.Windows.Forms.TabPage
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents txtBezeichnung2 As System.Windows.Forms.TextBox
    Friend WithEvents GroupBox5 As System.Windows.Forms.GroupBox
    Friend WithEvents Label16 As System.Windows.Forms.Label
    Friend WithEvents Label18 As System.Windows.Forms.Label
    Friend WithEvents Label19 As System.Windows.Forms.Label
    Friend WithEvents txtHerausgeber1 As System.Windows.Forms.TextBox
    Friend WithEvents txtHerausgeber2 As System.Windows.Forms.TextBox
    Friend WithEvents txtErscheinungsjahr As System.Windows.Forms.TextBox
    Friend WithEvents Label23 As System.Windows.Forms.Label
    Friend WithEvents Label22 As System.Windows.Forms.Label
    Friend WithEvents Label17 As System.Windows.Forms.Label
    Friend WithEvents Label20 As System.Windows.Forms.Label
    Friend WithEvents Label21 As System.Windows.Forms.Label
    Friend WithEvents Label24 As System.Windows.Forms.Label
    Friend WithEvents txtPreis As System.Windows.Forms.TextBox
    Friend WithEvents txtBeschlagwortung As System.Windows.Forms.TextBox
    Friend WithEvents txtBemerkung As System.Windows.Forms.TextBox
    Friend WithEvents txtAuflage As System.Windows.Forms.TextBox
    Friend WithEvents txtISBN As System.Windows.Forms.TextBox
    Friend WithEvents txtKaufdatum As System.Windows.Forms.TextBox
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents txtVerlag As System.Windows.Forms.TextBox
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents Lieferfirma As System.Windows.Forms.TextBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents cmbStatus As System.Windows.Forms.ComboBox
    Friend WithEvents cmbKategorie As System.Windows.Forms.ComboBox
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents txtVirtuellerRaum As System.Windows.Forms.TextBox
    Friend WithEvents GrpVerleihen As System.Windows.Forms.GroupBox
    Friend WithEvents Label25 As System.Windows.Forms.Label
    Friend WithEvents cmdSave1 As System.Windows.Forms.Button
    Friend WithEvents dtAnkaufsDatum As System.Windows.Forms.DateTimePicker
    Friend WithEvents Label26 As System.Windows.Forms.Label
    Friend WithEvents dtpVONDAT As System.Windows.Forms.DateTimePicker
    Friend WithEvents TableLayoutPanel1 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents dtpAktivierungsdatum As System.Windows.Forms.DateTimePicker
    Friend WithEvents Label28 As System.Windows.Forms.Label
    Friend WithEvents dtpZuweisungsdatum As System.Windows.Forms.DateTimePicker
    Friend WithEvents FlowLayoutPanel1 As System.Windows.Forms.FlowLayoutPanel
    Friend WithEvents chkNotFound As System.Windows.Forms.CheckBox
    Friend WithEvents cmdReportBuch As System.Windows.Forms.Button
    Friend WithEvents txtSerienNr As System.Windows.Forms.TextBox
    Friend WithEvents Label30 As System.Windows.Forms.Label
    Friend WithEvents txtIXFMS_RKVID As System.Windows.Forms.TextBox
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents txtBarcode As System.Windows.Forms.TextBox
    Friend WithEvents Label29 As System.Windows.Forms.Label
    Friend WithEvents txtInventarNr As System.Windows.Forms.TextBox
    Friend WithEvents Label31 As System.Windows.Forms.Label
    Friend WithEvents Label27 As System.Windows.Forms.Label
    Friend WithEvents cmbKostenstelle As System.Windows.Forms.ComboBox
    Friend WithEvents Label32 As System.Windows.Forms.Label
    Friend WithEvents cmbORGBEZ As System.Windows.Forms.ComboBox
    Friend WithEvents cmbAnlagenklassen As System.Windows.Forms.ComboBox
    Friend WithEvents Label33 As System.Windows.Forms.Label
    Friend WithEvents Dokumente As System.Windows.Forms.Button
    Friend WithEvents grpDaten As System.Windows.Forms.GroupBox
    Friend WithEvents TableLayoutPanel2 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents tbMAC As System.Windows.Forms.TextBox
    Friend WithEvents tbNummer As System.Windows.Forms.TextBox
    Friend WithEvents Label34 As System.Windows.Forms.Label
    Friend WithEvents Label35 As System.Windows.Forms.Label
    Friend WithEvents Label36 As System.Windows.Forms.Label
    Friend WithEvents tbTyp As System.Windows.Forms.TextBox
    Friend WithEvents TextBox2 As System.Windows.Forms.TextBox
    Friend WithEvents Label38 As System.Windows.Forms.Label
    Friend WithEvents TextBox1 As System.Windows.Forms.TextBox
    Friend WithEvents Label37 As System.Windows.Forms.Label

End Class
