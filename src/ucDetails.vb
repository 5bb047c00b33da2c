' Shows and edits one inventory row and writes it to T_UM_INVENTAR_SAP, either as an update of an
' existing row or as an insert from a template row. The constructor collects every Tag-bearing
' input control into m_BoundControls, fills the lookup combos and sets visibility from the
' security policy. SelectRow copies a DataRow into those controls, and the change handlers copy
' user edits back into m_Row inside a BeginEdit. cmdSave_Click then builds a parameterized INSERT
' or UPDATE from the row's columns. m_EnableEvents stays False while code itself pushes values
' into controls, so those writes are not treated as user edits.
Imports ISH
Imports ISH.BLL
Imports ISH.BLL.LROOE
Imports System.ComponentModel
Imports ISH.ISH2DEngine.ISHGraphObjects
Imports ISH.XMLStructure.XMLDocument
Imports ISH.PlugInLib
Imports ISH.CommonUIControls
Imports ISH.ISHCollections

Public Class ucDetails

#Region " Properties "

    Public ReadOnly Property OKButton As Button
        Get
            Return Me.cmdSave
        End Get
    End Property

    Public ReadOnly Property CancelButton As Button
        Get
            Return Me.cmdCancel
        End Get
    End Property

    ''' <summary>
    ''' In new mode this is the template row passed to the constructor. Otherwise it is the row last
    ''' given to SelectRow, and Nothing before any selection or after SelectRow(Nothing).
    ''' </summary>
    Public ReadOnly Property NewRow As DataRow
        Get
            Return m_Row
        End Get
    End Property

    ''' <summary>
    ''' Shared by every instance. cmdSave_Click sets it True after a successful insert and
    ''' cmdCancel_Click sets it False; nothing in this class reads it.
    ''' </summary>
    Public Shared m_NeuLaden As Boolean = False

    Public Shared Property NeuLaden As Boolean
        Get
            Return m_NeuLaden
        End Get
        Set(value As Boolean)
            m_NeuLaden = value
        End Set
    End Property

#End Region

#Region " Variablen "

    Private m_ds As ISH.XMLStructure.ISHDataSource
    ''' <summary>
    ''' Keys are lower-cased control Tags, which name the row columns; the values are the controls.
    ''' InitFields fills it once, and the first control found for a tag wins. SelectRow and
    ''' txt_TextChanged look controls up by the lower-cased column name or Tag.
    ''' </summary>
    Private m_BoundControls As New Dictionary(Of String, Control)
    ''' <summary>
    ''' Cleared while SelectRow loads values into controls and while a save commits the row. It
    ''' stops txt_TextChanged and cmbStandort_SelectedValueChanged from writing loaded values back
    ''' or enabling save.
    ''' </summary>
    Private m_EnableEvents As Boolean = True
    Private m_Row As DataRow
    Private m_SecPol As LROOESecurityPolicy
    Private m_ModeNew As Boolean = False
    Private m_PlugInManager As PlugInManager

#End Region

