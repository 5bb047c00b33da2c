' Stand-in for the host's report library (ISH.BLL.Report, ISH.BLL.Common) and its QR code helper
' (QRCode): Word and Excel files are written through the package DocumentFormat.OpenXml, QR codes are
' drawn by the package QRCoder, and the selection comes from the floor plan stand-in.
Imports System.IO
Imports DocumentFormat.OpenXml
Imports DocumentFormat.OpenXml.Packaging
Imports ISH.ISH2DEngine.ISHDocuments
Imports ISH.ISH2DEngine.ISHGraphObjects
Imports ISH.XMLStructure
Imports ISH.XMLStructure.XMLDocument
Imports S = DocumentFormat.OpenXml.Spreadsheet
Imports W = DocumentFormat.OpenXml.Wordprocessing

Namespace ISH.BLL.Common
    Public Class ObjectKeyProvider
        Private Shared Function PlanRooms() As IEnumerable(Of ISHGBase)
            If XMLDoc.CurrentXMLDoc Is Nothing OrElse XMLDoc.CurrentXMLDoc.GraphDoc Is Nothing Then Return New ISHGBase() {}
            Return XMLDoc.CurrentXMLDoc.GraphDoc.Elements.Where(Function(e) e.GewerkID = ISHGDocument.RoomGewerk)
        End Function

        Private Shared Function SqlIn(ByVal Values As IEnumerable(Of String)) As String
            Return String.Join(",", Values.Distinct.Select(Function(v) "'" & v.Replace("'", "''") & "'"))
        End Function

        ''' <summary>The floors of the plan's rooms (a room's site, its first 10 characters) as an SQL list.</summary>
        Public Shared Function GetFloorIds_FromROOMs_SQLIn() As String
            Return SqlIn(PlanRooms.Select(Function(r) Left(r.RKVId, 10)))
        End Function

        ''' <summary>The RKV_IDs of the selected rooms as an SQL list, "" where none is selected.</summary>
        Public Shared Function GetRKVIds_FromCurrentSel_SQLIn(ByVal Area As String) As String
            Return SqlIn(PlanRooms.Where(Function(r) XMLDoc.CurrentXMLDoc.GraphDoc.SelectedObjects.Contains(r)).Select(Function(r) r.RKVId))
        End Function
    End Class
End Namespace

Namespace ISH.BLL.Report

    Public Class ExcelReportConfig
        ''' <summary>The file written, in the user's documents folder, named after the report.</summary>
        Public Property OutPutPath As String

        Public Sub New(ByVal Name As String, ByVal TemplatePath As String)
            OutPutPath = Path.Combine(Environment.GetFolderPath(Environment.SpecialFolder.Personal), Name & "_" & Now.ToString("yyyyMMddHHmmss") & ".xlsx")
        End Sub
    End Class

    Public Class Excel
        ''' <summary>Writes each table of the DataSet as a sheet, the column captions as its first row.</summary>
        Public Shared Sub WriteExcel(ByVal ds As ISHDataSource, ByVal Data As DataSet, ByVal Config As ExcelReportConfig, ByVal Overwrite As Boolean)
            Using doc As SpreadsheetDocument = SpreadsheetDocument.Create(Config.OutPutPath, SpreadsheetDocumentType.Workbook)
                Dim wb As WorkbookPart = doc.AddWorkbookPart()
                wb.Workbook = New S.Workbook(New S.Sheets())
                Dim n As UInteger = 1
                For Each dt As DataTable In Data.Tables
                    Dim sheetData As New S.SheetData()
                    sheetData.Append(TextRow(dt.Columns.Cast(Of DataColumn).Select(Function(c) c.Caption)))
                    For Each r As DataRow In dt.Rows
                        sheetData.Append(TextRow(r.ItemArray.Select(Function(v) Convert.ToString(v))))
                    Next
                    Dim ws As WorksheetPart = wb.AddNewPart(Of WorksheetPart)()
                    ws.Worksheet = New S.Worksheet(sheetData)
                    wb.Workbook.Sheets.Append(New S.Sheet With {.Id = wb.GetIdOfPart(ws), .SheetId = n, .Name = dt.TableName})
                    n += 1UI
                Next
            End Using
        End Sub

        Private Shared Function TextRow(ByVal Values As IEnumerable(Of String)) As S.Row
            Return New S.Row(Values.Select(Function(v) New S.Cell With {.DataType = S.CellValues.InlineString, .InlineString = New S.InlineString(New S.Text(v))}))
        End Function
    End Class

    Public Class UniversHelper
        ''' <summary>Plain stand-in: the inventory universe has no tab columns to remove.</summary>
        Public Shared Sub RemoveTabColumnsFromTable(ByVal Data As DataSet, ByVal Table As String, ByVal Columns As Object)
        End Sub
    End Class

    Public Module ReportColumns
        ''' <summary>The display names that TORTERIO_DOX.TYPE_TABLE_FIELDS holds for the columns of the type table.</summary>
        Public Function GetColumnDisplayNames(ByVal ds As ISHDataSource, ByVal Language As Integer, ByVal TypeTable As String) As Dictionary(Of String, String)
            Dim names As New Dictionary(Of String, String)(StringComparer.OrdinalIgnoreCase)
            For Each r As DataRow In ds.RunQuery("SELECT NAME, DISPLAY_NAME FROM TORTERIO_DOX.TYPE_TABLE_FIELDS WHERE TABLE_NAME = @table", ds.GetNewParameter("@table", TypeTable)).Rows
                names(CStr(r("NAME"))) = Convert.ToString(r("DISPLAY_NAME"))
            Next
            Return names
        End Function
    End Module

