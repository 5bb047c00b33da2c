' Hosts an inventory plug-in panel that loads asset rows from the active project's data source
' into a filterable grid. It shows the selected row in a ucDetails panel, draws images for
' selected graph elements onto the drawing, and opens and feeds report windows. Load wires these
' together in a fixed order: data source check, document category, header, rights, details panel,
' combos, data, then the draw delegate. m_Inventar is the shared table: LoadData refills it from
' SQL, FillList projects it into the grid through a DataView, and the menu, checkbox and report
' handlers read or change its rows and its SELECTED column. Report windows stay in m_ReportWindows
' from opening until they close, and UpdateReportDataset reshapes their data or writes files
' depending on the report type and name.
Imports ISH
Imports ISH.PlugInLib
Imports ISH.XMLStructure
Imports ISH.XMLStructure.Enumerations
Imports ISH.BLL
Imports ISH.BLL.LROOE
Imports ISH.BLL.Report.Word
Imports ISH.BLL.Report
Imports ISH.BLL.Common
Imports ISH.ISH2DEngine.ISHDocuments
Imports ISH.ISHGeometrics
Imports ISH.ISH2DEngine.ISHGraphObjects
Imports ISH.ISHCollections
Imports System.Windows.Forms
Imports System.ComponentModel
Imports System.IO
Imports System.Data.SqlClient
Imports ISH.RKVView.CommonUIControls.Tools


<PlugInInfo("Inventarmanagement", False, "Inventarmanagement")>
<SecurityInfo("Inventarmanagement")>
    Public Class IVMMain
    Inherits PlugInLib.AbstractPlugInUC


#Region "Members"
    Private m_SelectedGraphNode As ISHGraphNode = Nothing
    Private m_EventsEnabled As Boolean = True
    ''' <summary>
    ''' Set only by CheckDataSource, and only when the active project has a data source under
    ''' My.Settings.DataSource; every query, delete and report in this class goes through it.
    ''' </summary>
    Private m_datasource As ISHDataSource
    Private m_SecPolicy As LROOESecurityPolicy
    Private m_Header As ISH.PlugInLib.ucHeader
    ''' <summary>
    ''' Holds the grid's rows, re-queried by LoadData. It gains an extra Boolean SELECTED column
    ''' that drives the checkbox column, the select/deselect/invert menu and the list of asset
    ''' numbers passed to reports.
    ''' </summary>
    Private m_Inventar As DataTable
    ''' <summary>
    ''' The docked details panel, created in Load. It receives the first selected grid row and the
    ''' graph selection.
    ''' </summary>
    Private m_Details As ucDetails
    Private m_PlugInManager As ISH.PlugInLib.PlugInManager
    ''' <summary>
    ''' Images of selected graph elements keyed by RKVId. These are disposed and rebuilt on each
    ''' selection change and read by ExternalDraw.
    ''' </summary>
    Private m_ImageCache As New Dictionary(Of String, Image)
    ''' <summary>
    ''' The graph elements that have an entry in m_ImageCache, in selection order; ExternalDraw
    ''' paints one framed image per entry.
    ''' </summary>
    Private m_SelectCache As New List(Of ISHGBase)
#End Region

#Region "Constants"
    Public Const ProvidedName As String = "Inventarmanagement"
    Public Const DocCatId As Integer = 1855
    Public Const DocWID As Integer = 10
#End Region

#Region "Report Stuff"

    ''' <summary>
    ''' Open report windows keyed by their ID. Entries are added in Reports_Click and removed in
    ''' ReportFormClosing, so arrange, minimize, restore and selection updates reach every window
    ''' still open.
    ''' </summary>
    Private m_ReportWindows As New Dictionary(Of Guid, FReports)