#Region " Constructor"

    ''' <summary>
    ''' FillCombos runs before m_Row is assigned, so the SelectedValueChanged events raised by
    ''' binding the combos find no row and write nothing. In new mode m_Row is set before
    ''' txtAnlagenNr.Text, so that assignment reaches the template row through txt_TextChanged if
    ''' the textbox carries a matching Tag.
    ''' </summary>
    Public Sub New(ByVal ds As ISH.XMLStructure.ISHDataSource, ByVal SecPol As LROOESecurityPolicy, ModeNew As Boolean, RowTemplate As DataRow, PluginManager As PlugInManager)

        ' This call is required by the Windows Form Designer.
        Me.InitializeComponent()
        Me.tabMain.TabPages.Remove(tpImage)
        ' Add any initialization after the InitializeComponent() call.
        Me.tabMain.TabPages.Remove(Me.tpDetails2)
        m_ds = ds
        m_SecPol = SecPol
        m_PlugInManager = PluginManager
        Me.InitFields(Me)
        FillCombos()
        Me.cmdSetRoom.Visible = m_SecPol.AllowWrite
        Me.dtpAktivierungsdatum.Visible = m_SecPol.AllowWrite
        Me.dtpVONDAT.Visible = m_SecPol.AllowWrite
        Me.dtpZuweisungsdatum.Visible = m_SecPol.AllowWrite
        ' The image buttons need write rights and a GroupLevel of at most 200. For example, 200
        ' shows them and 201 hides them.
        Me.cmdNewImage.Visible = m_SecPol.AllowWrite And m_SecPol.GroupLevel <= 200
        Me.cmdDeleteImage.Visible = m_SecPol.AllowWrite And m_SecPol.GroupLevel <= 200
        m_ModeNew = ModeNew
        If ModeNew Then
            Me.tabMain.TabPages.Remove(tpImage)
            m_Row = RowTemplate
            ' The number shown here is only a preview. cmdSave_Click calls GetNewAnlNr again and
            ' stores that result in Anlagennummer at save time.
            Dim AnlNr = IVMMain.GetNewAnlNr(m_ds, 1)
            Me.txtAnlagenNr.Text = AnlNr
            Me.txtAnlagenUnterNr.Text = "0000"
            Me.txtAnlagenNr.BackColor = Color.LightGreen
            Me.txtAnlagenUnterNr.BackColor = Color.LightGreen
            Me.cmdCancel.Visible = True
        End If
    End Sub

    ''' <summary>
    ''' In new mode the tab control is hidden and its group boxes are moved onto the control itself,
    ''' so the whole input form fits on one fixed-size page with the two buttons at the bottom
    ''' right.
    ''' </summary>
    Private Sub ucDetails_Load(sender As System.Object, e As System.EventArgs) Handles Me.Load
        Try
            If m_ModeNew Then
                Me.ParentForm.SuspendLayout()
                'setze höhe form (das von Tab+ der Höhe von cmdSave
                Me.ParentForm.Height = 450
                Me.ParentForm.Width = 780
                'Zeichne alle Controls auf der Form
                Me.Height = 400
                Me.Width = 780
                Me.tabMain.Visible = False
                ' The controls are collected first and moved afterwards, because adding a control
                ' to Me.Controls takes it out of tb.Controls, which would change the collection
                ' while it is being looped over.
                Dim controls As New Dictionary(Of Control, Point)
                Dim nextTop As Integer = 0
                For Each tb As TabPage In Me.tabMain.TabPages
                    For Each ctrl As Control In tb.Controls
                        ' Only group boxes are carried over, and GroupBox2 is excluded. Everything
                        ' left on a page is removed by the Clear below.
                        If TypeOf ctrl Is GroupBox AndAlso ctrl.Name <> "GroupBox2" Then
                            ' grpDaten keeps its X position and moves down 20 pixels instead of
                            ' joining the stack. Other boxes stack from the top: a first box 100
                            ' high goes to Y 0 and the next to Y 120.
                            If ctrl.Name = "grpDaten" Then
                                controls.Add(ctrl, New Point(ctrl.Location.X, ctrl.Location.Y + 20))
                            Else
                                controls.Add(ctrl, New Point(ctrl.Location.X, nextTop))
                                nextTop += ctrl.Height + 20
                            End If
                        End If
                    Next
                    tb.Controls.Clear()
                Next
                For Each ct In controls.Keys
                    Me.Controls.Add(ct)
                    ct.Location = controls(ct)
                Next
                Me.Controls.Add(Me.cmdSave)
                Me.Controls.Add(Me.cmdCancel)
                ' Cancel sits 8 pixels from the right edge and save sits to its left with a 3
                ' pixel gap. With width 780 and both buttons 75 wide, cancel lands at X 697 and
                ' save at X 619, ending at 694.
                Me.cmdCancel.Location = New Point(Me.Width - Me.cmdCancel.Width - 8, Me.Height - Me.cmdCancel.Height - 3)
                Me.cmdSave.Location = New Point(Me.Width - Me.cmdCancel.Width - Me.cmdSave.Width - 11, Me.Height - Me.cmdCancel.Height - 3)
                Me.ParentForm.ResumeLayout()
            End If
            Me.LoadBerechtigung()
        Catch ex As Exception
            LogHandler.ShowError(GetType(ucDetails), "Fehler beim Laden " & ex.Message, ex)
        End Try
    End Sub

    ''' <summary>
    ''' Walks the control tree depth-first, so controls inside group boxes and tab pages are found.
    ''' Only TextBox, ComboBox, DateTimePicker and CheckBox controls with a non-empty Tag are
    ''' registered, and a repeated tag is skipped.
    ''' </summary>
    Private Sub InitFields(ByVal ctrl As Control)
        For Each c As Control In ctrl.Controls
            If c.Controls.Count > 0 Then
                InitFields(c)
            End If
            If TypeOf c Is TextBox OrElse TypeOf c Is ComboBox OrElse TypeOf c Is DateTimePicker OrElse TypeOf c Is CheckBox Then
                If c.Tag <> String.Empty AndAlso Not m_BoundControls.ContainsKey(c.Tag.ToString.ToLower) Then
                    m_BoundControls.Add(c.Tag.ToString.ToLower, c)
                    ' These two pickers are still registered, so SelectRow fills them. Because
                    ' they get no handlers, edits in them are neither validated nor written to
                    ' m_Row.
                    If c.Name <> "dtpTatRueckgabe" AndAlso c.Name <> "dtpVerleih" Then
                        AddHandler c.Validating, AddressOf txt_Validating
                        AddHandler c.TextChanged, AddressOf txt_TextChanged
                        ' A ComboBox raises both TextChanged and SelectedValueChanged, so
                        ' txt_TextChanged can run twice for one change and writes the same
                        ' SelectedValue each time.
                        If TypeOf c Is ComboBox Then AddHandler DirectCast(c, ComboBox).SelectedValueChanged, AddressOf txt_TextChanged
                        If TypeOf c Is DateTimePicker Then AddHandler DirectCast(c, DateTimePicker).ValueChanged, AddressOf txt_TextChanged
                        If TypeOf c Is CheckBox Then AddHandler DirectCast(c, CheckBox).CheckedChanged, AddressOf txt_TextChanged
                    End If
                End If
            End If

        Next c
    End Sub

#End Region

