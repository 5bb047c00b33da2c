' Stand-in for the host's shared controls and dialogs: the filter grid (ISH.ADGV), the theme colours
' (ISH.ISH_Theming), the grid helper (ISH.RKVView.CommonUIControls.Tools) and the room and document
' dialogs (ISH.CommonUIControls), which work on the data source stand-in.
Imports ISH.PlugInLib
Imports ISH.XMLStructure

Namespace ISH.ADGV
    Public Enum ADGVColumnHeaderCellBehavior
        DropDownMenu
    End Enum

    Public Enum ADGVFilterMenuDateTimeGrouping
        Tag6
    End Enum

    Public Class AdvancedDataGridView
        Inherits DataGridView
        Public Property SortDescription As Dictionary(Of String, String)
        Public Property DefaultCellBehavior As ADGVColumnHeaderCellBehavior
        Public Property DefaultDateTimeGrouping As ADGVFilterMenuDateTimeGrouping

        ''' <summary>
        ''' Mono raises SelectionChanged while the row of a removed item is still in the grid; .NET
        ''' raises it once the rows match the data again, so such a change is not passed on.
        ''' </summary>
        Protected Overrides Sub OnSelectionChanged(ByVal e As EventArgs)
            If DataSource IsNot Nothing AndAlso SelectedRows.Cast(Of DataGridViewRow).Any(Function(r) r.DataBoundItem Is Nothing) Then Return
            MyBase.OnSelectionChanged(e)
        End Sub

        Protected Overrides Function CreateRowsInstance() As DataGridViewRowCollection
            Return New BoundRowCollection(Me)
        End Function

        ''' <summary>
        ''' Removing a row of a bound grid deletes its item from the data source, as the grid does
        ''' under .NET; Mono's grid would only drop the row from the screen.
        ''' </summary>
        Private Class BoundRowCollection
            Inherits DataGridViewRowCollection
            Public Sub New(ByVal Grid As DataGridView)
                MyBase.New(Grid)
            End Sub

            Public Overrides Sub RemoveAt(ByVal index As Integer)
                If DataGridView.DataSource IsNot Nothing Then
                    DirectCast(DataGridView.BindingContext(DataGridView.DataSource, DataGridView.DataMember), CurrencyManager).RemoveAt(index)
                Else
                    MyBase.RemoveAt(index)
                End If
            End Sub
        End Class
    End Class
End Namespace

Namespace ISH.ISH_Theming
    Public Class Theming
        Public Shared ReadOnly Property CurrentTheme As New Theme
    End Class

    Public Class Theme
        Public Property BackColorLight As Color = Color.WhiteSmoke
        Public Property TextColor As Color = Color.Black
        Public Property AccentColor As Color = Color.SteelBlue
    End Class
End Namespace

Namespace ISH.RKVView.CommonUIControls.Tools
    Public Class DataGridViewServiceProvider
        Public Shared Sub Register(ByVal Grid As DataGridView)
            Grid.AutoSizeColumnsMode = DataGridViewAutoSizeColumnsMode.DisplayedCells
        End Sub

        Public Shared Sub Fill(ByVal Grid As DataGridView, ByVal Source As Object)
            Grid.DataSource = Source
        End Sub
    End Class
End Namespace