#End Region

    Public Sub New()
        MyBase.New()

        ' Dieser Aufruf ist für den Designer erforderlich.
        InitializeComponent()
        ' The policy is read in the constructor, so it is already set when Load calls LoadHeader
        ' and ApplyRights and when LoadData filters rows by it.
        m_SecPolicy = LROOESecurityProvider.GetInheritedSecPolicy(ProvidedName)

        hlp.InitializeHelpNamespaceFromType(GetType(IVMMain))

    End Sub


    ''' <summary>
    ''' Runs the start-up chain. m_Details must exist before the combos are bound, because binding
    ''' can raise their SelectedIndexChanged handlers, which call LoadData and through it the grid
    ''' selection handler that uses m_Details.
    ''' </summary>
    Public Sub IVMMain_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        InitializeControlState()
        Me.m_PlugInManager = Me.PlugInManager
        AddHandler Me.ContainerForm.FormClosing, AddressOf ContainerFormClosing
        AddHandler XMLProject.ActiveProjectChanged, AddressOf ActiveProjectChanged

        ' Must come before AddDocCat and the combo and data loads, because it is what sets
        ' m_datasource.
        CheckDataSource()
        AddDocCat(Me.m_datasource)

        LoadHeader()
        ApplyRights()

        Me.m_Details = New ucDetails(Me.m_datasource, m_SecPolicy, False, Nothing, Me.m_PlugInManager)
        Me.panKUInv.Panel2.Controls.Add(Me.m_Details)
        Me.m_Details.Dock = DockStyle.Fill
        ' The filter combo is filled before LoadData, since LoadData reads cmbFilter.SelectedValue
        ' and cmbStandort.SelectedValue to build its WHERE clause.
        LoadComboFilter()
        LoadComboStandort()
        LoadData()
        RegisterExternalDelegate()

    End Sub

    ''' <summary>
    ''' The header's report button is shown only with read rights; its help and report clicks are
    ''' routed to cmdHelp_Click and Reports_Click.
    ''' </summary>
    Private Sub LoadHeader()
        m_Header = New ucHeader
        Me.panTop.Controls.Add(m_Header)
        m_Header.Title = ProvidedName
        m_Header.ShowReports = Me.m_SecPolicy.AllowRead
        m_Header.ShowHelp = True

        AddHandler m_Header.HelpClicked, AddressOf cmdHelp_Click
        AddHandler m_Header.ReportClicked, AddressOf Reports_Click
        m_Header.Dock = DockStyle.Fill
    End Sub

    ''' <summary>
    ''' Without an active project or a matching data source, nothing here changes, so the previous
    ''' controls and m_datasource stay as they were. When a graph document is open, its current
    ''' selection is replayed so the image caches and details panel match it.
    ''' </summary>
    Private Sub CheckDataSource()
        If Not XMLProject.ActiveProject Is Nothing AndAlso Not XMLProject.ActiveProject.GetDataSource(My.Settings.DataSource) Is Nothing Then
            Me.tabMain.Enabled = True
            Me.panNoDataSource.Visible = False
            Me.dgInv.Visible = True
            Me.m_datasource = XMLProject.ActiveProject.GetDataSource(My.Settings.DataSource)
            If Not XMLDoc.CurrentXMLDoc Is Nothing AndAlso Not XMLDoc.CurrentXMLDoc.GraphDoc Is Nothing Then
                SelectedGraphElementsChanged(XMLDoc.CurrentXMLDoc.GraphDoc.SelectedObjects)
            End If
        End If
    End Sub
    ''' <summary>
    ''' A lower GroupLevel grants more here. Without read rights, the main panel is swapped for
    ''' lblNoRights. The grid context menu stays only at level 200 or below with write rights, and
    ''' cmnuInventar is enabled only at level 100 or below; for example, level 150 with write keeps
    ''' the grid menu but disables cmnuInventar.
    ''' </summary>
    Private Sub ApplyRights()

        If Not m_SecPolicy.AllowRead Then
            Me.panMain.Controls.Clear()
            Me.m_Header.ShowHelp = False
            Me.m_Header.ShowReports = False
            Me.panMain.Controls.Add(lblNoRights)
        Else
            If Not m_SecPolicy.AllowRead Then
                dgInv.Visible = False
                Me.m_Header.ShowHelp = False
            End If
            If Not (m_SecPolicy.GroupLevel <= 200 And m_SecPolicy.AllowWrite) Then
                dgInv.ContextMenuStrip = Nothing
            End If
        End If


        If Me.m_SecPolicy.GroupLevel <= 100 Then
            Me.cmnuInventar.Enabled = True
        Else
            Me.cmnuInventar.Enabled = False
        End If
    End Sub

    ''' <summary>
    ''' Layout is suspended while the panels are re-parented into panMain, then resumed before
    ''' panMain is sized to fill the control below and right of its own position.
    ''' </summary>
    Private Sub InitializeControlState()
        Me.SuspendLayout()

        ContainerFormMenu.Visible = False
        ' The host form's minimum is the control's minimum plus 10 by 30 pixels, leaving room for
        ' the form border and title bar.
        ContainerForm.MinimumSize = New Drawing.Size(Me.MinimumSize.Width + 10, Me.MinimumSize.Height + 30)
        ContainerForm.Icon = Icon.FromHandle(My.Resources.PlugInIcon.GetHicon)

        Me.dgInv.AutoGenerateColumns = False
        DataGridViewServiceProvider.Register(Me.dgInv)
        Me.tabMain.Visible = False
        Me.panKUInv.Visible = True
        Me.panNoDataSource.Visible = False
        Me.panMain.Controls.Add(Me.panKUInv)
        Me.panMain.Controls.Add(Me.panNoDataSource)
        Me.ResumeLayout(True)


        Me.panMain.Width = Me.Width - Me.panMain.Left
        Me.panMain.Height = Me.Height - Me.panMain.Top
        Me.panKUInv.Dock = DockStyle.Fill
    End Sub

    ''' <summary>
    ''' Report windows are closed together with the host form, so none outlive the plug-in.
    ''' </summary>
    Private Sub ContainerFormClosing(ByVal sender As Object, ByVal e As FormClosingEventArgs)
        CloseAllReportWindows()
    End Sub

    ''' <summary>
    ''' Re-checks the data source when the project changes; the grid data is not reloaded here.
    ''' </summary>
    Private Sub ActiveProjectChanged(ByVal sender As Object, ByVal e As ActiveProjectChangedEventArgs)
        CheckDataSource()
    End Sub


    ''' <summary>
    ''' Builds a fixed three-row table whose ids 1, 2 and 3 are the cases LoadData checks to pick
    ''' the date column (Aktivierungsdatum, Zuweisungsdatum, VonDat).
    ''' </summary>
    Private Sub LoadComboFilter()

        Try
            Dim dt As New DataTable
            dt.Columns.Add("ID")
            dt.Columns.Add("Datumart")

            Dim dr As DataRow = dt.NewRow
            dr.Item("id") = 1
            dr.Item("datumart") = "Aktivierungsdatum"
            dt.Rows.Add(dr)

            dr = dt.NewRow
            dr.Item("id") = 2
            dr.Item("datumart") = "Zuweisungsdatum"
            dt.Rows.Add(dr)

            dr = dt.NewRow
            dr.Item("id") = 3
            dr.Item("datumart") = "Von"
            dt.Rows.Add(dr)



            ' Adds the placeholder row shown first; LoadData and the filter handlers treat a
            ' selected value of -1 as no date filter.
            FMCommon.InsertLeerzeileToDatatable(dt, "id", "datumart", "Bitte wählen")

            cmbFilter.ValueMember = "id"
            cmbFilter.DisplayMember = "datumart"
            cmbFilter.DataSource = dt

        Catch ex As Exception
            LogHandler.ShowError(GetType(IVMMain), "Fehler beim Befüllen der Filtercombo " & ex.Message, ex)
        End Try

    End Sub

    ''' <summary>
    ''' Fills the location combo with every distinct Standort found in the inventory table, shown by
    ''' its Wirtschaftskoerper name from the left-joined property table.
    ''' </summary>
    Private Sub LoadComboStandort()

        Try

            Dim strSql As String = ""

            strSql += "select distinct standort,lieg.wirtschaftskoerper from T_UM_INVENTAR_SAP sap" & vbCrLf
            strSql += "left join t_liegenschaft lieg on lieg.SAP_ANLAGEN_NR = sap.Standort" & vbCrLf
            strSql += "where Standort is not null" & vbCrLf
            strSql += "order by wirtschaftskoerper"

            Dim dt As DataTable = Me.m_datasource.RunQuery(strSql)
            ' A placeholder row is added as in LoadComboFilter, and LoadData skips the location
            ' condition when the value is -1.
            FMCommon.InsertLeerzeileToDatatable(dt, "standort", "Wirtschaftskoerper", "Bitte wählen")
            Me.cmbStandort.ValueMember = "standort"
            Me.cmbStandort.DisplayMember = "Wirtschaftskoerper"
            Me.cmbStandort.DataSource = dt
        Catch ex As Exception
            LogHandler.ShowError(GetType(IVMMain), "Fehler beim Laden der Standorte " & vbCrLf & ex.Message, ex)
        End Try

    End Sub


    ''' <summary>
    ''' Shared so it can be called with any data source. It creates the document category with id
    ''' DocCatId and the entry DocWID under it, both named after ProvidedName.
    ''' </summary>
    Public Shared Sub AddDocCat(ds As ISHDataSource)
        FMDocuments.CreateCategory(ds, CStr(DocCatId), ProvidedName, ProvidedName, ProvidedName)
        FMDocuments.CreateWord(ds, DocCatId, DocWID, ProvidedName)
    End Sub


    ''' <summary>
    ''' Called by the host when the graph selection changes. The old images are disposed before the
    ''' caches are cleared, so each image lives only as long as its selection.
    ''' </summary>
    Public Overrides Sub SelectedGraphElementsChanged(ByVal Elements As ISH.ISHCollections.ISHHashArrayList)
        For Each i As Image In m_ImageCache.Values
            i.Dispose()
        Next
        m_ImageCache.Clear()
        m_SelectCache.Clear()
        If Not Elements Is Nothing AndAlso Elements.Count > 0 Then
            For Each gb As ISHGBase In Elements
                ' Only Inventar elements that have an image from M_Shared.ImageFromInventarNr are
                ' cached. The dictionary key is RKVId, so Add throws if two selected elements
                ' share one RKVId.
                If gb.GewerkID = FMCommon.GewerkID.Inventar Then
                    Dim img As Image = M_Shared.ImageFromInventarNr(gb.RKVId)
                    If Not img Is Nothing Then
                        m_ImageCache.Add(gb.RKVId, img)
                        m_SelectCache.Add(gb)
                    End If
                End If
            Next
        End If
        ' m_Details is Nothing when this runs from CheckDataSource during Load, since the details
        ' panel is created later in Load.
        If Not m_Details Is Nothing Then m_Details.SelectedGraphElementsChanged(Elements)
        UpdateReportWindows()
    End Sub

    ''' <summary>
    ''' Hooks ExternalDraw into the current graph document under the key "KUM"; when no document is
    ''' loaded, the exception is swallowed and nothing is drawn.
    ''' </summary>
    Private Sub RegisterExternalDelegate()
        Try
            If Not XMLDoc.CurrentXMLDoc.GraphDoc Is Nothing Then
                Dim KUDelg As New ISHGDocument.ExternalDrawObjects(AddressOf ExternalDraw)
                XMLDoc.CurrentXMLDoc.GraphDoc.SetExternalDrawObjectsDelegate("KUM", KUDelg, FMCommon.GewerkID.LigMan)
            End If
        Catch ex As Exception

        End Try


    End Sub

    ''' <summary>
    ''' Paints each cached image beside its graph element. The image is 2.5 drawing units wide, with
    ''' a height that keeps the image's aspect ratio, and is shifted 0.3 units right and down from
    ''' the element's screen point.
    ''' </summary>
    Private Sub ExternalDraw(ByVal sender As Object, ByVal e As ExternalDrawObjectsEventArgs)
        If Not e.Graphics Is Nothing AndAlso m_SelectCache.Count > 0 Then
            Dim gdoc As ISHGDocument = XMLDoc.CurrentXMLDoc.GraphDoc
            For Each gb As ISHGBase In m_SelectCache
                ' Reads the cache filled by SelectedGraphElementsChanged; each entry in
                ' m_SelectCache has a matching key there.
                Dim img As Image = m_ImageCache.Item(gb.RKVId)
                Dim pta As PointF = gdoc.TransformPoint(gb)
                ' Two copies of the current transform are taken: one is rotated for drawing, and
                ' the other is set back afterwards so later painting is not rotated.
                Dim OrigMatrix As Drawing2D.Matrix = e.Graphics.Transform.Clone
                Dim newMatrix As Drawing2D.Matrix = e.Graphics.Transform.Clone
                Dim w As Integer = gdoc.TransformDist2d(2.5, 0)
                ' Example: for a 200 by 100 pixel image the height is 2.5 / 200 * 100 = 1.25
                ' units, half the width, before being converted to screen pixels.
                Dim h As Integer = gdoc.TransformDist2d(2.5 / img.Width * img.Height, 0)
                Dim offset As Integer = gdoc.TransformDist2d(0.3, 0)
                pta.X += offset
                pta.Y += offset
                ' Rotation is scaled by 180/3.14, treating it as radians, into the degrees
                ' RotateAt expects. The image is turned about its own top-left point so it follows
                ' the drawing's rotation.
                OrigMatrix.RotateAt(CSng((gdoc.Rotation / 3.14 * 180)), New Drawing.PointF(pta.X, pta.Y))
                e.Graphics.Transform = OrigMatrix
                Dim s As Integer = 1
                ' Five nested rectangles, each 1 pixel further in, form a striped frame. They are
                ' painted outermost first so each inner one covers the middle of the last.
                e.Graphics.FillRectangle(Brushes.Brown, pta.X - 5 * s, pta.Y - 5 * s, w + 10 * s, h + 10 * s)
                e.Graphics.FillRectangle(Brushes.BurlyWood, pta.X - 4 * s, pta.Y - 4 * s, w + 8 * s, h + 8 * s)
                e.Graphics.FillRectangle(Brushes.LightYellow, pta.X - 3 * s, pta.Y - 3 * s, w + 6 * s, h + 6 * s)
                e.Graphics.FillRectangle(Brushes.BurlyWood, pta.X - 2 * s, pta.Y - 2 * s, w + 4 * s, h + 4 * s)
                e.Graphics.FillRectangle(Brushes.Brown, pta.X - 1 * s, pta.Y - 1 * s, w + 2 * s, h + 2 * s)
                e.Graphics.DrawImage(img, pta.X, pta.Y, w, h)
                ' Restores the unrotated transform before the next element, otherwise the
                ' rotations would accumulate.
                e.Graphics.Transform = newMatrix

            Next
        End If
    End Sub

    ''' <summary>
    ''' Centres the no-data-source panel horizontally in panMain and vertically within tpLiegList,
    ''' and centres the no-rights label in panMain.
    ''' </summary>
    Private Sub IVMMain_Resize(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Resize
        Me.panNoDataSource.Location = New Drawing.Point((Me.panMain.Width / 2) - (Me.panNoDataSource.Width / 2), (Me.tpLiegList.Height / 2) - (Me.panNoDataSource.Height / 2))
        Me.lblNoRights.Location = New Drawing.Point((Me.panMain.Width / 2) - (Me.lblNoRights.Width / 2), (Me.panMain.Height / 2) - (Me.lblNoRights.Height / 2))
    End Sub

    ''' <summary>
    ''' Toggles the details half of the split panel. When it is shown, the splitter is placed so the
    ''' lower panel is the details panel's minimum height plus 5 pixels.
    ''' </summary>
    Private Sub lnkDetails_LinkClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnkDetails.LinkClicked

        Me.panKUInv.Panel2Collapsed = Not Me.panKUInv.Panel2Collapsed
        If Not Me.panKUInv.Panel2Collapsed Then
            Me.panKUInv.SplitterDistance = Me.panKUInv.Height - Me.m_Details.MinimumSize.Height - 5
            Me.panKUInv.Panel2MinSize = 400
            Me.lnkDetails.Text = "Details ausblenden..."
        Else
            Me.lnkDetails.Text = "Details einblenden..."
        End If

    End Sub

    ''' <summary>
    ''' Rebuilds m_Inventar from the database and refreshes the grid. It is called from Load, the
    ''' filter button, every combo and date change, the deleted-rows checkbox and after a copy.
    ''' </summary>
    Private Sub LoadData()
        Dim strsql As String

        Try

            strsql = ""
            strSql += "SELECT distinct INV.Anlagennummer" & vbCrLf
            strSql += ",INV.Anlagenunternummer" & vbCrLf
            strSql += ",kost.NAME as Kostenstelle" & vbCrLf
            strSql += ",INV.Kostenstelle as KostenstelleID" & vbCrLf
            strSql += ",INV.Standort as StandortID" & vbCrLf
            strSql += ",lieg.Wirtschaftskoerper as Standort" & vbCrLf
            strSql += ",INV.Aktivierungsdatum" & vbCrLf
            strSql += ",INV.Anlagenklasse as AnlagenklasseID " & vbCrLf
            strSql += ",anlk.Bezeichnung as Anlagenklasse" & vbCrLf
            strSql += ",INV.Zuweisungsdatum" & vbCrLf
            strSql += ",INV.Inventarnummer" & vbCrLf
            strSql += ",INV.Bezeichnung" & vbCrLf
            strSql += ",INV.[Bezeichnung 2]" & vbCrLf
            strSql += ",INV.Seriennummer" & vbCrLf
            strSql += ",INV.IXFMS_RKVID" & vbCrLf
            strSql += ",INV.NICHT_GEFUNDEN" & vbCrLf
            strSql += ",INV.VONDAT" & vbCrLf
            strSql += ",INV.Barcode" & vbCrLf
            strSql += ",INV.AWERT" & vbCrLf
            strSql += ",INV.RWERT" & vbCrLf
            strSql += ",rtrim(pers.ORGBEZ) as ORGBEZ" & vbCrLf
            strSql += ",INV.ORGBEZ as ORGBEZID,typ,nummer,mac" & vbCrLf
            strSql += "FROM T_UM_INVENTAR_SAP as INV" & vbCrLf
            strSql += "left join T_KOSTEN as kost on INV.Kostenstelle = kost.ID" & vbCrLf
            strSql += "left join T_LIEGENSCHAFT as lieg on INV.Standort = lieg.SAP_ANLAGEN_NR" & vbCrLf
            strSql += "left join T_UM_ANLAGEKLASSE as anlk on INV.Anlagenklasse = anlk.AnlKl" & vbCrLf
            strSql += "left join T_FMS_Person as pers on INV.ORGBEZ =  pers.DSTNRK" & vbCrLf

            strSql += "where 1=1" & vbCrLf

            ' The date range is taken from dtpFilterVon and dtpFilterBis and compared on the
            ' chosen date column. For ids 1 and 2, rows whose date is null or '00000000' are
            ' excluded as well.
            If Me.cmbFilter.SelectedValue <> -1 Then
                If Me.cmbFilter.SelectedValue = 1 Then
                    strSql += "and convert(date,INV.Aktivierungsdatum,103) >= convert(date,'" & Me.dtpFilterVon.Value.ToString & "',103)" & vbCrLf
                    strSql += "and convert(date,INV.Aktivierungsdatum,103) <= convert(date,'" & Me.dtpFilterBis.Value.ToString & "',103) " & vbCrLf
                    strSql += "and Aktivierungsdatum is not null and Aktivierungsdatum <> '00000000'" & vbCrLf
                ElseIf Me.cmbFilter.SelectedValue = 2 Then
                    strSql += "and convert(date,INV.Zuweisungsdatum,103) >= convert(date,'" & Me.dtpFilterVon.Value.ToString & "',103) and" & vbCrLf
                    strSql += " convert(date,INV.Zuweisungsdatum,103) <= convert(date,'" & Me.dtpFilterBis.Value.ToString & "',103) " & vbCrLf
                    strSql += "and Zuweisungsdatum is not null and Zuweisungsdatum <> '00000000'" & vbCrLf
                ElseIf Me.cmbFilter.SelectedValue = 3 Then
                    strSql += "and convert(date,INV.VonDat,103) >= convert(date,'" & Me.dtpFilterVon.Value.ToString & "',103) and" & vbCrLf
                    strSql += " convert(date,INV.VonDat,103) <= convert(date,'" & Me.dtpFilterBis.Value.ToString & "',103) " & vbCrLf

                End If

            End If

            ' A chosen location restricts rows to that Standort value; -1 keeps all locations.
            If Me.cmbStandort.SelectedValue <> -1 Then
                strSql += "and standort =" & Me.cmbStandort.SelectedValue & vbCrLf
            End If

            strSql += "order by INV.Anlagennummer"


            Me.m_Inventar = Me.m_datasource.RunQuery(strSql)

            ' Above group level 100, each row is checked against the project-dependent policy for
            ' its Standort, and rows without read rights are dropped; rows whose check throws are
            ' kept.
            If Me.m_SecPolicy.GroupLevel > 100 Then
                Dim RemoveRowList As New ArrayList


                For Each dataRow As DataRow In Me.m_Inventar.Rows
                    Try

                        If Not LROOESecurityProvider.GetInheritedSecPolicyProjectDependend(IVMMain.ProvidedName, dataRow.Item("Standort") & "").AllowRead Then
                            RemoveRowList.Add(dataRow)
                        End If

                    Catch ex As Exception

                    End Try
                Next

                ' Removal happens after the loop, because removing rows from a DataTable while
                ' enumerating its Rows would break the enumeration.
                For Each dataRow As DataRow In RemoveRowList
                    Me.m_Inventar.Rows.Remove(dataRow)
                Next

            End If

            If Not m_Inventar Is Nothing Then
                ' Adds the checkbox column, default False. The "ISH" prefix is set on it and on
                ' the joined display columns.
                m_Inventar.Columns.Add("SELECTED", GetType(Boolean)).Prefix = "ISH"
                m_Inventar.Columns("SELECTED").DefaultValue = False
                m_Inventar.Columns("Kostenstelle").Prefix = "ISH"
                m_Inventar.Columns("Standort").Prefix = "ISH"
                m_Inventar.Columns("Anlagenklasse").Prefix = "ISH"
                m_Inventar.Columns("ORGBEZ").Prefix = "ISH"
                ' AcceptChanges leaves every row Unchanged, so SelectRows sees no pending changes
                ' until the user edits something.
                m_Inventar.AcceptChanges()
            End If

            ' Each column gets its menu item once, on the first load.
            For Each dgCol As DataGridViewColumn In dgInv.Columns
                If cmnuFilter.Items.ContainsKey(dgCol.Name) Then Continue For
                Dim mnu As ToolStripMenuItem = cmnuFilter.Items.Add(dgCol.HeaderText)
                mnu.Name = dgCol.Name
                mnu.CheckOnClick = True
                mnu.Checked = True
            Next

            ' Reapplies the text filter to the freshly loaded table; mnuOpLike chooses a Like
            ' match over an exact match.
            FillList(Me.txtFilter.Text, Me.mnuOpLike.Checked)

            Exit Sub
        Catch ex As Exception
            MsgBox("Fehler beim Laden der Inventurdaten!" & vbCrLf & ex.Message, MsgBoxStyle.Critical, "Fehler...")

        End Try

    End Sub

    ''' <summary>
    ''' Builds a DataView RowFilter from the search text across all columns. String columns get Like
    ''' '*text*' or an exact match, with quotes doubled. With chkRaumZuw checked, the result is
    ''' narrowed to rows without an IXFMS_RKVID.
    ''' </summary>
    Private Sub FillList(Optional ByVal Filter As String = "", Optional ByVal CompareLike As Boolean = True)
        Dim s As String = ""
        ' An empty box or the placeholder text from strFilterBox counts as no text filter.
        If Filter <> String.Empty AndAlso Filter <> My.Resources.strFilterBox Then
            For Each col As DataColumn In Me.m_Inventar.Columns
                If col.DataType.FullName = GetType(String).FullName Then
                    If CompareLike Then
                        s &= "[" & col.ColumnName & "] Like '*" & Filter.Replace("'", "''") & "*' OR "
                    Else
                        s &= "[" & col.ColumnName & "]='" & Filter.Replace("'", "''") & "' OR "
                    End If
                ElseIf IsNumeric(Filter) AndAlso Not col.DataType Is GetType(DateTime) AndAlso Not col.DataType Is GetType(Boolean) Then
                    ' Comma is read as the decimal separator and dots are trimmed from both ends.
                    ' Only a value with exactly one dot is compared: "12,5" gives "Col=12.5 OR ",
                    ' while "12" has no dot and adds nothing for numeric columns.
                    Dim number As String = Filter.Replace(",", ".").TrimEnd(".").TrimStart(".")
                    If CharCount(number, ".") = 1 Then
                        s &= col.ColumnName & "=" & number & " OR "
                    End If
                End If
            Next
            If s <> String.Empty AndAlso Not Me.m_Inventar Is Nothing Then
                ' Cuts the trailing "OR " left by the loop. For example, "[A] Like '*x*' OR "
                ' becomes "[A] Like '*x*' ".
                s = s.Substring(0, s.Length - 3)
                If chkRaumZuw.Checked = True Then
                    s = "(" & s & ") AND (IXFMS_RKVID is NULL or IXFMS_RKVID='')"
                End If
            End If
        Else
            ' With no search text, the only possible condition is the missing-IXFMS_RKVID one.
            If chkRaumZuw.Checked = True Then
                s = "IXFMS_RKVID is NULL or IXFMS_RKVID=''"
            End If
        End If

        ' The view holds current rows only, so rows marked Deleted are not shown, and the count
        ' label reflects the filtered view.
        If s <> String.Empty AndAlso Not Me.m_Inventar Is Nothing Then
            Dim dv As New DataView(Me.m_Inventar, s, "", DataViewRowState.CurrentRows)
            DataGridViewServiceProvider.Fill(dgInv, dv)

            lblFilter.Text = "Anzahl: " & dv.Count
        ElseIf s = String.Empty Or Filter = My.Resources.strFilterBox Then
            DataGridViewServiceProvider.Fill(dgInv, CType(Me.m_Inventar, Object))
            lblFilter.Text = "Anzahl: " & Me.m_Inventar.Rows.Count
        Else
            lblFilter.Text = "keine Daten gefunden!"
        End If
    End Sub

    ''' <summary>
    ''' Counts occurrences of a one-character string; FillList uses it to count dots. "1.2.3" with
    ''' "." gives 2.
    ''' </summary>
    Private Function CharCount(ByVal Str As String, ByVal Match As String) As Integer
        If Str <> String.Empty Then
            Dim i As Integer = 0
            For n As Integer = 0 To Str.Length - 1
                If Str.Substring(n, 1) = Match Then i += 1
            Next
            Return i
        End If
    End Function

    Private Sub dgInv_RowHeaderMouseClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellMouseEventArgs) Handles dgInv.RowHeaderMouseClick

    End Sub

    ''' <summary>
    ''' Passes the first selected row to the details panel, or Nothing when no row is selected, so
    ''' the panel is cleared.
    ''' </summary>
    Private Sub dgInv_SelectionChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles dgInv.SelectionChanged
        If dgInv.SelectedRows.Count > 0 Then
            Dim Row As DataRowView = CType(dgInv.SelectedRows(0).DataBoundItem, DataRowView)
            Me.m_Details.SelectRow(Row.Row)
        Else
            Me.m_Details.SelectRow(Nothing)
        End If
    End Sub

    ''' <summary>
    ''' Deletes the first selected asset after confirmation, keyed by Anlagennummer with quotes
    ''' doubled. It clears the details panel first, then drops the row from m_Inventar and commits
    ''' that removal.
    ''' </summary>
    Private Sub mnuDelete_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuDelete.Click
        If dgInv.SelectedRows.Count > 0 Then
            Dim View As DataRowView = CType(dgInv.SelectedRows(0).DataBoundItem, DataRowView)
            If MsgBox("Wollen Sie dieses Inventar(" & View.Item("Anlagennummer") & ") wirklich löschen?", MsgBoxStyle.YesNo + MsgBoxStyle.Critical + MsgBoxStyle.Question, "Löschen...") = MsgBoxResult.Yes Then
                Me.m_datasource.ExcecuteNonQuery("DELETE from T_UM_INVENTAR_SAP WHERE Anlagennummer='" & View.Item("Anlagennummer").ToString.Replace("'", "''") & "'")
                Me.m_Details.SelectRow(Nothing)
                Me.m_Inventar.Rows.Remove(View.Row)
                Me.m_Inventar.AcceptChanges()
            End If
        End If
    End Sub

    ''' <summary>
    ''' Opens the details control in a modal dialog for a new row. The row is created from
    ''' m_Inventar, so it has the table's schema, and it is added to the table before the dialog
    ''' opens.
    ''' </summary>
    Private Sub mnuNew_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuNew.Click
        Dim frm As New System.Windows.Forms.Form
        Dim dtldetail As New ucDetails(Me.m_datasource, m_SecPolicy, True, Me.m_Inventar.NewRow, Me.m_PlugInManager)
        frm.FormBorderStyle = Windows.Forms.FormBorderStyle.FixedDialog
        frm.CancelButton = dtldetail.CancelButton
        frm.StartPosition = FormStartPosition.CenterParent
        frm.ControlBox = False
        frm.Controls.Add(dtldetail)
        frm.ShowInTaskbar = False
        Me.m_Inventar.Rows.Add(dtldetail.NewRow)
        frm.ShowDialog()
        ' NeuLaden is a shared flag of ucDetails. When it is set, the grid is rebound to the whole
        ' table; otherwise the pending new row is removed again.
        If ucDetails.NeuLaden Then
            DataGridViewServiceProvider.Fill(dgInv, CType(Me.m_Inventar, Object))
            Me.lblFilter.Text = "Anzahl: " & Me.m_Inventar.Rows.Count
        Else
            Me.m_Inventar.Rows.Remove(dtldetail.NewRow)
        End If
        frm.Dispose()
    End Sub

    Private Sub mnuSelectAll_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuSelectAll.Click
        SelectRows(1)
    End Sub

    Private Sub mnuDeselectAll_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuDeselectAll.Click
        SelectRows(0)
    End Sub

    Private Sub mnuInvert_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuInvert.Click
        SelectRows(2)
    End Sub

    ''' <summary>
    ''' 0 clears, 1 sets and 2 inverts the SELECTED flag of every row bound to the grid, so rows
    ''' hidden by the filter keep their flag.
    ''' </summary>
    Private Sub SelectRows(ByVal Selected As Integer)
        ' With pending edits, the details panel is detached before the flags are changed and
        ' committed.
        If Not Me.m_Inventar.GetChanges Is Nothing Then
            Me.m_Details.SelectRow(Nothing)
            dgInv_SelectionChanged(Me, EventArgs.Empty)
        End If
        For Each dgRow As DataGridViewRow In dgInv.Rows
            Dim rView As DataRowView = CType(dgRow.DataBoundItem, DataRowView)
            If Selected = 0 Then
                rView.Item("SELECTED") = False
            ElseIf Selected = 1 Then
                rView.Item("SELECTED") = True
            ElseIf Selected = 2 Then
                Dim v As Object = rView.Item("SELECTED")
                ' A DBNull flag counts as False, so inverting it gives True.
                If IsDBNull(v) Then v = False
                rView.Item("SELECTED") = Not v
            End If
        Next
        ' Commits the flag changes so they do not count as pending edits.
        Me.m_Inventar.AcceptChanges()
    End Sub

    ''' <summary>
    ''' Typing refilters live; the placeholder text is ignored so that setting it in txtFilter_Leave
    ''' does not trigger a filter pass.
    ''' </summary>
    Private Sub txtFilter_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtFilter.TextChanged
        If txtFilter.Text <> My.Resources.strFilterBox Then
            txtFilter.ForeColor = Color.Black
            FillList(Me.txtFilter.Text, Me.mnuOpLike.Checked)
        End If
    End Sub

    ''' <summary>
    ''' On entry, the placeholder is cleared. Otherwise, gray marks an empty box and black marks
    ''' real text.
    ''' </summary>
    Private Sub txtFilter_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtFilter.Enter
        If txtFilter.Text = My.Resources.strFilterBox Then
            txtFilter.ForeColor = Color.Gray
            txtFilter.SelectionStart = 1
            txtFilter.SelectionLength = 0
            txtFilter.Text = ""
        Else
            txtFilter.ForeColor = IIf(txtFilter.Text.Length > 0, Color.Black, Color.Gray)
        End If
    End Sub

    ''' <summary>
    ''' On leaving an empty box, the placeholder is put back. The TextChanged handler ignores it.
    ''' </summary>
    Private Sub txtFilter_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtFilter.Leave
        txtFilter.ForeColor = Color.Gray
        txtFilter.BackColor = Color.White
        If txtFilter.Text.Length = 0 Then txtFilter.Text = My.Resources.strFilterBox
    End Sub

    ''' <summary>
    ''' Reloads from the database, then filters the new table by the current search text.
    ''' </summary>
    Private Sub picFilter_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles picFilter.Click
        LoadData()
        FillList(Me.txtFilter.Text, Me.mnuOpLike.Checked)
    End Sub