#Region " Behandlungsdaten "
    ''' <summary>
    ''' Each of the four lookups gets a placeholder row with an empty value at index 0. Setting
    ''' SelectedValue to "" therefore selects the placeholder, as SelectRow does for DBNull. Any
    ''' exception ends filling silently, leaving the remaining combos unbound.
    ''' </summary>
    Private Sub FillCombos()
        Try
            Dim Sql As String = "select distinct SAP_ANLAGEN_NR,wirtschaftskoerper,liegid from t_liegenschaft" & vbNewLine
            Sql &= "where SAP_ANLAGEN_NR <> ''" & vbNewLine
            Sql &= "order by wirtschaftskoerper"
            Dim dt As DataTable = m_ds.RunQuery(Sql)
            ' Above GroupLevel 100, sites the user may not read are removed. The loop runs
            ' backwards because RemoveAt shifts later rows down: going forwards, removing index 3
            ' would skip the row that moved into it.
            If m_SecPol.GroupLevel > 100 Then
                For i As Integer = dt.Rows.Count - 1 To 0 Step -1
                    Dim dr As DataRow = dt.Rows(i)
                    If Not LROOESecurityProvider.GetInheritedSecPolicyProjectDependend(IVMMain.ProvidedName, dr("liegid").ToString).AllowRead Then dt.Rows.RemoveAt(i)
                Next
            End If
            ' The placeholder leaves liegid as DBNull. It is inserted after the permission filter,
            ' so it is never removed.
            Dim emptyRow = dt.NewRow
            emptyRow("SAP_ANLAGEN_NR") = ""
            emptyRow("wirtschaftskoerper") = "kein Standort zugewiesen!"
            dt.Rows.InsertAt(emptyRow, 0)
            Me.cmbStandort.DisplayMember = "wirtschaftskoerper"
            Me.cmbStandort.ValueMember = "SAP_ANLAGEN_NR"
            ' DataSource is assigned after DisplayMember and ValueMember, so the binding uses
            ' those columns from the start.
            Me.cmbStandort.DataSource = dt

            Sql = "select distinct ID,NAME from T_KOSTEN" & vbNewLine
            Sql &= "where ID <> ''" & vbNewLine
            Sql &= "order by NAME"
            Dim dt1 As DataTable = m_ds.RunQuery(Sql)

            emptyRow = dt1.NewRow
            emptyRow("ID") = ""
            emptyRow("NAME") = "keine Kostenstelle zugewiesen!"
            dt1.Rows.InsertAt(emptyRow, 0)
            Me.cmbKostenstelle.DisplayMember = "NAME"
            Me.cmbKostenstelle.ValueMember = "ID"
            Me.cmbKostenstelle.DataSource = dt1

            ' The display text is "orgbez (dstnrk)", or just dstnrk when orgbez is blank. For
            ' example, "ABC" and "12" give "ABC (12)", while "" and "12" give "12".
            Sql = "select distinct rtrim(dstnrk) as dstnrk," & vbNewLine
            Sql &= "case when len(rtrim(ORGBEZ)) = 0 then  rtrim(dstnrk) else rtrim(orgbez) + ' (' + rtrim(dstnrk) + ')'  end as orgbez" & vbNewLine
            Sql &= "from T_FMS_Person" & vbNewLine
            ' Only rows with a non-blank dstnrk, empty ausdat and PENSDT, and PersType 10 are
            ' offered.
            Sql &= "where rtrim(ISNULL(dstnrk,'')) <> '' and ISNULL(ausdat,'') = '' and ISNULL(PENSDT,'') = '' and PersType = 10" & vbNewLine
            Sql &= "order by orgbez" & vbNewLine
            Dim dt2 As DataTable = m_ds.RunQuery(Sql)

            emptyRow = dt2.NewRow
            emptyRow("dstnrk") = ""
            emptyRow("orgbez") = "keine Dienstelle zugewiesen!"
            dt2.Rows.InsertAt(emptyRow, 0)
            Me.cmbORGBEZ.DisplayMember = "orgbez"
            Me.cmbORGBEZ.ValueMember = "dstnrk"
            Me.cmbORGBEZ.DataSource = dt2

            Sql = "select distinct AnlKl,Bezeichnung" & vbNewLine
            Sql &= "from T_UM_ANLAGEKLASSE" & vbNewLine
            Sql &= "where AnlKl <> ''" & vbNewLine
            Sql &= "order by Bezeichnung" & vbNewLine
            Dim dt3 As DataTable = m_ds.RunQuery(Sql)

            emptyRow = dt3.NewRow
            emptyRow("AnlKl") = ""
            emptyRow("Bezeichnung") = "keine Anlage zugewiesen!"
            dt3.Rows.InsertAt(emptyRow, 0)
            Me.cmbAnlagenklassen.DisplayMember = "Bezeichnung"
            Me.cmbAnlagenklassen.ValueMember = "AnlKl"
            Me.cmbAnlagenklassen.DataSource = dt3
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Loads the distinct values of one column, keeps those whose length is above zero sorted by
    ''' the column, and adds the raw values as plain items without binding. Errors are swallowed, so
    ''' the combo may be left cleared or unchanged.
    ''' </summary>
    Private Sub FillComboDistinct(ByVal Field As String, ByVal Table As String, ByVal Cmb As ComboBox)
        Try
            Dim dt As DataTable = m_ds.RunQuery("SELECT DISTINCT " & Field & " FROM " & Table)
            Dim dv As New DataView(dt, "Len(" & Field & ")>0", Field, DataViewRowState.CurrentRows)
            Cmb.Items.Clear()

            For Each dr As DataRowView In dv
                Cmb.Items.Add(dr.Item(Field))
            Next dr

        Catch ex As Exception
        End Try
    End Sub

    Private Sub LoadBerechtigung()

    End Sub

    ''' <summary>
    ''' Does nothing while m_EnableEvents is False, which keeps a re-entrant call during a save from
    ''' reloading. The previous row's uncommitted edits are either saved after the prompt or thrown
    ''' away by RejectChanges/CancelEdit before the new row is shown.
    ''' </summary>
    Public Sub SelectRow(ByVal dr As DataRow)
        If m_EnableEvents Then
            ' The pickers are unchecked first, so a picker whose column is DBNull in the new row
            ' stays unchecked. SelectRow sets Checked again only when a value is loaded.
            Me.dtpAktivierungsdatum.Checked = False
            Me.dtpZuweisungsdatum.Checked = False
            Me.dtpVONDAT.Checked = False
            Try
                m_EnableEvents = False
                If Not m_Row Is Nothing Then
                    ' The prompt appears only for users with write rights and only when the row's
                    ' RowState is not Unchanged.
                    If m_SecPol.AllowWrite AndAlso m_Row.RowState <> DataRowState.Unchanged Then
                        If MsgBox("Sie haben Daten verändert die noch nicht gespeichert wurden! Wollen Sie die Daten jetzt speichern?", MsgBoxStyle.Question + MsgBoxStyle.YesNo, "Speichern...") = MsgBoxResult.Yes Then
                            If Me.tabMain.SelectedTab Is Me.tpOverview Then
                                Me.cmdSave.PerformClick()
                            ElseIf Me.tabMain.SelectedTab Is Me.tpDetails2 Then
                                Me.cmdSave1.PerformClick()
                            End If
                            ' The update branch of cmdSave_Click sets m_EnableEvents back to True
                            ' when it finishes, so it is cleared again here before the new row's
                            ' values go into the controls.
                            m_EnableEvents = False
                        End If
                    End If
                    ' After a successful save the row has already been accepted, so this only
                    ' drops edits the user chose not to save.
                    m_Row.RejectChanges()
                    m_Row.CancelEdit()
                End If
                m_Row = dr
                ' Passing Nothing blanks every bound control, removes the image and disables the
                ' tabs, leaving nothing editable.
                If dr Is Nothing Then
                    'clear fields
                    m_Row = Nothing
                    For Each b As Control In m_BoundControls.Values
                        b.Text = ""
                        If TypeOf b Is ComboBox Then DirectCast(b, ComboBox).SelectedText = ""
                    Next b
                    Me.imgPreview.Image = Nothing
                    Me.lblNoImFound.Visible = False
                    Me.cmdRoomSelect.Enabled = False
                    Me.tabMain.Enabled = False
                Else
                    Me.tabMain.Enabled = True
                    For Each c As DataColumn In dr.Table.Columns
                        If m_BoundControls.ContainsKey(c.ColumnName.ToLower) Then
                            Dim b As Control = m_BoundControls(c.ColumnName.ToLower)
                            ' For DBNull a TextBox is blanked and a ComboBox is set to "", which
                            ' selects its placeholder row. Pickers keep the unchecked state set
                            ' above, and check boxes keep their previous state.
                            If IsDBNull(dr.Item(c.ColumnName)) Then
                                If TypeOf b Is TextBox Then
                                    b.Text = ""
                                ElseIf TypeOf b Is ComboBox Then
                                    DirectCast(b, ComboBox).SelectedValue = ""
                                End If
                            ElseIf TypeOf b Is TextBox Then
                                ' DateTime columns shown in a TextBox use two-digit day and month
                                ' with dots; day 5 of month 3 appears as "05.03." followed by the
                                ' four-digit year.
                                If c.DataType.Name = GetType(DateTime).Name Then
                                    b.Text = Format(dr.Item(c.ColumnName), "dd.MM.yyyy")
                                Else
                                    b.Text = dr.Item(c.ColumnName).ToString
                                End If
                            ElseIf TypeOf b Is ComboBox Then
                                Dim cmb As ComboBox = DirectCast(b, ComboBox)
                                ' A combo filled by FillCombos is matched by value (the ID
                                ' column). An unbound combo is matched by its text.
                                If Not cmb.DataSource Is Nothing Then
                                    cmb.SelectedValue = IIf(IsDBNull(dr.Item(c.ColumnName)), "", dr.Item(c.ColumnName))
                                Else
                                    cmb.Text = IIf(IsDBNull(dr.Item(c.ColumnName)), "", dr.Item(c.ColumnName))
                                End If
                            ElseIf TypeOf b Is DateTimePicker Then
                                Dim dt As DateTimePicker = DirectCast(b, DateTimePicker)
                                ' Picker values are read through FMCommon.FromX8Date.
                                ' txt_TextChanged writes them back with FMCommon.ToX8Date, except
                                ' for dtpVONDAT, which stores a plain date.
                                dt.Text = FMCommon.FromX8Date(dr.Item(c.ColumnName))
                                dt.Checked = True
                            ElseIf TypeOf b Is CheckBox Then
                                Dim chk As CheckBox = DirectCast(b, CheckBox)
                                chk.Text = "nicht gefunden"
                                chk.Checked = dr.Item(c.ColumnName)
                            End If
                        End If
                    Next
                    ' The row must have STANDORT and IXFMS_RKVID columns. A missing column throws
                    ' into the empty Catch and leaves the rest of the load undone.
                    Me.cmdRoomSelect.Enabled = dr.Item("STANDORT").ToString.Length > 0
                    If dr.Item("IXFMS_RKVID").ToString <> String.Empty Then
                        Me.txtRaumId.Text = GetRaumBez(dr.Item("IXFMS_RKVID").ToString)
                    Else
                        ' With no room id, this fixed literal is looked up instead. Whenever the
                        ' query returns nothing, GetRaumBez gives its not-found text.
                        Me.txtRaumId.Text = GetRaumBez("xxx509xxx")
                    End If
                End If
                ' Save is disabled last because setting txtRaumId.Text above enables it through
                ' txtRaumId_TextChanged, which does not check m_EnableEvents.
                Me.cmdSave.Enabled = False
                Me.cmdSave1.Enabled = False
            Catch ex As Exception
            End Try
            ' Placed outside the Try so events are switched back on even when loading fails.
            m_EnableEvents = True
        End If
    End Sub

    ''' <summary>
    ''' Room assignment from the drawing is enabled only when exactly one element is selected and
    ''' its GewerkID is 49, and only for users with write rights. The DirectCast throws if that
    ''' element is not an ISHGBase.
    ''' </summary>
    Public Sub SelectedGraphElementsChanged(Elements As ISHHashArrayList)
        If Elements.Count = 1 AndAlso DirectCast(Elements.Item(0), ISHGBase).GewerkID = 49 Then
            cmdSetRoom.Enabled = m_SecPol.AllowWrite
        Else
            cmdSetRoom.Enabled = False
        End If
    End Sub

    ''' <summary>
    ''' Checks the control's text against the column its Tag names. A non-empty message is shown
    ''' through errPro, and e.Cancel keeps the focus in the control, which also makes
    ''' ValidateChildren in cmdSave_Click fail. Without a current row nothing is checked.
    ''' </summary>
    Private Sub txt_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs)
        If TypeOf sender Is Control Then
            Dim b As Control = DirectCast(sender, Control)
            If m_BoundControls.ContainsKey(b.Tag.ToString.ToLower) Then
                If m_Row IsNot Nothing AndAlso m_Row.Table.Columns.Contains(b.Tag) Then
                    Dim errorText As String = CheckData(b.Text, m_Row.Table.Columns.Item(b.Tag))
                    Me.errPro.SetError(sender, errorText)
                    e.Cancel = (errorText <> String.Empty)
                End If
            End If
        End If
    End Sub

    Private Sub cmb_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles cmbStandort.Validating
        If TypeOf sender Is Control Then
            Dim b As Control = DirectCast(sender, Control)
            If m_BoundControls.ContainsKey(b.Tag.ToString.ToLower) Then
                Dim cmb As ComboBox = DirectCast(sender, ComboBox)
            End If
        End If
    End Sub

    ''' <summary>
    ''' Returns an empty string when the value fits the column and a message otherwise. An empty
    ''' value passes only if the column allows DBNull; for a non-nullable Int32 column, "" fails
    ''' Integer.Parse and returns the number message. Boolean and all other column types always
    ''' pass.
    ''' </summary>
    Private Function CheckData(ByVal Value As String, ByVal dc As DataColumn) As String
        Try
            If dc.AllowDBNull AndAlso Value = String.Empty Then
                Return String.Empty
            End If
            Select Case dc.DataType.FullName
                Case GetType(String).FullName
                    Try
                        ' A MaxLength of -1 means no limit. With MaxLength 10, an 11-character
                        ' entry is rejected.
                        If Value.Length > dc.MaxLength AndAlso dc.MaxLength > -1 Then
                            Return "Eingabe zu lang."
                        End If
                    Catch ex As Exception
                    End Try
                Case GetType(Integer).FullName
                    Try
                        ' Integer.Parse and Double.Parse use the current thread culture, so the
                        ' accepted decimal and group separators follow that culture.
                        Integer.Parse(Value)
                    Catch ex As Exception
                        Return "Eingabe ist keine gültige Zahl!"
                    End Try
                Case GetType(Double).FullName
                    Try
                        Double.Parse(Value)
                    Catch ex As Exception
                        Return "Eingabe ist keine gültige Kommazahl!"
                    End Try
                Case GetType(Boolean).FullName

            End Select
        Catch ex As Exception
        End Try
        Return String.Empty
    End Function

    ''' <summary>
    ''' Copies the sender's current value into m_Row under its lower-cased Tag. A ComboBox stores
    ''' SelectedValue (the ID, not the display text) and a CheckBox stores Checked. Save is enabled
    ''' before any row check, so even a change with no row enables it for writers. Assignment errors
    ''' such as type mismatches are swallowed, leaving that field unchanged.
    ''' </summary>
    Private Sub txt_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs)
        Try
            If m_EnableEvents Then
                Me.cmdSave.Enabled = m_SecPol.AllowWrite
                Me.cmdSave1.Enabled = m_SecPol.AllowWrite
                Dim key As String = DirectCast(sender, Control).Tag.ToString.ToLower
                If m_BoundControls.ContainsKey(key) Then
                    If m_Row IsNot Nothing Then
                        ' The edit is opened before the first assignment so that SelectRow's
                        ' CancelEdit can roll the proposed values back.
                        BeginRowEdit()
                        'check type
                        Dim b As Control = DirectCast(sender, Control)
                        If TypeOf b Is ComboBox Then
                            Dim cmb As ComboBox = DirectCast(b, ComboBox)
                            m_Row(key) = cmb.SelectedValue
                        ElseIf TypeOf b Is TextBox Then
                            Dim txt As TextBox = DirectCast(b, TextBox)
                            m_Row(key) = txt.Text
                        ElseIf TypeOf b Is CheckBox Then
                            Dim chk As CheckBox = DirectCast(b, CheckBox)
                            m_Row(key) = chk.Checked
                        ElseIf TypeOf b Is DateTimePicker Then
                            Dim dt As DateTimePicker = DirectCast(b, DateTimePicker)
                            If dt Is Me.dtpVONDAT Then
                                m_Row(key) = dt.Value.Date
                            Else
                                m_Row(key) = FMCommon.ToX8Date(dt.Value)
                            End If
                        Else
                            m_Row(key) = DirectCast(sender, Control).Text
                        End If
                    End If
                End If
            End If
        Catch ex As Exception
        End Try
    End Sub

    Private Sub cmdSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSave.Click, cmdSave1.Click
        ' ValidateChildren runs every child's Validating handler. If any sets e.Cancel, nothing is
        ' saved and no message appears beyond the error icons.
        If Me.ValidateChildren Then
            Try
                If m_ModeNew Then
                    ' A new record needs StandortID. Appending "" turns DBNull into an empty
                    ' string, so an unset and an empty site are rejected alike.
                    If m_Row.Item("StandortID") & "" = "" Then
                        MsgBox("Es wurde kein Standortort für das Inventar ausgewählt!", vbExclamation, "Hinweis")
                        Return
                    End If
                    Dim strSql = "INSERT INTO T_UM_INVENTAR_SAP "
                    Dim strValues = ""
                    Dim strParams = ""
                    Dim params = New List(Of System.Data.Common.DbParameter)
                    ' The number is fetched again right before the insert and written into the
                    ' row, so it is saved with the other values.
                    Dim AnlNr = IVMMain.GetNewAnlNr(m_ds, 1)
                    m_Row.Item("Anlagennummer") = AnlNr
                    For Each dc As DataColumn In m_Row.Table.Columns
                        ' Auto-increment columns and columns with a Prefix are left out of the
                        ' statement.
                        If Not dc.AutoIncrement AndAlso dc.Prefix = String.Empty Then
                            Dim DbCol = dc.ColumnName
                            Dim ParamCol = dc.ColumnName
                            ' "Bezeichnung 2" keeps its bracketed column name but its parameter
                            ' loses the space, giving @Bezeichnung2.
                            If dc.ColumnName.ToLower = "bezeichnung 2" Then
                                DbCol = dc.ColumnName
                                ParamCol = dc.ColumnName.Replace(" ", "")
                            ElseIf dc.ColumnName = "AnlagenklasseID" Or dc.ColumnName = "ORGBEZID" Or dc.ColumnName = "KostenstelleID" Or dc.ColumnName = "StandortID" Then
                                DbCol = dc.ColumnName.Replace("ID", "")
                                ParamCol = dc.ColumnName.Replace("ID", "")
                            Else
                                DbCol = dc.ColumnName
                                ParamCol = dc.ColumnName
                            End If
                            strValues &= "[" & DbCol & "],"
                            strParams &= "@" & ParamCol & ","
                            params.Add(m_ds.GetNewParameter(ParamCol, m_Row.Item(dc.ColumnName)))
                        End If
                    Next
                    ' TrimEnd removes the trailing comma from each list: "[A],[B]," becomes
                    ' "[A],[B]".
                    strSql &= "(" & strValues.TrimEnd(",") & ") VALUES (" & strParams.TrimEnd(",") & ")"
                    m_ds.ExcecuteNonQuery(strSql, params.ToArray)
                    m_Row.EndEdit()
                    m_Row.AcceptChanges()
                    MsgBox("Inventardaten wurden erfolgreich angelegt!", vbInformation, "Speichern...")
                    NeuLaden = True
                    ' After an insert the hosting form is closed, so no further editing happens on
                    ' this instance.
                    If Me.ParentForm IsNot Nothing Then Me.ParentForm.Close()
                Else
                    Dim strSql = "UPDATE T_UM_INVENTAR_SAP SET "
                    Dim params = New List(Of System.Data.Common.DbParameter)
                    For Each dc As DataColumn In m_Row.Table.Columns
                        ' The UPDATE also skips Unique columns, so key columns are never
                        ' rewritten. Anlagennummer, passed as a string, identifies the row.
                        If Not dc.Unique AndAlso Not dc.AutoIncrement AndAlso dc.Prefix = String.Empty Then
                            Dim DbCol = dc.ColumnName
                            Dim ParamCol = dc.ColumnName
                            If dc.ColumnName.ToLower = "bezeichnung 2" Then
                                DbCol = dc.ColumnName
                                ParamCol = dc.ColumnName.Replace(" ", "")
                            ElseIf dc.ColumnName = "AnlagenklasseID" Or dc.ColumnName = "ORGBEZID" Or dc.ColumnName = "KostenstelleID" Or dc.ColumnName = "StandortID" Then
                                DbCol = dc.ColumnName.Replace("ID", "")
                                ParamCol = dc.ColumnName.Replace("ID", "")
                            Else
                                DbCol = dc.ColumnName
                                ParamCol = dc.ColumnName
                            End If
                            strSql &= " [" & DbCol & "]=" & "@" & ParamCol & " , "
                            params.Add(m_ds.GetNewParameter(ParamCol, m_Row.Item(dc.ColumnName)))
                        End If
                    Next
                    ' Trim removes the trailing space and TrimEnd the last comma: "... [B]=@B , "
                    ' becomes "... [B]=@B ".
                    strSql = strSql.Trim.TrimEnd(",")
                    strSql &= " WHERE Anlagennummer=@WhereAnlagennummer"
                    params.Add(m_ds.GetNewParameter("WhereAnlagennummer", m_Row.Item("Anlagennummer").ToString))
                    m_ds.ExcecuteNonQuery(strSql, params.ToArray)
                    MsgBox("Daten wurden erfolgreich gespeichert!", vbInformation, "Speichern...")
                    ' Events are off while the row is committed so that nothing writes into it in
                    ' the meantime. Both save buttons end up disabled until the next edit.
                    Me.m_EnableEvents = False
                    m_Row.EndEdit()
                    m_Row.AcceptChanges()
                    m_EnableEvents = True
                    Me.cmdSave.Enabled = False
                    Me.cmdSave1.Enabled = False
                End If

            Catch ex As Exception
                ' On failure the row keeps its pending edits and the buttons keep their state, so
                ' the user can correct the data and save again.
                MsgBox("Fehler beim Speichern der Daten!" & vbNewLine & ex.Message, vbCritical, "Fehler...")
            End Try
        End If
    End Sub

    Private Sub cmdCancel_Click(sender As System.Object, e As System.EventArgs) Handles cmdCancel.Click
        ' This handler only clears the shared flag; it closes nothing itself.
        NeuLaden = False
    End Sub

    Private Sub cmbStandort_SelectedValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbStandort.SelectedValueChanged
        ' Room selection needs a real site; the placeholder's "" disables it.
        Me.cmdRoomSelect.Enabled = Me.cmbStandort.SelectedValue & "" <> ""
        If m_EnableEvents AndAlso m_Row IsNot Nothing Then
            ' A room id whose first ten characters differ from the newly chosen site value is
            ' cleared along with its label. Ids shorter than ten characters are kept unchanged.
            If m_Row.Item("IXFMS_RKVID").ToString.Length >= 10 AndAlso m_Row.Item("IXFMS_RKVID").ToString.Substring(0, 10) <> Me.cmbStandort.SelectedValue Then
                MsgBox("Der zugewiesene Raum passt nicht zum Standort! Raumzuweisung wird aufgehoben.", MsgBoxStyle.Exclamation)
                m_Row.Item("IXFMS_RKVID") = ""
                Me.txtRaumId.Text = GetRaumBez("")
            End If
            BeginRowEdit()
            ' STANDORT takes the site's display text, or "" for the placeholder, and STANDORTID
            ' takes its value.
            m_Row.Item("STANDORT") = IIf(Me.cmbStandort.SelectedValue & "" = "", "", Me.cmbStandort.Text)
            m_Row.Item("STANDORTID") = Me.cmbStandort.SelectedValue
        End If
    End Sub

    Private Sub cmdRoomSelect_Click(sender As System.Object, e As System.EventArgs) Handles cmdRoomSelect.Click
        If Me.cmbStandort.SelectedValue IsNot Nothing Then
            ' The room dialog is limited to the selected site. The room's label and id are taken
            ' only on OK, and the dialog is disposed either way.
            Dim frm As New FSelectRoom(m_ds, Me.cmbStandort.SelectedValue.ToString)
            If frm.ShowDialog = Windows.Forms.DialogResult.OK Then
                BeginRowEdit()
                Me.txtRaumId.Text = frm.SelectedRoomBez
                m_Row.Item("IXFMS_RKVID") = frm.SelectedRoomId
            End If
            frm.Dispose()
        Else
            MsgBox("Bitte wählen Sie zuerst einen Standort aus.", MsgBoxStyle.Information)
        End If
    End Sub

    Private Sub cmdDeleteRoom_Click(sender As System.Object, e As System.EventArgs) Handles cmdDeleteRoom.Click
        ' Expects a current row; m_Row.Item has nothing to act on when no row is selected. Only
        ' cmdSave is re-enabled here, not cmdSave1.
        BeginRowEdit()
        m_Row.Item("IXFMS_RKVID") = String.Empty
        Me.cmdSave.Enabled = m_SecPol.AllowWrite
        Me.txtRaumId.Text = ""
    End Sub

    Private Sub cmdSetRoom_Click(sender As System.Object, e As System.EventArgs) Handles cmdSetRoom.Click
        Try
            ' Takes the first selected object of the current graph document.
            ' SelectedGraphElementsChanged enables this button only when exactly one element
            ' qualifies. Any failure leaves the row untouched, because the exception is swallowed.
            Dim Gobj As ISHGBase = DirectCast(XMLDoc.CurrentXMLDoc.GraphDoc.SelectedObjects(0), ISHGBase)
            BeginRowEdit()
            m_Row.Item("IXFMS_RKVID") = Gobj.RKVId
            Me.txtRaumId.Text = GetRaumBez(Gobj.RKVId)
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Delete or Backspace blanks the sender's Text through late binding.
    ''' </summary>
    Private Sub txtDatumAktivierung_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs)
        If e.KeyCode = Keys.Delete OrElse e.KeyCode = Keys.Back Then
            sender.Text = ""
        End If
    End Sub