Namespace ISH.CommonUIControls

    ''' <summary>Lists the rooms of a site (QRR_RAUM rows whose RKV_ID begins with the site) to pick one.</summary>
    Public Class FSelectRoom
        Inherits Form
        Friend ReadOnly lstRooms As New ListBox With {.Dock = DockStyle.Fill, .DisplayMember = "RAUMBEZ", .ValueMember = "RKV_ID"}

        Public Sub New(ByVal ds As ISHDataSource, ByVal Site As String)
            Text = "Raum wählen"
            Size = New Size(360, 420)
            StartPosition = FormStartPosition.CenterParent
            Dim cmdOK As New Button With {.Text = "OK", .DialogResult = DialogResult.OK, .Dock = DockStyle.Bottom}
            Controls.AddRange(New Control() {lstRooms, cmdOK})
            AcceptButton = cmdOK
            lstRooms.DataSource = ds.RunQuery("SELECT RKV_ID, CASE WHEN LENGTH(IFNULL(TUERSNR, '')) > 0 THEN TUERSNR WHEN LENGTH(IFNULL(RAUMBUCHNUMMER, '')) > 0 THEN RAUMBUCHNUMMER ELSE RKV_ID END AS RAUMBEZ FROM QRR_RAUM WHERE SUBSTR(RKV_ID, 1, LENGTH(@site)) = @site ORDER BY RAUMBEZ",
                                              ds.GetNewParameter("@site", Site))
            AddHandler lstRooms.DoubleClick, Sub() cmdOK.PerformClick()
        End Sub

        Public ReadOnly Property SelectedRoomId As String
            Get
                Return Convert.ToString(lstRooms.SelectedValue)
            End Get
        End Property

        Public ReadOnly Property SelectedRoomBez As String
            Get
                Return lstRooms.GetItemText(lstRooms.SelectedItem)
            End Get
        End Property
    End Class

    ''' <summary>The documents filed under a category, word and key (table T_DOCUMENTS): add a file, remove one.</summary>
    Public Class FDoc
        Inherits Form
        Public Property DocServerPath As String
        Public Property DocServerVerifyPath As String
        Public Property DocServerTimeOut As Integer
        Public Property DocServerUse As Boolean
        Public Property UseDatabaseForDocuments As Boolean
        Private ReadOnly m_ds As ISHDataSource, m_Category As Integer, m_Word As Integer, m_Key As String
        Friend ReadOnly grdDocs As New DataGridView With {.Dock = DockStyle.Fill, .ReadOnly = True, .AllowUserToAddRows = False, .AutoSizeColumnsMode = DataGridViewAutoSizeColumnsMode.Fill}
        Friend ReadOnly lnkAdd As New LinkLabel With {.Text = "Dokument hinzufügen...", .Dock = DockStyle.Bottom}
        Private ReadOnly colRemove As New DataGridViewButtonColumn With {.Text = "Entfernen", .UseColumnTextForButtonValue = True, .HeaderText = ""}

        Public Sub New(ByVal ds As ISHDataSource, ByVal Manager As PlugInManager, ByVal Category As Integer, ByVal Word As Integer, ByVal Key As String, ByVal Editable As Boolean)
            m_ds = ds
            m_Category = Category
            m_Word = Word
            m_Key = Key
            Text = "Dokumente - " & Key
            Size = New Size(600, 360)
            StartPosition = FormStartPosition.CenterParent
            Controls.AddRange(New Control() {grdDocs, lnkAdd})
            grdDocs.Columns.Add(colRemove)
            AddHandler lnkAdd.LinkClicked, Sub()
                                               Using dlg As New OpenFileDialog
                                                   If dlg.ShowDialog(Me) = DialogResult.OK Then AddDocument(dlg.FileName)
                                               End Using
                                           End Sub
            AddHandler grdDocs.CellContentClick, Sub(s, e) If e.RowIndex >= 0 AndAlso e.ColumnIndex = colRemove.Index Then RemoveDocument(CLng(grdDocs.Rows(e.RowIndex).Cells("ID").Value))
            LoadDocuments()
        End Sub

        Public Property ShowAddLink As Boolean
            Get
                Return lnkAdd.Visible
            End Get
            Set(value As Boolean)
                lnkAdd.Visible = value
            End Set
        End Property

        Public Property ShowEntfernenColumn As Boolean
            Get
                Return colRemove.Visible
            End Get
            Set(value As Boolean)
                colRemove.Visible = value
            End Set
        End Property

        Private Function KeyParameters() As Common.DbParameter()
            Return {m_ds.GetNewParameter("@cat", m_Category), m_ds.GetNewParameter("@wid", m_Word), m_ds.GetNewParameter("@key", m_Key)}
        End Function

        Private Sub LoadDocuments()
            grdDocs.DataSource = m_ds.RunQuery("SELECT ID, PATH AS Dokument FROM T_DOCUMENTS WHERE CAT_ID = @cat AND WID = @wid AND DOC_KEY = @key ORDER BY ID", KeyParameters)
            grdDocs.Columns("ID").Visible = False
        End Sub

        Friend Sub AddDocument(ByVal Path As String)
            m_ds.ExcecuteNonQuery("INSERT INTO T_DOCUMENTS (CAT_ID, WID, DOC_KEY, PATH) VALUES (@cat, @wid, @key, @path)", KeyParameters.Concat({m_ds.GetNewParameter("@path", Path)}).ToArray)
            LoadDocuments()
        End Sub

        Friend Sub RemoveDocument(ByVal ID As Long)
            m_ds.ExcecuteNonQuery("DELETE FROM T_DOCUMENTS WHERE ID = @id", m_ds.GetNewParameter("@id", ID))
            LoadDocuments()
        End Sub
    End Class

End Namespace