#Region "Inherited Methods"
    Public Overrides Sub GraphDocChanged(ByVal GraphDoc As ISH.ISH2DEngine.ISHDocuments.ISHGDocument)
    End Sub

    Public Overrides Sub InitializeContainerForm()
    End Sub

    Public Overrides Function InitializePlugIn(ByVal GraphDoc As ISH.ISH2DEngine.ISHDocuments.ISHGDocument, ByVal CurrXMLDoc As ISH.XMLStructure.XMLDocument.XMLDoc) As Boolean
    End Function

    Public Overrides Function ShutDownPlugIn() As Boolean
        Return True
    End Function


    ''' <summary>
    ''' A new document replaces the graph, so the cached images are dropped and the draw delegate is
    ''' registered with the new GraphDoc.
    ''' </summary>
    Public Overrides Sub XMLDocChanged(ByVal CurrXMLDoc As ISH.XMLStructure.XMLDocument.XMLDoc)
        m_SelectCache.Clear()
        For Each i As Image In m_ImageCache.Values
            i.Dispose()
        Next
        m_ImageCache.Clear()
        RegisterExternalDelegate()


    End Sub
#End Region

#Region "Report Stuff Section"


    Private Sub Reports_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Try
            'liste der filterbaren IDs ggf. aufteilen
            Dim ids() As String = ISH.BLL.Common.ObjectKeyProvider.GetFloorIds_FromROOMs_SQLIn.Split(","c)
            Dim sel As String = ISH.BLL.Common.ObjectKeyProvider.GetRKVIds_FromCurrentSel_SQLIn("NETTOFLAECHE")

            Dim invnr As String = ""
            ' Unticked or DBNull cells are skipped. Two ticked rows give "A1,A2," before the
            ' trailing comma is trimmed.
            For Each r As System.Windows.Forms.DataGridViewRow In Me.dgInv.Rows
                Dim v As Object = r.Cells(Me.colSelected.Name).Value
                If IsDBNull(v) Then v = False
                If v = True Then
                    invnr &= DirectCast(r.DataBoundItem, DataRowView).Item("Anlagennummer") & ","
                End If
            Next
            invnr = invnr.TrimEnd(","c)
            Dim PlugInReportPath As String = ISH.PlugInLib.PlugInManager.ReportsPath
            Dim fr As New FReports(PlugInReportPath,
                                   "INV", 'Pattern
                                   ids, 'ID-Liste
                                   Me.m_datasource.Connection, 'Connection
                                   sel, 'Ausgewählte Raum RKV_ID ' & zusätzliche filterbare Daten auflisten
                                   LROOESecurityProvider.CurrentUser.Name, 'User
                                   ReportWindowStyle.Normal,
                                   EnumReportAusgabe.Standard
                                   )

            fr.Filter = FReports.FilterScope.Inventar


            AddHandler fr.FormClosing, AddressOf ReportFormClosing
            AddHandler fr.ArrangeReportWindows, AddressOf ArrangeReportWindows
            AddHandler fr.MinimizeReportWindows, AddressOf MinimizeWindows
            AddHandler fr.RestoreReportWindows, AddressOf RestoreWindows
            AddHandler fr.UpdateReportDataSetEvent, AddressOf UpdateReportDataset
            fr.SQLParameters.Add("@ids", invnr)
            ' @selraum receives a ready-made SQL condition on qrr.RKV_ID when rooms are selected,
            ' and an empty string otherwise.
            If Not sel Is Nothing AndAlso Not sel Is String.Empty Then
                sel = vbTab & "and  qrr.RKV_ID in (" & sel & ")"
                fr.SQLParameters.Add("@selraum", sel)
            Else
                fr.SQLParameters.Add("@selraum", "")
            End If

            ' Stored before Show so that the window's events, which act on m_ReportWindows, find
            ' it.
            Me.m_ReportWindows.Add(fr.ID, fr)
            fr.StartPosition = FormStartPosition.CenterScreen
            fr.Show()

        Catch ex As Exception
            LogHandler.ShowError(GetType(IVMMain), "Fehler beim Öffnen der Berichte " & vbCrLf & ex.Message, ex)
        End Try

    End Sub

    ''' <summary>
    ''' Removes the closing window from m_ReportWindows, unless its Tag is "IGNORE". That Tag is set
    ''' by CloseAllReportWindows, which clears the dictionary itself.
    ''' </summary>
    Private Sub ReportFormClosing(ByVal sender As Object, ByVal e As FormClosingEventArgs)
        Try

            Dim win As FReports = CType(sender, FReports)
            Dim id As Guid = win.ID

            If Me.m_ReportWindows.ContainsKey(id) Then
                If win.Tag <> "IGNORE" Then
                    Me.m_ReportWindows.Remove(id)
                End If
            End If
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' The "IGNORE" tag stops ReportFormClosing from removing entries while this loop enumerates
    ''' m_ReportWindows, which would make the enumeration throw. The dictionary is cleared once
    ''' afterwards.
    ''' </summary>
    Private Sub CloseAllReportWindows()
        Try

            For Each win As FReports In Me.m_ReportWindows.Values
                win.Tag = "IGNORE"
                win.Close()
                win.Dispose()
            Next
            Me.m_ReportWindows.Clear()

        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Pushes the current room selection and floor ids to every open report window; it runs after
    ''' each graph selection change.
    ''' </summary>
    Private Sub UpdateReportWindows()
        Dim ids() As String = ObjectKeyProvider.GetFloorIds_FromROOMs_SQLIn.Split(","c)
        Dim sel As String = ObjectKeyProvider.GetRKVIds_FromCurrentSel_SQLIn("NETTOFLAECHE")

        For Each win As FReports In Me.m_ReportWindows.Values
            win.SelectedObjects = sel 'Ausgewählte Raum RKV_ID
            win.ObjectList = ids
        Next
    End Sub

    ''' <summary>
    ''' Tiles all report windows side by side across the working area of the screen that holds the
    ''' sender. For example, a 1920-pixel-wide area and three windows give 640-pixel windows at x =
    ''' 0, 640 and 1280, each at full height.
    ''' </summary>
    Private Sub ArrangeReportWindows(ByVal sender As Object, ByVal e As EventArgs)
        Dim currscreen As Screen = Screen.FromHandle(CType(sender, FReports).Handle)
        Dim width As Integer = CInt(currscreen.WorkingArea.Width / Me.m_ReportWindows.Count)
        Dim CurrPosFactor As Integer = 0
        For Each win As Form In Me.m_ReportWindows.Values
            win.WindowState = FormWindowState.Normal
            win.Location = New Point(width * CurrPosFactor, 0)
            win.Size = New Size(width, currscreen.WorkingArea.Height)
            CurrPosFactor += 1
        Next

    End Sub

    Private Sub MinimizeWindows(ByVal sender As Object, ByVal e As EventArgs)
        For Each win As Form In Me.m_ReportWindows.Values
            win.WindowState = FormWindowState.Minimized
        Next
    End Sub

    Private Sub RestoreWindows(ByVal sender As Object, ByVal e As EventArgs)
        For Each win As Form In Me.m_ReportWindows.Values
            win.WindowState = FormWindowState.Normal
        Next
    End Sub

    ''' <summary>
    ''' Handles a report's data request by type and name. Word and Excel types write a file from the
    ''' inventory data set; named list reports are filtered by rights; label reports get a QR-code
    ''' image column. Errors are logged and shown.
    ''' </summary>
    Private Sub UpdateReportDataset(ByVal sender As System.Object, ByVal e As ISH.BLL.LROOE.UpdateReportDataSetEventArgs)

        Try
            If e.ReportType = UpdateReportDataSetEventArgs.ReportTypes.RepWord Then
                Using ds As DataSet = FMInventar.GetInventarUniverse(Me.m_datasource)
                    If ds?.Tables.Count > 0 Then
                        If ds.Tables.Contains("Inventar") Then
                            ' The document is written to the user's Personal folder, named after
                            ' the report plus a yyyyMMddHHmmss timestamp, so repeated runs do not
                            ' overwrite each other.
                            Dim newWordPath As String = IO.Path.Combine(Environment.GetFolderPath(Environment.SpecialFolder.Personal), e.ReportName & "_" & Now.ToString("yyyyMMddHHmmss") & ".docx")
                            NewWordFromTemplate(Me.m_datasource, e.ReportPath, newWordPath, ds.Tables("Inventar"))
                            If System.IO.File.Exists(newWordPath) Then
                                If MsgBox("Möchten Sie den Bericht öffnen?", MsgBoxStyle.YesNo + MsgBoxStyle.Question, "Bericht...") = MsgBoxResult.Yes Then
                                    System.Diagnostics.Process.Start(newWordPath)
                                End If

                            End If
                        End If
                    End If
                End Using
            ElseIf e.ReportType = UpdateReportDataSetEventArgs.ReportTypes.RepExcel Then
                Using ds As DataSet = FMInventar.GetInventarUniverse(Me.m_datasource)
                    If Not ds Is Nothing AndAlso ds.Tables.Count > 0 Then
                        Dim excelconfig As New ExcelReportConfig(e.ReportName, e.ReportPath)
                        Dim columnConfig As Object = GetColumnDisplayNames(Me.m_datasource, 0, ds.DataSetName)
                        ' Captions from the column configuration are applied after
                        ' RemoveTabColumnsFromTable runs, and only to columns whose name has an
                        ' entry there.
                        UniversHelper.RemoveTabColumnsFromTable(ds, Nothing, Nothing)
                        If Not columnConfig Is Nothing AndAlso columnConfig.Count > 0 Then
                            For Each dt As DataTable In ds.Tables
                                For Each dc As DataColumn In dt.Columns
                                    If columnConfig.ContainsKey(dc.ColumnName) Then
                                        dc.Caption = CStr(columnConfig(dc.ColumnName))
                                    End If
                                Next
                                dt.AcceptChanges()
                            Next
                        End If
                        Excel.WriteExcel(Me.m_datasource, ds, excelconfig, True)
                        If System.IO.File.Exists(excelconfig.OutPutPath) Then
                            If MsgBox("Möchten Sie den Bericht öffnen?", MsgBoxStyle.YesNo + MsgBoxStyle.Question, "Bericht...") = MsgBoxResult.Yes Then
                                System.Diagnostics.Process.Start(excelconfig.OutPutPath)
                            End If
                        End If
                    End If
                End Using
            ElseIf e.ReportName = "Buchliste(Alle)" OrElse e.ReportName = "Ausgeborgte Bücher" OrElse e.ReportName = "Buchliste(Auswahl)" OrElse e.ReportName = "Rückgabe überfällig" OrElse e.ReportName = "Wie oft wurden die Bücher ausgeborgt" Then
                ' The report's data is copied, so the filter changes only the copy handed back in
                ' UpdatedData.
                e.UpdatedData = e.Data.Copy

                If Me.m_SecPolicy.GroupLevel > 100 Then
                    Dim RemoveRowList As New ArrayList

                    For Each dataRow As DataRow In e.UpdatedData.Rows
                        Try

                            ' The first six characters of rkv_id are used as the key for the
                            ' project-dependent rights check; rows with an empty or DBNull rkv_id
                            ' are kept.
                            If Not IsDBNull(dataRow.Item("rkv_id")) AndAlso dataRow.Item("rkv_id") <> String.Empty AndAlso Not LROOESecurityProvider.GetInheritedSecPolicyProjectDependend(IVMMain.ProvidedName, dataRow.Item("rkv_id").ToString.Substring(0, 6)).AllowRead Then
                                RemoveRowList.Add(dataRow)
                            End If
                        Catch ex As Exception

                        End Try
                    Next

                    For Each dataRow As DataRow In RemoveRowList
                        e.UpdatedData.Rows.Remove(dataRow)
                    Next
                    e.UpdatedData.AcceptChanges()
                End If
            ElseIf e.ReportName.ToLower = "inventarschild" OrElse e.ReportName.ToLower = "inventarschild_linz" OrElse e.ReportName.ToLower = "inventarschild_gedreht" Then
                ' Any existing QR column is dropped and re-added as a byte array, so each row gets
                ' a fresh code built from its Inventarnummer.
                e.UpdatedData = e.Data.Copy
                If e.UpdatedData.Columns.Contains("InventarnummerQR") Then e.UpdatedData.Columns.Remove("InventarnummerQR")
                e.UpdatedData.Columns.Add("InventarnummerQR", GetType(Byte()))
                For Each datarow As DataRow In e.UpdatedData.Rows
                    Dim bmpqr As Bitmap = CType(QRCode.QRCode.GetQRCode(CStr(datarow.Item("Inventarnummer")), 220, QRCode.QRCode.BorderSize.Null), Bitmap)
                    ' The QR bitmap is cloned to 1 bit per pixel before saving; the colour
                    ' original is disposed straight away.
                    Dim bmp As Bitmap = bmpqr.Clone(New Rectangle(0, 0, bmpqr.Width, bmpqr.Height), Imaging.PixelFormat.Format1bppIndexed)
                    bmpqr.Dispose()
                    Dim s As New System.IO.MemoryStream
                    ' The bitmap is saved as BMP into memory. Position is reset before reading,
                    ' because Save leaves the stream at its end.
                    bmp.Save(s, Imaging.ImageFormat.Bmp)
                    Dim arr(s.Length) As Byte
                    s.Position = 0
                    s.Read(arr, 0, arr.Length)
                    s.Dispose()
                    datarow.Item("InventarnummerQR") = arr
                    bmp.Dispose()
                Next
                e.UpdatedData.AcceptChanges()
            ElseIf e.ReportName.ToLower = "inventarschild_linz_tuer" Then
                ' Like the label branch above, but the QR code encodes RKV_ID and goes into the
                ' column RKVIDQR.
                e.UpdatedData = e.Data.Copy
                If e.UpdatedData.Columns.Contains("RKVIDQR") Then e.UpdatedData.Columns.Remove("RKVIDQR")
                e.UpdatedData.Columns.Add("RKVIDQR", GetType(Byte()))
                For Each datarow As DataRow In e.UpdatedData.Rows
                    Dim bmpqr As Bitmap = CType(QRCode.QRCode.GetQRCode(CStr(datarow.Item("RKV_ID")), 220, QRCode.QRCode.BorderSize.Null), Bitmap)
                    Dim bmp As Bitmap = bmpqr.Clone(New Rectangle(0, 0, bmpqr.Width, bmpqr.Height), Imaging.PixelFormat.Format1bppIndexed)
                    bmpqr.Dispose()
                    Dim s As New System.IO.MemoryStream
                    bmp.Save(s, Imaging.ImageFormat.Bmp)
                    Dim arr(s.Length) As Byte
                    s.Position = 0
                    s.Read(arr, 0, arr.Length)
                    s.Dispose()
                    datarow.Item("RKVIDQR") = arr
                    bmp.Dispose()
                Next
                e.UpdatedData.AcceptChanges()
            ElseIf e.ReportName.ToLower = "inventarschild_hkz_tuer" Then
                e.UpdatedData = e.Data.Copy
                If e.UpdatedData.Columns.Contains("RKVIDQR") Then e.UpdatedData.Columns.Remove("RKVIDQR")
                e.UpdatedData.Columns.Add("RKVIDQR", GetType(Byte()))
                For Each datarow As DataRow In e.UpdatedData.Rows
                    ' This QR code encodes Anlagennummer and Bezeichnung joined by " ; ".
                    Dim bmpqr As Bitmap = CType(QRCode.QRCode.GetQRCode(datarow.Item("Anlagennummer").ToString & " ; " & datarow.Item("Bezeichnung").ToString, 220, QRCode.QRCode.BorderSize.Null), Bitmap)
                    Dim bmp As Bitmap = bmpqr.Clone(New Rectangle(0, 0, bmpqr.Width, bmpqr.Height), Imaging.PixelFormat.Format1bppIndexed)
                    bmpqr.Dispose()
                    Dim s As New System.IO.MemoryStream
                    bmp.Save(s, Imaging.ImageFormat.Bmp)
                    Dim arr(s.Length) As Byte
                    s.Position = 0
                    s.Read(arr, 0, arr.Length)
                    s.Dispose()
                    datarow.Item("RKVIDQR") = arr
                    bmp.Dispose()
                Next
                e.UpdatedData.AcceptChanges()
            End If
        Catch ex As Exception
            LogHandler.ShowError(GetType(IVMMain), "Fehler beim Erstellen der Berichtsdaten " & vbCrLf & ex.Message, ex)
        End Try

    End Sub

#End Region

    Private Sub cmdHelp_Click(ByVal sender As Object, ByVal e As System.EventArgs)
        PlugInManager.ShowHelp(CType(Me, Control), "ms-its:hilfesystem.chm::/Buechermanagement.chm::/Buechermanagement.htm#BuchUeberschrift")
    End Sub

    ''' <summary>
    ''' Clicking the checkbox column toggles SELECTED directly and commits it; DBNull counts as
    ''' False. Header clicks (row index -1) are ignored.
    ''' </summary>
    Private Sub dgInv_CellClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgInv.CellClick
        If e.ColumnIndex = Me.colSelected.Index AndAlso e.RowIndex >= 0 Then
            Dim v As Object = dgInv.Rows(e.RowIndex).Cells(e.ColumnIndex).Value
            If IsDBNull(v) Then v = False
            dgInv.Rows(e.RowIndex).Cells(e.ColumnIndex).Value = Not v
            Me.m_Inventar.AcceptChanges()
        End If
    End Sub

    ''' <summary>
    ''' Removes every grid row above the first selected one, working from the bottom up so that
    ''' removals do not shift the indexes still to be visited.
    ''' </summary>
    Private Sub mnuFirstLine_Click(sender As Object, e As EventArgs) Handles mnuFirstLine.Click
        If Me.dgInv.SelectedRows.Count > 0 Then
            Dim selIndex As Integer = Me.dgInv.SelectedRows(0).Index
            For n As Integer = Me.dgInv.Rows.Count - 1 To 0 Step -1
                If Me.dgInv.Rows(n).Index < selIndex Then Me.dgInv.Rows.RemoveAt(n)
            Next
        End If
    End Sub

    ''' <summary>
    ''' Removes every grid row below the first selected one, also from the bottom up.
    ''' </summary>
    Private Sub mnuLastLine_Click(sender As Object, e As EventArgs) Handles mnuLastLine.Click
        If Me.dgInv.SelectedRows.Count > 0 Then
            Dim selIndex As Integer = Me.dgInv.SelectedRows(0).Index
            For n As Integer = Me.dgInv.Rows.Count - 1 To 0 Step -1
                If Me.dgInv.Rows(n).Index > selIndex Then Me.dgInv.Rows.RemoveAt(n)
            Next
        End If
    End Sub

    ''' <summary>
    ''' Restores every m_Inventar row marked Deleted. Once AcceptChanges has run after such rows
    ''' were removed, for example in SelectRows or dgInv_CellClick, they are gone for good and
    ''' cannot be brought back here.
    ''' </summary>
    Private Sub mnuUncutLines_Click(sender As Object, e As EventArgs) Handles mnuUncutLines.Click
        For Each r As DataRow In Me.m_Inventar.Rows
            If r.RowState = DataRowState.Deleted Then
                r.RejectChanges()
            End If
        Next
        Me.m_Inventar.AcceptChanges()
    End Sub

    ''' <summary>
    ''' Opens FCopyINV for the first selected asset; the table is reloaded only when the dialog
    ''' returns OK. With no row selected, the indexer throws and the message box reports it.
    ''' </summary>
    Private Sub KopierenToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles KopierenToolStripMenuItem.Click
        Try

            Dim View As DataRowView = CType(dgInv.SelectedRows(0).DataBoundItem, DataRowView)
            Dim frm As New FCopyINV(Me.m_datasource, View.Item("Anlagennummer").ToString) With { _
                             .StartPosition = System.Windows.Forms.FormStartPosition.CenterParent, _
                            .Icon = Drawing.Icon.FromHandle(My.Resources.PlugInIcon.GetHicon)}


            If frm.ShowDialog = System.Windows.Forms.DialogResult.OK Then
                LoadData()
            End If
        Catch ex As Exception
            MsgBox("Fehler beim kopieren. " & ex.Message, MsgBoxStyle.Exclamation)
        End Try
    End Sub

    ''' <summary>
    ''' Refilters with a Like match whatever mnuOpLike says, so that the unassigned-only condition
    ''' is added or removed.
    ''' </summary>
    Private Sub chkRaumZuw_CheckedChanged(sender As Object, e As EventArgs) Handles chkRaumZuw.CheckedChanged
        FillList(Me.txtFilter.Text, True)
    End Sub


    ''' <summary>
    ''' Choosing the placeholder (-1) does not reload, so the rows loaded with the previous date
    ''' filter stay in the grid.
    ''' </summary>
    Private Sub cmbFilter_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cmbFilter.SelectedIndexChanged
        If Me.cmbFilter.SelectedValue <> -1 Then
            LoadData()
        End If
    End Sub

    Private Sub cmbStandort_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cmbStandort.SelectedIndexChanged
        LoadData()
    End Sub

    Private Sub dtpFilter_ValueChanged(sender As Object, e As EventArgs) Handles dtpFilterVon.ValueChanged
        If Me.cmbFilter.SelectedValue <> -1 Then
            LoadData()
        End If
    End Sub

    Private Sub dtpFilterBis_ValueChanged(sender As Object, e As EventArgs) Handles dtpFilterBis.ValueChanged
        If Me.cmbFilter.SelectedValue <> -1 Then
            LoadData()
        End If
    End Sub


    ''' <summary>
    ''' Runs before a cell's context menu opens.
    ''' </summary>
    Private Sub dgInv_CellContextMenuStripNeeded(sender As Object, e As DataGridViewCellContextMenuStripNeededEventArgs) Handles dgInv.CellContextMenuStripNeeded
        Try
            ' Right-clicking a cell selects its row, so that the context menu acts on the row
            ' under the pointer. A column header (row index -1) has no row to select.
            If e.RowIndex >= 0 Then dgInv.Rows(e.RowIndex).Selected = True
        Catch ex As Exception
            LogHandler.ShowError(GetType(ucDetails), "Fehler  " & ex.Message, ex)
        End Try
    End Sub

    Private Sub chkGeloeschte_CheckedChanged(sender As Object, e As EventArgs) Handles chkGeloeschte.CheckedChanged
        LoadData()
    End Sub

    ''' <summary>
    ''' Adds Add to a number and left-pads it with zeros to 12 digits: GetAnlNr(42, 1) gives
    ''' "000000000043".
    ''' </summary>
    Public Shared Function GetAnlNr(ByVal AnlNr As Integer, ByVal Add As Integer) As String
        Return Microsoft.VisualBasic.Right("000000000000" & CStr(AnlNr + Add), 12)
    End Function

    Public Shared Function GetNewAnlNr(ByVal ds As ISHDataSource, ByVal Add As Integer) As String
        Dim MaxAnlNr As Object = FMCommon.GetMaxAutoIDFromTable(ds, "T_UM_INVENTAR_SAP", "IsNull(Convert(int,Anlagennummer),0)")
        ' Takes the highest Anlagennummer in the table plus Add, padded to 12 digits: a maximum of
        ' 1234 and Add 1 give "000000001235". The addition runs before the string concatenation,
        ' because & binds less tightly than +.
        Return Strings.Right("000000000000" & MaxAnlNr + Add, 12)
    End Function

    Public Shared Function GetNewInventarnr(ByVal ds As ISHDataSource, ByVal Add As Integer) As String
        Dim Max As Object = FMCommon.GetMaxAutoIDFromTable(ds, "T_UM_INVENTAR_SAP", "IsNull(Convert(int,inventarnummer),0)")
        ' Like GetNewAnlNr but keeps the last 8 digits. A maximum of 57 and Add 1 give "00000058";
        ' a result longer than 8 digits loses its leading digits.
        Return Strings.Right("000000000000" & Max + Add, 8)
    End Function

    ''' <summary>
    ''' After a confirmation that warns data will be deleted, the whole transfer is handed to
    ''' InventarVerwaltung.Verwaltung.InventarToAnlagenmanagement. ApplyRights enables this item
    ''' only at group level 100 or below.
    ''' </summary>
    Private Sub cmnuInventar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmnuInventar.Click
        If MsgBox("Wollen Sie die Inventardaten ins Anlagenmanagement übernehmen?" & vbCrLf & "Es werden Daten gelöscht", MsgBoxStyle.YesNo) = MsgBoxResult.Yes Then
                InventarVerwaltung.Verwaltung.InventarToAnlagenmanagement(Me.m_datasource)
        End If
    End Sub

End Class