End Namespace

Namespace ISH.BLL.Report.Word
    Public Module WordReport
        ''' <summary>Copies the template to NewPath and adds the table's rows, with the captions as header, to its body.</summary>
        Public Sub NewWordFromTemplate(ByVal ds As ISHDataSource, ByVal Template As String, ByVal NewPath As String, ByVal Data As DataTable)
            File.Copy(Template, NewPath, True)
            Using doc As WordprocessingDocument = WordprocessingDocument.Open(NewPath, True)
                Dim table As New W.Table(New W.TableProperties(New W.TableBorders(New W.InsideHorizontalBorder With {.Val = W.BorderValues.Single, .Size = 4})))
                table.Append(WordRow(Data.Columns.Cast(Of DataColumn).Select(Function(c) c.Caption)))
                For Each r As DataRow In Data.Rows
                    table.Append(WordRow(r.ItemArray.Select(Function(v) Convert.ToString(v))))
                Next
                doc.MainDocumentPart.Document.Body.Append(table)
                doc.MainDocumentPart.Document.Save()
            End Using
        End Sub

        Private Function WordRow(ByVal Values As IEnumerable(Of String)) As W.TableRow
            Return New W.TableRow(Values.Select(Function(v) New W.TableCell(New W.Paragraph(New W.Run(New W.Text(v))))))
        End Function
    End Module
End Namespace

Namespace QRCode
    Public Class QRCode
        Public Enum BorderSize
            Null
        End Enum

        ''' <summary>A Size x Size bitmap of the text's QR code, without a quiet zone (BorderSize.Null).</summary>
        Public Shared Function GetQRCode(ByVal Text As String, ByVal Size As Integer, ByVal Border As BorderSize) As Image
            Using gen As New QRCoder.QRCodeGenerator, data As QRCoder.QRCodeData = gen.CreateQrCode(Text, QRCoder.QRCodeGenerator.ECCLevel.M), code As New QRCoder.QRCode(data), raw As Bitmap = code.GetGraphic(10, Color.Black, Color.White, False)
                Dim bmp As New Bitmap(Size, Size)
                Using g As Graphics = Graphics.FromImage(bmp)
                    g.InterpolationMode = Drawing2D.InterpolationMode.NearestNeighbor
                    g.PixelOffsetMode = Drawing2D.PixelOffsetMode.Half
                    g.DrawImage(raw, New Rectangle(0, 0, Size, Size))
                End Using
                Return bmp
            End Using
        End Function
    End Class
End Namespace
