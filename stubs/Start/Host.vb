' Stand-in for the host program: the short start that plays the host for the plug-in and no more. It
' opens the database file named on its command line (created from Schema.sql when it is missing),
' makes it the active project's data source under the name that the plug-in's setting DataSource
' holds, and shows IVMMain in a container form beside a plain floor plan of the database's rooms.
'   Start.exe DATABASE [IMAGE-FOLDER] [REPORTS-FOLDER]
' The folders default to "Bilder" and "Berichte" beside the database file.
Imports System.Globalization
Imports System.IO
Imports GarlaRen
Imports ISH
Imports ISH.BLL.LROOE
Imports ISH.ISH2DEngine.ISHDocuments
Imports ISH.PlugInLib
Imports ISH.XMLStructure
Imports ISH.XMLStructure.XMLDocument

Public Module Host

    <STAThread>
    Public Sub Main(ByVal args() As String)
        Application.EnableVisualStyles()
        Dim db As String = Path.GetFullPath(If(args.Length > 0, args(0), "inventar.db"))
        Dim folder As String = Path.GetDirectoryName(db)
        Application.Run(Open(db, If(args.Length > 1, args(1), Path.Combine(folder, "Bilder")), If(args.Length > 2, args(2), Path.Combine(folder, "Berichte"))).ContainerForm)
    End Sub

    ''' <summary>Plays the host: data source, rights, drawing and container form; returns the plug-in, not yet shown.</summary>
    Public Function Open(ByVal Database As String, ByVal ImageFolder As String, ByVal ReportsFolder As String) As IVMMain
        ' The plug-in writes dates into its SQL in the current culture for style 103 (dd.mm.yyyy).
        Dim german As New CultureInfo("de-DE")
        Threading.Thread.CurrentThread.CurrentCulture = german
        Threading.Thread.CurrentThread.CurrentUICulture = german
        CultureInfo.DefaultThreadCurrentCulture = german
        PropertyService.Values("RKVView.Kunstmanagement.ImagePath") = ImageFolder
        PlugInManager.ReportsPath = ReportsFolder

        Dim isNew As Boolean = Not File.Exists(Database)
        Dim ds As New ISHDataSource(Database)
        If isNew Then ds.ExcecuteNonQuery(File.ReadAllText(Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "Schema.sql")))
        LROOESecurityProvider.DataSource = ds
        Dim project As New XMLProject
        project.DataSources(GarlaRen.My.Settings.DataSource) = ds
        XMLProject.ActiveProject = project

        Dim plan As New ISHGDocument With {.Dock = DockStyle.Fill}
        plan.LoadElements(ds)
        XMLDoc.CurrentXMLDoc = New XMLDoc With {.GraphDoc = plan}

        Dim frm As New Form With {.Text = IVMMain.ProvidedName, .Size = New Size(1500, 800)}
        Dim menu As New MenuStrip
        Dim plugin As New IVMMain With {.Dock = DockStyle.Fill, .PlugInManager = PlugInManager.Instance, .ContainerForm = frm, .ContainerFormMenu = menu}
        Dim split As New SplitContainer With {.Dock = DockStyle.Fill, .SplitterDistance = 1050}
        split.Panel1.Controls.Add(plugin)
        split.Panel2.Controls.Add(plan)
        frm.Controls.Add(split)
        frm.Controls.Add(menu)
        frm.MainMenuStrip = menu
        AddHandler plan.SelectionChanged, Sub() plugin.SelectedGraphElementsChanged(plan.SelectedObjects)
        plugin.XMLDocChanged(XMLDoc.CurrentXMLDoc)
        Return plugin
    End Function

End Module
