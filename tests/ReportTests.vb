Imports System.IO
Imports DocumentFormat.OpenXml.Packaging
Imports ISH.BLL.LROOE
Imports ISH.XMLStructure
Imports ISH.XMLStructure.XMLDocument

''' <summary>The report window, labels with QR codes, Word and Excel reports, window arrangement.</summary>
Public Class ReportTests

    Private Const ListSql As String = "select inv.Anlagennummer, inv.Inventarnummer, inv.Bezeichnung, qrr.RKV_ID from T_UM_INVENTAR_SAP inv left join QRR_RAUM qrr on qrr.RKV_ID = inv.IXFMS_RKVID where inv.Anlagennummer in (@ids) @selraum order by 1"

    Private Shared Function WithReports(ByVal p As IVMMain, ByVal ParamArray Files() As String) As String
        Dim folder As String = ISH.PlugInLib.PlugInManager.ReportsPath
        ' Files holds name and content pairs, so the loop steps by two and an odd count fails on
        ' the missing content.
        For i As Integer = 0 To Files.Length - 1 Step 2
            File.WriteAllText(Path.Combine(folder, Files(i)), Files(i + 1))
        Next
        Return folder
    End Function

    Private Shared Function OpenReports(ByVal p As IVMMain) As FReports
        ' DoEvents lets the new window show, and taking the last open FReports makes a second call
        ' return the newer window.
        p.panTop.Controls.OfType(Of ISH.PlugInLib.ucHeader).Single.cmdReports.PerformClick()
        Application.DoEvents()
        Return Application.OpenForms.OfType(Of FReports).Last
    End Function

    Private Shared Function Run(ByVal fr As FReports, ByVal Name As String, ByVal ParamArray Answers() As DialogResult) As DataTable
        ' The report is found by file name without extension, and Single fails if none or several
        ' match; each message box is answered OK unless answers are given, and the result is the
        ' grid's DataTable, or Nothing when the grid holds something else.
        Dim file As String = fr.lstReports.Items.Cast(Of String).Single(Function(f) Path.GetFileNameWithoutExtension(f) = Name)
        Answer(Sub() fr.RunReport(file), If(Answers.Length = 0, {DialogResult.OK}, Answers))
        Return TryCast(fr.grdData.DataSource, DataTable)
    End Function

    Private Shared Function Column(ByVal dt As DataTable, ByVal Name As String) As String()
        ' Convert.ToString turns DBNull into an empty string.
        Return dt.Rows.Cast(Of DataRow).Select(Function(r) Convert.ToString(r(Name))).ToArray
    End Function

    Private Shared Function ReadQR(ByVal Data As Object) As String
        ' The code image is drawn onto a white label 20 pixels larger on each side, giving ZXing a
        ' quiet margin around the code before it decodes.
        Using img As Image = Image.FromStream(New MemoryStream(DirectCast(Data, Byte()))), label As New Bitmap(img.Width + 40, img.Height + 40)
            Using g As Graphics = Graphics.FromImage(label)
                g.Clear(Color.White)
                g.DrawImage(img, 20, 20, img.Width, img.Height)
            End Using
            Return New ZXing.BarcodeReader().Decode(label).Text
        End Using
    End Function

    <Fact>
    Public Sub DataReportOverTheTickedRows()
        Dim p As IVMMain = OpenSample()
        ' Of the two report files, only INV_Liste is offered.
        WithReports(p, "INV_Liste.sql", ListSql, "Andere.sql", "select 1")
        ' Ticking grid rows 0 and 2 limits the report to items 1 and 3.
        Raise(p.dgInv, "OnCellClick", New DataGridViewCellEventArgs(p.colSelected.Index, 0))
        Raise(p.dgInv, "OnCellClick", New DataGridViewCellEventArgs(p.colSelected.Index, 2))
        Dim fr As FReports = OpenReports(p)
        Assert.Equal(1, fr.lstReports.Items.Count)
        Assert.Equal({"000000000001", "000000000003"}, Column(Run(fr, "INV_Liste"), "Anlagennummer"))
        ' Selecting a room on the plan gives SelectedObjects that room's id in single quotes.
        XMLDoc.CurrentXMLDoc.GraphDoc.Select(XMLDoc.CurrentXMLDoc.GraphDoc.Elements.First(Function(e) e.RKVId = "1000000001.001"), False)
        Assert.Equal("'1000000001.001'", fr.SelectedObjects)
    End Sub

    <Fact>
    Public Sub LabelsGetQRCodesThatReadBack()
        Dim p As IVMMain = OpenSample()
        WithReports(p, "Inventarschild.sql", ListSql, "Inventarschild_Linz_Tuer.sql", ListSql, "Inventarschild_HKZ_Tuer.sql", ListSql)
        ' With all rows ticked, each label's InventarnummerQR decodes to the item's inventory
        ' number.
        p.mnuSelectAll.PerformClick()
        Dim fr As FReports = OpenReports(p)
        Assert.Equal({"00000001", "00000002", "AB00042"}, Run(fr, "Inventarschild").Rows.Cast(Of DataRow).Select(Function(r) ReadQR(r("InventarnummerQR"))).ToArray)
        ' The door label of item 1 encodes its room id; item 2 has no room, so its label encodes
        ' Anlagennummer and Bezeichnung joined by " ; ".
        Assert.Equal("1000000001.001", ReadQR(Run(fr, "Inventarschild_Linz_Tuer").Rows(0)("RKVIDQR")))
        Assert.Equal("000000000002 ; Drucker", ReadQR(Run(fr, "Inventarschild_HKZ_Tuer").Rows(1)("RKVIDQR")))
    End Sub

    <Fact>
    Public Sub WordAndExcelReportsAreWritten()
        ' The TYPE_TABLE_FIELDS row gives Anlagennummer the display name that the Excel report
        ' must use as its first header cell.
        Dim p As IVMMain = OpenPlugIn(NewDatabase(True, True, 100, SampleData.Concat({"INSERT INTO TORTERIO_DOX.TYPE_TABLE_FIELDS (ID, TABLE_NAME, NAME, DISPLAY_NAME) VALUES ('1', 'OT_INVENTAR', 'Anlagennummer', 'Anlagen-Nr.')"}).ToArray))
        ' The .xlsx is written as empty text and the .docx template gets an empty body, yet the
        ' Word report must still contain the Schreibtisch item's name.
        Dim folder As String = WithReports(p, "INV_Tabelle.xlsx", "")
        Using doc As WordprocessingDocument = WordprocessingDocument.Create(Path.Combine(folder, "INV_Vorlage.docx"), DocumentFormat.OpenXml.WordprocessingDocumentType.Document)
            doc.AddMainDocumentPart().Document = New DocumentFormat.OpenXml.Wordprocessing.Document(New DocumentFormat.OpenXml.Wordprocessing.Body())
        End Using
        Dim fr As FReports = OpenReports(p)
        Dim docs As String = Environment.GetFolderPath(Environment.SpecialFolder.Personal)
        ' Reports are written into the user's documents folder, so the files already there are
        ' listed first to single out the new ones.
        Dim before As String() = Directory.GetFiles(docs)
        Dim texts As New List(Of String)
        ' Each report asks whether to open it; answering No leaves the file unopened so it can be
        ' read and deleted.
        texts.AddRange(Answer(Sub() fr.RunReport(Path.Combine(folder, "INV_Vorlage.docx")), DialogResult.No))
        texts.AddRange(Answer(Sub() fr.RunReport(Path.Combine(folder, "INV_Tabelle.xlsx")), DialogResult.No))
        Assert.Equal({"Möchten Sie den Bericht öffnen?", "Möchten Sie den Bericht öffnen?"}, texts)
        Dim written As String() = Directory.GetFiles(docs).Except(before).ToArray
        Try
            Using doc As WordprocessingDocument = WordprocessingDocument.Open(written.Single(Function(f) Path.GetFileName(f).StartsWith("Vorlage_") AndAlso f.EndsWith(".docx")), False)
                Assert.Contains("Schreibtisch", doc.MainDocumentPart.Document.Body.InnerText)
            End Using
            Using doc As SpreadsheetDocument = SpreadsheetDocument.Open(written.Single(Function(f) Path.GetFileName(f).StartsWith("Tabelle_") AndAlso f.EndsWith(".xlsx")), False)
                Dim header = doc.WorkbookPart.WorksheetParts.First.Worksheet.Descendants(Of DocumentFormat.OpenXml.Spreadsheet.Row).First
                Assert.Equal("Anlagen-Nr.", header.Descendants(Of DocumentFormat.OpenXml.Spreadsheet.Text).First.Text)
            End Using
        Finally
            ' The finally block removes the written files even when an assertion fails.
            For Each f As String In written
                File.Delete(f)
            Next
        End Try
    End Sub

    <Fact>
    Public Sub BookListsDropRowsOfProjectsWithoutReadRight()
        ' At level 150 the only project right is for '100000', and the extra room 2000000009.001
        ' falls outside it.
        Dim db As String = NewDatabase(True, True, 150, SampleData.Concat({
            "INSERT INTO T_SEC_RIGHTS (USER_NAME, POLICY, PROJECT, ALLOW_READ, ALLOW_WRITE, GROUP_LEVEL) VALUES ('" & Environment.UserName & "', 'Inventarmanagement', '100000', 1, 0, 150)",
            "INSERT INTO QRR_RAUM VALUES ('2000000009.001', '', '')"}).ToArray)
        Dim p As IVMMain = OpenPlugIn(db)
        WithReports(p, "INV_Buchliste(Alle).sql", "select RKV_ID as rkv_id from QRR_RAUM union select '' order by 1")
        ' The row of 2000000009.001 is dropped, while the 1000… rooms and the empty id stay.
        Assert.Equal({"", "1000000001.001", "1000000001.002", "1000000002.001"}, Column(Run(OpenReports(p), "INV_Buchliste(Alle)"), "rkv_id"))
    End Sub

    <Fact>
    Public Sub WindowsAreArrangedTogetherAndClosedWithThePlugIn()
        Dim p As IVMMain = OpenSample()
        Dim first As FReports = OpenReports(p)
        Dim second As FReports = OpenReports(p)
        ' Minimizing needs a window manager, which the test display lacks; restore and arrange act on both.
        second.cmdMinimize.PerformClick()
        ' Restoring from the first window acts on both, and arranging then puts them side by side
        ' from the left edge.
        first.cmdRestore.PerformClick()
        Assert.Equal({FormWindowState.Normal, FormWindowState.Normal}, {first.WindowState, second.WindowState})
        first.cmdArrange.PerformClick()
        Assert.Equal(0, first.Left)
        Assert.Equal(first.Width, second.Left)
        ' Closing the plug-in's container form disposes every report window it opened.
        p.ContainerForm.Close()
        Application.DoEvents()
        Assert.True(first.IsDisposed AndAlso second.IsDisposed)
    End Sub

End Class