#End Region

#Region " Sonstiges "

    Private Sub BeginRowEdit()
        ' The edit is opened only from the Unchanged state, so repeated calls during one edit do
        ' nothing more. The proposed values are later committed by EndEdit in cmdSave_Click or
        ' dropped by CancelEdit in SelectRow.
        If Not m_Row Is Nothing AndAlso m_Row.RowState = DataRowState.Unchanged Then m_Row.BeginEdit()

    End Sub

    ''' <summary>
    ''' The room label is tuersnr when it is non-empty, otherwise raumbuchnummer, otherwise the
    ''' RKV_ID itself. For example, tuersnr "" and raumbuchnummer "R12" give "R12". Quotes in the id
    ''' are doubled so it stays inside the SQL literal, and appending "" turns Nothing into an empty
    ''' id.
    ''' </summary>
    Private Function GetRaumBez(ByVal RaumId As Object) As String
        Dim strSQL As String = "select " & vbNewLine
        strSQL &= "tuersnr + " & vbNewLine
        strSQL &= "case when len(tuersnr)=0 then raumbuchnummer else '' end + " & vbNewLine
        strSQL &= "case when len(tuersnr + raumbuchnummer)=0 then RKV_ID else '' end as raumbez" & vbNewLine
        strSQL &= "from qrr_raum where RKV_ID='" & (RaumId & "").Replace("'", "''") & "'"
        Dim RaumBez = m_ds.GetValue(strSQL)
        ' An empty result, including no matching room, produces the fixed not-found text instead
        ' of a blank label.
        If RaumBez <> String.Empty Then
            Return RaumBez
        Else
            Return "keine zugehörigen Rauminformationen gefunden!"
        End If
    End Function

    Private Sub cmdNewImage_Click(sender As System.Object, e As System.EventArgs) Handles cmdNewImage.Click
        Try
            Dim dlg As New OpenFileDialog
            dlg.Filter = "Bilddateien|*.jpg;*.gif;*.png;*.bmp"
            If dlg.ShowDialog = Windows.Forms.DialogResult.OK Then
                ' The existing file is deleted only once a new one is chosen, so cancelling the
                ' dialog keeps the asset's image.
                If System.IO.File.Exists(M_Shared.ImagePathFromInventarNr(m_Row.Item("INVENTARNR"))) Then
                    If Not DeleteImage(m_Row.Item("INVENTARNR")) Then
                        MsgBox("Bild konnte leider nicht gelöscht werden!", MsgBoxStyle.Exclamation, "Löschen...")
                        Exit Sub
                    End If
                End If
                ' The target is the configured image folder plus INVENTARNR plus the chosen file's
                ' extension; INVENTARNR "4711" with "x.png" gives "4711.png" in that folder.
                ' File.Copy does not overwrite, so an existing target makes the copy fail into the
                ' Catch message.
                Dim path As String = PropertyService.Get(Of String)("RKVView.Kunstmanagement.ImagePath", "")
                path = System.IO.Path.Combine(path, m_Row.Item("INVENTARNR") & System.IO.Path.GetExtension(dlg.FileName))
                System.IO.File.Copy(dlg.FileName, path)
                Me.imgPreview.Image = M_Shared.ImageFromInventarNr(m_Row.Item("INVENTARNR"))
                Me.lblNoImFound.Visible = False
                MsgBox("Bild wurde erfolgreich zugewiesen!", MsgBoxStyle.Information, "Bild zuweisen...")
            End If
        Catch ex As Exception
            MsgBox("Bild konnte leider nicht zugewiesen werden!", MsgBoxStyle.Information, "Bild zuweisen...")
        End Try
    End Sub

    Private Sub cmdDeleteImage_Click(sender As System.Object, e As System.EventArgs) Handles cmdDeleteImage.Click
        Try
            ' Reports success even when no image file existed, because DeleteImage fails only on
            ' an exception.
            If DeleteImage(m_Row.Item("INVENTARNR")) Then
                Me.imgPreview.Image = Nothing
                Me.lblNoImFound.Visible = True
                MsgBox("Bild wurde erfolgreich gelöscht!", MsgBoxStyle.Information, "Löschen...")
            Else
                MsgBox("Bild konnte leider nicht gelöscht werden!", MsgBoxStyle.Exclamation, "Löschen...")
            End If

        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Returns True when the file is deleted or does not exist, and False only if the lookup or the
    ''' delete throws.
    ''' </summary>
    Private Function DeleteImage(ByVal InvNr As String) As Boolean
        Try
            Dim path As String = M_Shared.ImagePathFromInventarNr(InvNr)
            If System.IO.File.Exists(path) Then System.IO.File.Delete(path)
            Return True
        Catch ex As Exception
            Return False
        End Try
    End Function

    Private Sub lnkOpenImage_LinkClicked(sender As Object, e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnkOpenImage.LinkClicked
        Dim path As String = M_Shared.ImagePathFromInventarNr(m_Row.Item("INVENTARNR"))
        ' Opens the file with the program Windows associates with its type. An empty path is
        ' skipped, but a path to a missing file is still passed on.
        If path <> String.Empty Then System.Diagnostics.Process.Start(path)
    End Sub

    Private Sub Dokumente_Click(sender As Object, e As EventArgs) Handles Dokumente.Click
        Dim frmDoc As FDoc
        Try
            ' Documents are keyed by anlagennummer and anlagenunternummer joined with a hyphen,
            ' for example "123456-0000". The server settings come from PropertyService, falling
            ' back to the defaults given here.
            frmDoc = New FDoc(m_ds, m_PlugInManager, IVMMain.DocCatId, IVMMain.DocWID, m_Row!anlagennummer & "-" & m_Row!anlagenunternummer, True)
            frmDoc.DocServerPath = PropertyService.Get(Of String)("RKVView.Documents.DocServerPath", "L:\RKVView_Dokumente")
            frmDoc.DocServerVerifyPath = PropertyService.Get(Of String)("RKVView.Documents.DocServerVerifyPath", "L:\RKVView_Dokumente\Verify")
            frmDoc.DocServerTimeOut = PropertyService.Get(Of Integer)("RKVView.Documents.Timeout", 120)
            frmDoc.DocServerUse = PropertyService.Get(Of Boolean)("RKVView.Documents.UseDocServer", True)
            frmDoc.UseDatabaseForDocuments = True
            frmDoc.ShowAddLink = True
            frmDoc.ShowEntfernenColumn = True
            frmDoc.ShowDialog()
            frmDoc.Dispose()
        Catch ex As Exception
            LogHandler.ShowError(GetType(ucDetails), "Fehler beim Hinzufügen der Dokumente " & vbNewLine & ex.Message, ex)
        End Try
    End Sub

    Private Sub txtRaumId_TextChanged(sender As Object, e As EventArgs) Handles txtRaumId.TextChanged
        ' Any change enables saving for a user with write rights, including the text set while a
        ' row is loaded.
        Me.cmdSave.Enabled = m_SecPol.AllowWrite
    End Sub

#End Region

End Class
