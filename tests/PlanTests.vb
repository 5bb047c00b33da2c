Imports System.IO
Imports ISH
Imports ISH.BLL
Imports ISH.ISH2DEngine.ISHDocuments
Imports ISH.ISH2DEngine.ISHGraphObjects
Imports ISH.XMLStructure
Imports ISH.XMLStructure.XMLDocument

''' <summary>The floor plan selection, the image markers and the room taken from the plan.</summary>
Public Class PlanTests

    Private Shared Function OpenWithRooms() As IVMMain
        ' Gives item 3 room 1000000001.002 and item 2 room 1000000002.001, so all three items
        ' carry a room, then saves a blank 40×20 PNG named by the inventory numbers of items 1 and
        ' 3 into the Bilder folder that OpenPlugIn hands to the start; item 2 (00000002) gets no
        ' image.
        Dim db As String = NewDatabase(True, True, 100, SampleData.Concat({
            "UPDATE T_UM_INVENTAR_SAP SET IXFMS_RKVID = '1000000001.002' WHERE Anlagennummer = '000000000003'",
            "UPDATE T_UM_INVENTAR_SAP SET IXFMS_RKVID = '1000000002.001' WHERE Anlagennummer = '000000000002'"}).ToArray)
        Dim images As String = Path.Combine(Path.GetDirectoryName(db), "Bilder")
        Directory.CreateDirectory(images)
        For Each nr As String In {"00000001", "AB00042"}
            Using bmp As New Bitmap(40, 20)
                bmp.Save(Path.Combine(images, nr & ".png"), Imaging.ImageFormat.Png)
            End Using
        Next
        Return OpenPlugIn(db)
    End Function

    Private Shared Function Plan() As ISHGDocument
        Return XMLDoc.CurrentXMLDoc.GraphDoc
    End Function

    Private Shared Function Element(ByVal RKVId As String) As ISHGBase
        ' Items sit on the plan under their inventory numbers and rooms under their RKV ids;
        ' Single fails the test when no element, or more than one, carries the id.
        Return Plan.Elements.Single(Function(e) e.RKVId = RKVId)
    End Function

    ''' <summary>The colour of the plan's pixel at the outer corner of the marker that an element would get.</summary>
    Private Shared Function MarkerCorner(ByVal bmp As Bitmap, ByVal RKVId As String, ByVal Inset As Integer) As Color
        ' The marker lies 0.3 drawing units right of and below the element, converted to pixels,
        ' and stepping back 5 pixels reaches its outer corner: with the element at (100, 50) and
        ' an offset of 6, Inset 0 reads pixel (101, 51) and Inset 2 reads (103, 53), inside the
        ' frame.
        Dim pt As PointF = Plan.TransformPoint(Element(RKVId))
        Dim offset As Integer = CInt(Plan.TransformDist2d(0.3, 0))
        Return bmp.GetPixel(CInt(pt.X) + offset - 5 + Inset, CInt(pt.Y) + offset - 5 + Inset)
    End Function

    Private Shared Function Drawn() As Bitmap
        ' Undocking and fixing the size at 700×400 keeps the transformed positions the same on
        ' each run; the caller disposes the bitmap.
        Plan.Dock = DockStyle.None
        Plan.Size = New Size(700, 400)
        Dim bmp As New Bitmap(Plan.Width, Plan.Height)
        Plan.DrawToBitmap(bmp, New Rectangle(0, 0, bmp.Width, bmp.Height))
        Return bmp
    End Function

    <Fact>
    Public Sub SelectedItemsWithImagesGetFramedMarkers()
        OpenWithRooms()
        ' The call with False starts a new selection and each True adds to it, so all three items
        ' end up selected.
        Plan.Select(Element("00000001"), False)
        Plan.Select(Element("AB00042"), True)
        Plan.Select(Element("00000002"), True)
        Using bmp As Bitmap = Drawn()
            ' Items 1 and 3 have images and get a brown frame filled light yellow; item 2 has
            ' none, so no brown frame appears at its corner.
            Assert.Equal(Color.Brown.ToArgb, MarkerCorner(bmp, "00000001", 0).ToArgb)
            Assert.Equal(Color.LightYellow.ToArgb, MarkerCorner(bmp, "00000001", 2).ToArgb)
            Assert.Equal(Color.Brown.ToArgb, MarkerCorner(bmp, "AB00042", 0).ToArgb)
            Assert.NotEqual(Color.Brown.ToArgb, MarkerCorner(bmp, "00000002", 0).ToArgb)
        End Using
        ' Clearing the selection removes the markers again.
        Plan.Select(Nothing, False)
        Using bmp As Bitmap = Drawn()
            Assert.NotEqual(Color.Brown.ToArgb, MarkerCorner(bmp, "00000001", 0).ToArgb)
        End Using
    End Sub

    <Fact>
    Public Sub OneSelectedRoomIsSetAsTheItemsRoom()
        Dim p As IVMMain = OpenWithRooms()
        Dim d As ucDetails = ShowDetails(p, 0)
        ' A single selected room enables cmdSetRoom; setting it shows RB2, that room's
        ' RAUMBUCHNUMMER, since its door number is empty, and saving stores the room's RKV id on
        ' item 1.
        Plan.Select(Element("1000000001.002"), False)
        Assert.True(d.cmdSetRoom.Enabled)
        d.cmdSetRoom.PerformClick()
        Assert.Equal("RB2", d.txtRaumId.Text)
        Answer(Sub() d.cmdSave.PerformClick(), DialogResult.OK)
        Assert.Equal("1000000001.002", ActiveDataSource().GetValue("select IXFMS_RKVID from T_UM_INVENTAR_SAP where Anlagennummer='000000000001'"))
        ' A second room or an empty selection disables the button again.
        Plan.Select(Element("1000000001.001"), True)
        Assert.False(d.cmdSetRoom.Enabled)
        Plan.Select(Nothing, False)
        Assert.False(d.cmdSetRoom.Enabled)
    End Sub

    <Fact>
    Public Sub ImageLookupByInventoryNumber()
        Dim folder As String = Path.Combine(Path.GetTempPath, "garlaren-img-" & Guid.NewGuid.ToString("N"))
        Directory.CreateDirectory(folder)
        ' The folder holds a .txt and a .gif under number 42; the lookup returns the image, and
        ' once the .gif is deleted both lookups come back empty although the .txt remains, as does
        ' an empty number.
        File.WriteAllBytes(Path.Combine(folder, "42.txt"), {0})
        Using bmp As New Bitmap(4, 4)
            bmp.Save(Path.Combine(folder, "42.gif"), Imaging.ImageFormat.Gif)
        End Using
        ' This property key sets the folder that both lookups search.
        PropertyService.Values("RKVView.Kunstmanagement.ImagePath") = folder
        Assert.Equal(Path.Combine(folder, "42.gif"), M_Shared.ImagePathFromInventarNr("42"))
        Assert.Equal(4, M_Shared.ImageFromInventarNr("42").Width)
        File.Delete(Path.Combine(folder, "42.gif"))
        Assert.Equal("", M_Shared.ImagePathFromInventarNr("42"))
        Assert.Null(M_Shared.ImageFromInventarNr("42"))
        Assert.Equal("", M_Shared.ImagePathFromInventarNr(""))
    End Sub

End Class
