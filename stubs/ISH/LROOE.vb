' Stand-in for the host's rights and report window library (ISH.BLL.LROOE). The rights are read from
' the table T_SEC_RIGHTS of the data source that the host hands to LROOESecurityProvider.DataSource.
Imports System.Data.Common
Imports System.IO
Imports ISH.XMLStructure
Imports Mono.Data.Sqlite

Namespace ISH.BLL.LROOE

    Public Class LROOESecurityPolicy
        Public Property AllowRead As Boolean
        Public Property AllowWrite As Boolean
        ''' <summary>Lower is more; a user without a fitting row has the highest level.</summary>
        Public Property GroupLevel As Integer = Integer.MaxValue
    End Class

    Public Class LROOEUser
        Public Property ID As Long
        Public Property Name As String
    End Class

    Public Class LROOESecurityProvider
        Public Shared Property DataSource As ISHDataSource

        ''' <summary>The system's user; the ID is the smallest rights row ID of that user.</summary>
        Public Shared ReadOnly Property CurrentUser As LROOEUser
            Get
                Dim u As New LROOEUser With {.Name = Environment.UserName}
                If DataSource IsNot Nothing Then u.ID = CLng(If(DataSource.GetValue("SELECT MIN(ID) FROM T_SEC_RIGHTS WHERE USER_NAME = @user", DataSource.GetNewParameter("@user", u.Name)), 0))
                Return u
            End Get
        End Property

        Public Shared Function GetInheritedSecPolicy(ByVal Policy As String) As LROOESecurityPolicy
            Return GetInheritedSecPolicyProjectDependend(Policy, "")
        End Function

        ''' <summary>The current user's row for the policy and project ("" for none); no row, no right.</summary>
        Public Shared Function GetInheritedSecPolicyProjectDependend(ByVal Policy As String, ByVal Project As String) As LROOESecurityPolicy
            Dim p As New LROOESecurityPolicy
            If DataSource Is Nothing Then Return p
            Dim dt As DataTable = DataSource.RunQuery("SELECT ALLOW_READ, ALLOW_WRITE, GROUP_LEVEL FROM T_SEC_RIGHTS WHERE USER_NAME = @user AND POLICY = @policy AND IFNULL(PROJECT, '') = @project ORDER BY GROUP_LEVEL",
                DataSource.GetNewParameter("@user", Environment.UserName), DataSource.GetNewParameter("@policy", Policy), DataSource.GetNewParameter("@project", If(Project, "")))
            If dt.Rows.Count > 0 Then
                p.AllowRead = CBool(dt.Rows(0)("ALLOW_READ"))
                p.AllowWrite = CBool(dt.Rows(0)("ALLOW_WRITE"))
                p.GroupLevel = CInt(dt.Rows(0)("GROUP_LEVEL"))
            End If
            Return p
        End Function
    End Class

    Public Enum ReportWindowStyle
        Normal
    End Enum

    Public Enum EnumReportAusgabe
        Standard
    End Enum

    Public Class UpdateReportDataSetEventArgs
        Inherits EventArgs
        Public Enum ReportTypes
            RepData
            RepWord
            RepExcel
        End Enum
        Public Property ReportType As ReportTypes
        Public Property ReportName As String
        Public Property ReportPath As String
        Public Property Data As DataTable
        Public Property UpdatedData As DataTable
    End Class

    ''' <summary>
    ''' The report window: lists the definitions in the reports folder whose file names begin with the
    ''' pattern. A .sql file is a data report whose result is shown in the grid; a .docx or .xlsx file
    ''' is handed to the plug-in through UpdateReportDataSetEvent. A leading "pattern_" is not part of
    ''' a report's name.
    ''' </summary>
    Public Class FReports
        Inherits Form

        Public Enum FilterScope
            Inventar
        End Enum

        Public Event ArrangeReportWindows As EventHandler
        Public Event MinimizeReportWindows As EventHandler
        Public Event RestoreReportWindows As EventHandler
        Public Event UpdateReportDataSetEvent(ByVal sender As Object, ByVal e As UpdateReportDataSetEventArgs)

        Public ReadOnly Property ID As Guid = Guid.NewGuid
        Public Property Filter As FilterScope
        Public Property SelectedObjects As String
        Public Property ObjectList As String()
        Public ReadOnly Property SQLParameters As New Dictionary(Of String, String)

        Private ReadOnly m_Pattern As String, m_Connection As DbConnection
        Friend ReadOnly lstReports As New ListBox With {.Dock = DockStyle.Left, .Width = 220, .FormattingEnabled = True}
        Friend ReadOnly grdData As New DataGridView With {.Dock = DockStyle.Fill, .ReadOnly = True, .AllowUserToAddRows = False, .RowTemplate = New DataGridViewRow With {.Height = 60}}
        Friend ReadOnly cmdRun As New Button With {.Text = "Ausführen", .AutoSize = True}
        Friend ReadOnly cmdArrange As New Button With {.Text = "Anordnen", .AutoSize = True}
        Friend ReadOnly cmdMinimize As New Button With {.Text = "Minimieren", .AutoSize = True}
        Friend ReadOnly cmdRestore As New Button With {.Text = "Wiederherstellen", .AutoSize = True}

        Public Sub New(ByVal ReportsPath As String, ByVal Pattern As String, ByVal IDs() As String, ByVal Connection As DbConnection, ByVal SelectedObjects As String, ByVal User As String, ByVal Style As ReportWindowStyle, ByVal Ausgabe As EnumReportAusgabe)
            m_Pattern = Pattern
            m_Connection = Connection
            Me.ObjectList = IDs
            Me.SelectedObjects = SelectedObjects
            Text = "Berichte - " & User
            Size = New Size(900, 500)
            Dim bar As New FlowLayoutPanel With {.Dock = DockStyle.Top, .AutoSize = True}
            bar.Controls.AddRange(New Control() {cmdRun, cmdArrange, cmdMinimize, cmdRestore})
            Controls.AddRange(New Control() {grdData, lstReports, bar})
            If Directory.Exists(ReportsPath) Then
                For Each f As String In Directory.GetFiles(ReportsPath).OrderBy(Function(x) x)
                    Dim ext As String = Path.GetExtension(f).ToLowerInvariant
                    If Path.GetFileName(f).StartsWith(Pattern, StringComparison.OrdinalIgnoreCase) AndAlso (ext = ".sql" OrElse ext = ".docx" OrElse ext = ".xlsx") Then lstReports.Items.Add(f)
                Next
            End If
            AddHandler lstReports.Format, Sub(s, e) e.Value = ReportName(CStr(e.ListItem))
            AddHandler cmdRun.Click, Sub() If lstReports.SelectedItem IsNot Nothing Then RunReport(CStr(lstReports.SelectedItem))
            AddHandler lstReports.DoubleClick, Sub() cmdRun.PerformClick()
            ' Mono's image cell cannot format DBNull (a label whose QR code was not made): it shows the grid's no-image mark.
            AddHandler grdData.CellFormatting, Sub(s, e) If IsDBNull(e.Value) AndAlso TypeOf grdData.Columns(e.ColumnIndex) Is DataGridViewImageColumn Then e.Value = Nothing : e.FormattingApplied = True
            AddHandler cmdArrange.Click, Sub(s, e) RaiseEvent ArrangeReportWindows(Me, e)
            AddHandler cmdMinimize.Click, Sub(s, e) RaiseEvent MinimizeReportWindows(Me, e)
            AddHandler cmdRestore.Click, Sub(s, e) RaiseEvent RestoreReportWindows(Me, e)
        End Sub

        Private Function ReportName(ByVal File As String) As String
            Dim n As String = Path.GetFileNameWithoutExtension(File)
            If n.StartsWith(m_Pattern & "_", StringComparison.OrdinalIgnoreCase) Then n = n.Substring(m_Pattern.Length + 1)
            Return n
        End Function

        ''' <summary>Runs one report definition: a data report fills the grid, a template goes to the plug-in.</summary>
        Public Sub RunReport(ByVal File As String)
            Dim e As New UpdateReportDataSetEventArgs With {.ReportName = ReportName(File), .ReportPath = File}
            Select Case Path.GetExtension(File).ToLowerInvariant
                Case ".docx"
                    e.ReportType = UpdateReportDataSetEventArgs.ReportTypes.RepWord
                Case ".xlsx"
                    e.ReportType = UpdateReportDataSetEventArgs.ReportTypes.RepExcel
                Case Else
                    Dim sql As String = IO.File.ReadAllText(File)
                    For Each p In SQLParameters.OrderByDescending(Function(x) x.Key.Length)
                        Dim value As String = p.Value
                        If p.Key = "@ids" Then value = String.Join(",", (If(p.Value, "")).Split(","c).Select(Function(v) "'" & v.Replace("'", "''") & "'"))
                        sql = sql.Replace(p.Key, value)
                    Next
                    Using cmd As New SqliteCommand(ISHDataSource.Translate(sql), DirectCast(m_Connection, SqliteConnection)), adapter As New SqliteDataAdapter(cmd)
                        e.Data = New DataTable("Data")
                        adapter.Fill(e.Data)
                    End Using
            End Select
            RaiseEvent UpdateReportDataSetEvent(Me, e)
            If e.Data Is Nothing Then Return
            grdData.Columns.Clear()
            grdData.DataSource = If(e.UpdatedData, e.Data)
            ' Mono's grid generates no column of an array type, so the QR codes (Byte()) get image columns here.
            For Each c As DataColumn In DirectCast(grdData.DataSource, DataTable).Columns
                If c.DataType Is GetType(Byte()) AndAlso Not grdData.Columns.Contains(c.ColumnName) Then grdData.Columns.Add(New DataGridViewImageColumn With {.Name = c.ColumnName, .HeaderText = c.ColumnName, .DataPropertyName = c.ColumnName, .ImageLayout = DataGridViewImageCellLayout.Zoom})
            Next
        End Sub
    End Class

End Namespace
