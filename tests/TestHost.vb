Imports System.IO
Imports System.Reflection
Imports ISH.XMLStructure

''' <summary>
''' Opens the plug-in the way the start does it, on a database that the test fills, and answers the
''' message boxes that it shows the way a user would, by clicking their buttons.
''' </summary>
Public Module TestHost

    ''' <summary>A new database from the schema, with the current user's rights and the given rows.</summary>
    Public Function NewDatabase(ByVal ReadRight As Boolean, ByVal WriteRight As Boolean, ByVal GroupLevel As Integer, ByVal ParamArray Sql() As String) As String
        Dim folder As String = IO.Path.Combine(IO.Path.GetTempPath, "garlaren-" & Guid.NewGuid.ToString("N"))
        Directory.CreateDirectory(IO.Path.Combine(folder, "Berichte"))
        Dim path As String = IO.Path.Combine(folder, "inventar.db")
        Dim ds As New ISHDataSource(path)
        ds.ExcecuteNonQuery(File.ReadAllText(IO.Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "Schema.sql")))
        ds.ExcecuteNonQuery("INSERT INTO T_SEC_RIGHTS (USER_NAME, POLICY, ALLOW_READ, ALLOW_WRITE, GROUP_LEVEL) VALUES (@u, 'Inventarmanagement', @r, @w, @g)",
                            ds.GetNewParameter("@u", Environment.UserName), ds.GetNewParameter("@r", ReadRight), ds.GetNewParameter("@w", WriteRight), ds.GetNewParameter("@g", GroupLevel))
        For Each s As String In Sql
            ds.ExcecuteNonQuery(s)
        Next
        ds.Connection.Close()
        Return path
    End Function

    ''' <summary>Two sites, a room each, and three items: one with a room, one without, one with "AB" numbers.</summary>
    Public ReadOnly SampleData() As String = {
        "INSERT INTO T_LIEGENSCHAFT VALUES (1, '1000000001', 'Rathaus'), (2, '1000000002', 'Schule')",
        "INSERT INTO T_KOSTEN VALUES ('K1', 'Verwaltung'), ('K2', 'Bildung')",
        "INSERT INTO T_UM_ANLAGEKLASSE VALUES ('31', 'Möbel'), ('32', 'EDV')",
        "INSERT INTO T_FMS_Person (DSTNRK, ORGBEZ, PersType) VALUES ('D1', 'Bauamt', 10), ('D2', '', 10)",
        "INSERT INTO QRR_RAUM VALUES ('1000000001.001', 'T1', ''), ('1000000001.002', '', 'RB2'), ('1000000002.001', '', '')",
        "INSERT INTO T_UM_INVENTAR_SAP (Anlagennummer, Anlagenunternummer, Kostenstelle, Standort, Anlagenklasse, Aktivierungsdatum, Zuweisungsdatum, Inventarnummer, Bezeichnung, IXFMS_RKVID, NICHT_GEFUNDEN, VONDAT, AWERT, ORGBEZ) VALUES " &
        "('000000000001', '0000', 'K1', '1000000001', '31', '20190115', '20190201', '00000001', 'Schreibtisch', '1000000001.001', 0, '2019-03-01', 450.5, 'D1'), " &
        "('000000000002', '0000', 'K2', '1000000002', '32', '00000000', '20200310', '00000002', 'Drucker', '', 1, '2020-05-05', 12.5, 'D2'), " &
        "('000000000003', '0000', 'K1', '1000000001', '32', '20210707', '00000000', 'AB00042', 'Monitor', NULL, 0, NULL, 199, NULL)"}

    ''' <summary>Opens the plug-in through the start on the database and shows its form.</summary>
    Public Function OpenPlugIn(ByVal Database As String) As IVMMain
        Dim folder As String = IO.Path.GetDirectoryName(Database)
        Dim plugin As IVMMain = Start.Host.Open(Database, IO.Path.Combine(folder, "Bilder"), IO.Path.Combine(folder, "Berichte"))
        plugin.ContainerForm.Show()
        Application.DoEvents()
        Return plugin
    End Function

    Public Function OpenSample(Optional ByVal GroupLevel As Integer = 100) As IVMMain
        Return OpenPlugIn(NewDatabase(True, True, GroupLevel, SampleData))
    End Function

    Public Function Answer(ByVal Action As Action, ByVal ParamArray Answers() As DialogResult) As List(Of String)
        Return Dialog(Action, Nothing, Answers)
    End Function

    ''' <summary>
    ''' Runs the action; each other form that it opens is handed once to OnForm, and each message box
    ''' is answered with the next answer (the last one again when they run out) by clicking its button.
    ''' Returns the texts of the message boxes.
    ''' </summary>
    Public Function Dialog(ByVal Action As Action, ByVal OnForm As Action(Of Form), ByVal ParamArray Answers() As DialogResult) As List(Of String)
        Dim texts As New List(Of String)
        Dim seen As New List(Of Form)(Application.OpenForms.Cast(Of Form))
        Dim timer As New Timer With {.Interval = 50}
        AddHandler timer.Tick, Sub()
                                   For Each f As Form In Application.OpenForms.Cast(Of Form).ToList
                                       If Not f.Visible OrElse seen.Contains(f) Then Continue For
                                       seen.Add(f)
                                       If f.GetType.Name = "MessageBoxForm" Then
                                           texts.Add(CStr(f.GetType.GetField("msgbox_text", BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(f)))
                                           Dim result As DialogResult = Answers(Math.Min(texts.Count, Answers.Length) - 1)
                                           Dim buttons() As Button = f.GetType.GetField("buttons", BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(f)
                                           Dim b As Button = buttons.FirstOrDefault(Function(x) x IsNot Nothing AndAlso x.DialogResult = result)
                                           If b IsNot Nothing Then b.PerformClick() Else f.DialogResult = result
                                       ElseIf OnForm IsNot Nothing Then
                                           f.BeginInvoke(OnForm, f)
                                       End If
                                   Next
                               End Sub
        timer.Start()
        Try
            Action()
            Application.DoEvents()
        Finally
            timer.Stop()
            timer.Dispose()
        End Try
        Return texts
    End Function

    ''' <summary>Shows the details panel and selects the list's row as a click would.</summary>
    Public Function ShowDetails(ByVal p As IVMMain, ByVal Row As Integer) As ucDetails
        Raise(p.lnkDetails, "OnLinkClicked", New LinkLabelLinkClickedEventArgs(p.lnkDetails.Links(0)))
        p.dgInv.CurrentCell = p.dgInv.Rows(Row).Cells(1)
        Return p.panKUInv.Panel2.Controls.OfType(Of ucDetails).Single
    End Function

    ''' <summary>The data source that the start made the active project's.</summary>
    Public Function ActiveDataSource() As ISHDataSource
        Return XMLProject.ActiveProject.GetDataSource(GarlaRen.My.Settings.DataSource)
    End Function

    ''' <summary>Raises a control's event as a mouse would, through its protected On… method.</summary>
    Public Sub Raise(ByVal Target As Control, ByVal OnMethod As String, ByVal e As EventArgs)
        Target.GetType.GetMethod(OnMethod, BindingFlags.NonPublic Or BindingFlags.Instance, Nothing, {e.GetType}, Nothing).Invoke(Target, {e})
        Application.DoEvents()
    End Sub

    ''' <summary>The values of one column of the rows that the list shows.</summary>
    Public Function Shown(ByVal plugin As IVMMain, Optional ByVal Column As String = "Anlagennummer") As List(Of String)
        Return plugin.dgInv.Rows.Cast(Of DataGridViewRow).Select(Function(r) CStr(DirectCast(r.DataBoundItem, DataRowView)(Column))).ToList
    End Function

End Module
