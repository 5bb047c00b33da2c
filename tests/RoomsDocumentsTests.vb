Imports ISH.CommonUIControls
Imports ISH.XMLStructure

''' <summary>The rooms and the documents of an item.</summary>
Public Class RoomsDocumentsTests

    Private Shared Function Room(ByVal Anlagennummer As String) As Object
        ' Joins site and room with '/'; in SQLite, || with NULL yields NULL, so a result of
        ' "1000000001/" shows the removed room was saved as an empty string.
        Return ActiveDataSource().GetValue("select Standort || '/' || IXFMS_RKVID from T_UM_INVENTAR_SAP where Anlagennummer='" & Anlagennummer & "'")
    End Function

    <Fact>
    Public Sub PickARoomOfTheSiteAndRemoveIt()
        Dim p As IVMMain = OpenSample()
        ' Row 0 is item 1 at the Rathaus site, in room 1000000001.001.
        Dim d As ucDetails = ShowDetails(p, 0)
        Dim offered As String = ""
        ' The room dialog offers only the rooms of the item's site, so 1000000002.001 is missing,
        ' and RB2 and T1 are the names of the two Rathaus rooms.
        Dialog(Sub() d.cmdRoomSelect.PerformClick(),
            Sub(f)
                Dim frm As FSelectRoom = DirectCast(f, FSelectRoom)
                offered = String.Join(",", frm.lstRooms.Items.Cast(Of DataRowView).Select(Function(r) r("RAUMBEZ")))
                frm.lstRooms.SelectedValue = "1000000001.002"
                frm.AcceptButton.PerformClick()
            End Sub)
        Assert.Equal("RB2,T1", offered)
        Assert.Equal("RB2", d.txtRaumId.Text)
        Answer(Sub() d.cmdSave.PerformClick(), DialogResult.OK)
        ' Saving writes the chosen RKV id beside the unchanged site.
        Assert.Equal("1000000001/1000000001.002", Room("000000000001"))
        ' After the list is filtered anew and row 0 selected again, the details still show RB2.
        Raise(p.picFilter, "OnClick", EventArgs.Empty)
        p.dgInv.CurrentCell = p.dgInv.Rows(0).Cells(1)
        Assert.Equal("RB2", d.txtRaumId.Text)

        ' Removing the room and saving leaves the site with an empty room.
        d.cmdDeleteRoom.PerformClick()
        Answer(Sub() d.cmdSave.PerformClick(), DialogResult.OK)
        Assert.Equal("1000000001/", Room("000000000001"))

        ' Without a site the room selection button is disabled.
        d.cmbStandort.SelectedValue = ""
        Assert.False(d.cmdRoomSelect.Enabled)

        ' For a user without write right, removing a room does not enable saving.
        Dim readOnlyUser As ucDetails = ShowDetails(OpenPlugIn(NewDatabase(True, False, 100, SampleData)), 0)
        readOnlyUser.cmdDeleteRoom.PerformClick()
        Assert.False(readOnlyUser.cmdSave.Enabled)
    End Sub

    <Fact>
    Public Sub ChangingTheSiteRemovesAForeignRoom()
        Dim p As IVMMain = OpenSample()
        Dim d As ucDetails = ShowDetails(p, 0)
        ' Item 1's room belongs to Rathaus, so switching the site to Schule warns once and clears
        ' the room, and the list shows the new site before saving.
        Assert.Equal({"Der zugewiesene Raum passt nicht zum Standort! Raumzuweisung wird aufgehoben."}, Answer(Sub() d.cmbStandort.SelectedValue = "1000000002", DialogResult.OK))
        Assert.Equal("Schule", Shown(p, "Standort")(0))
        Answer(Sub() d.cmdSave.PerformClick(), DialogResult.OK)
        Assert.Equal("1000000002/", Room("000000000001"))
    End Sub

    <Fact>
    Public Sub AddAndRemoveADocument()
        Dim db As String = NewDatabase(True, True, 100, SampleData)
        ' The plug-in is opened twice on one database, and afterwards category 1855 and its word
        ' row still exist exactly once.
        OpenPlugIn(db)
        Dim p As IVMMain = OpenPlugIn(db)
        Dim ds As ISHDataSource = ActiveDataSource()
        Assert.Equal("1 1", ds.GetValue("select (select count(*) from T_DOC_CATEGORY where ID='1855') || ' ' || (select count(*) from T_DOC_WORD where CAT_ID=1855 and WID=10)"))
        Dim d As ucDetails = ShowDetails(p, 1)
        ' The first dialog adds a path for item 2 and closes; the second lists it, then a content
        ' click in cell (0, 0) removes it from the grid and from T_DOCUMENTS.
        Dialog(Sub() d.Dokumente.PerformClick(), Sub(f)
                                                     DirectCast(f, FDoc).AddDocument("/tmp/rechnung.pdf")
                                                     f.Close()
                                                 End Sub)
        Dim listed As New List(Of String)
        Dialog(Sub() d.Dokumente.PerformClick(), Sub(f)
                                                     Dim grid As DataGridView = DirectCast(f, FDoc).grdDocs
                                                     listed.AddRange(grid.Rows.Cast(Of DataGridViewRow).Select(Function(r) CStr(r.Cells("Dokument").Value)))
                                                     Raise(grid, "OnCellContentClick", New DataGridViewCellEventArgs(0, 0))
                                                     listed.Add(CStr(grid.Rows.Count))
                                                     f.Close()
                                                 End Sub)
        Assert.Equal({"/tmp/rechnung.pdf", "0"}, listed)
        Assert.Equal(0L, ds.GetValue("select count(*) from T_DOCUMENTS"))
    End Sub

End Class
