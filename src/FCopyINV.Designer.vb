<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FCopyINV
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
        Me.cmdClose = New System.Windows.Forms.Button()
        Me.cmdCopy = New System.Windows.Forms.Button()
        Me.Nud = New System.Windows.Forms.NumericUpDown()
        Me.lbUeberschrift = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.chkInventar = New System.Windows.Forms.CheckBox()
        Me.chkReplaceWert = New System.Windows.Forms.CheckBox()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.tbReplaceWert = New System.Windows.Forms.TextBox()
        CType(Me.Nud, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox1.SuspendLayout()
        Me.SuspendLayout()
        '
        'cmdClose
        '
        Me.cmdClose.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdClose.Location = New System.Drawing.Point(231, 161)
        Me.cmdClose.Name = "cmdClose"
        Me.cmdClose.Size = New System.Drawing.Size(75, 23)
        Me.cmdClose.TabIndex = 0
        Me.cmdClose.Text = "Abbrechen"
        Me.cmdClose.UseVisualStyleBackColor = True
        '
        'cmdCopy
        '
        Me.cmdCopy.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdCopy.Image = My.Resources.Resources.copy
        Me.cmdCopy.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.cmdCopy.Location = New System.Drawing.Point(150, 161)
        Me.cmdCopy.Name = "cmdCopy"
        Me.cmdCopy.Size = New System.Drawing.Size(75, 23)
        Me.cmdCopy.TabIndex = 1
        Me.cmdCopy.Text = "Kopieren"
        Me.cmdCopy.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.cmdCopy.UseVisualStyleBackColor = True
        '
        'Nud
        '
        Me.Nud.Location = New System.Drawing.Point(58, 43)
        Me.Nud.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.Nud.Name = "Nud"
        Me.Nud.Size = New System.Drawing.Size(54, 20)
        Me.Nud.TabIndex = 2
        Me.Nud.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'lbUeberschrift
        '
        Me.lbUeberschrift.AutoSize = True
        Me.lbUeberschrift.Location = New System.Drawing.Point(13, 19)
        Me.lbUeberschrift.Name = "lbUeberschrift"
        Me.lbUeberschrift.Size = New System.Drawing.Size(70, 13)
        Me.lbUeberschrift.TabIndex = 3
        Me.lbUeberschrift.Text = "lbueberschrift"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(13, 45)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(39, 13)
        Me.Label1.TabIndex = 3
        Me.Label1.Text = "Anzahl"
        '
        'chkInventar
        '
        Me.chkInventar.AutoSize = True
        Me.chkInventar.Checked = True
        Me.chkInventar.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkInventar.Location = New System.Drawing.Point(6, 19)
        Me.chkInventar.Name = "chkInventar"
        Me.chkInventar.Size = New System.Drawing.Size(155, 17)
        Me.chkInventar.TabIndex = 4
        Me.chkInventar.Text = "Inventarnummer fortlaufend"
        Me.chkInventar.UseVisualStyleBackColor = True
        '
        'chkReplaceWert
        '
        Me.chkReplaceWert.AutoSize = True
        Me.chkReplaceWert.Location = New System.Drawing.Point(6, 46)
        Me.chkReplaceWert.Name = "chkReplaceWert"
        Me.chkReplaceWert.Size = New System.Drawing.Size(136, 17)
        Me.chkReplaceWert.TabIndex = 5
        Me.chkReplaceWert.Text = "zu ersetzende Textwert"
        Me.chkReplaceWert.UseVisualStyleBackColor = True
        '
        'GroupBox1
        '
        Me.GroupBox1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.GroupBox1.Controls.Add(Me.tbReplaceWert)
        Me.GroupBox1.Controls.Add(Me.chkInventar)
        Me.GroupBox1.Controls.Add(Me.chkReplaceWert)
        Me.GroupBox1.Location = New System.Drawing.Point(16, 69)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(290, 79)
        Me.GroupBox1.TabIndex = 6
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Inventarnummer"
        '
        'tbReplaceWert
        '
        Me.tbReplaceWert.Enabled = False
        Me.tbReplaceWert.Location = New System.Drawing.Point(142, 43)
        Me.tbReplaceWert.MaxLength = 10
        Me.tbReplaceWert.Name = "tbReplaceWert"
        Me.tbReplaceWert.Size = New System.Drawing.Size(100, 20)
        Me.tbReplaceWert.TabIndex = 6
        '
        'FCopyINV
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.Window
        Me.ClientSize = New System.Drawing.Size(318, 191)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.lbUeberschrift)
        Me.Controls.Add(Me.Nud)
        Me.Controls.Add(Me.cmdCopy)
        Me.Controls.Add(Me.cmdClose)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.Fixed3D
        Me.Name = "FCopyINV"
        Me.Text = "Inventar kopieren"
        CType(Me.Nud, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents cmdClose As Button
    Friend WithEvents cmdCopy As Button
    Friend WithEvents Nud As NumericUpDown
    Friend WithEvents lbUeberschrift As Label
    Friend WithEvents Label1 As Label
    Friend WithEvents chkInventar As CheckBox
    Friend WithEvents chkReplaceWert As CheckBox
    Friend WithEvents GroupBox1 As GroupBox
    Friend WithEvents tbReplaceWert As TextBox
End Class
