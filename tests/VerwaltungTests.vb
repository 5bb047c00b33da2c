Imports ISH.XMLStructure

''' <summary>The transfer into asset management and the OT_INVENTAR type table fields.</summary>
Public Class VerwaltungTests

    ''' <summary>
    ''' Rows joins each row's values with commas and the rows with semicolons, so an empty result
    ''' gives "" and a null column shows as nothing between commas, e.g. "INV-00000002,".
    ''' </summary>
    Private Shared Function Rows(ByVal ds As ISHDataSource, ByVal Sql As String) As String
        Return String.Join(";", ds.RunQuery(Sql).Rows.Cast(Of DataRow).Select(Function(r) String.Join(",", r.ItemArray)))
    End Function

    <Fact>
    Public Sub TransferReplacesEarlierRowsAndWritesThreeRowsAnItem()
        ' Seeds two earlier inventory entries, one stale INV-7 assignment next to a DOC-1
        ' assignment, and sets inventory number AB-42 on asset 3.
        Dim p As IVMMain = OpenPlugIn(NewDatabase(True, True, 100, SampleData.Concat({
            "INSERT INTO TORTERIO_DOX.PIDX (uid, HID, crdat) VALUES ('old19', 'INV-9', '2019-06-01 10:00:00'), ('old20', 'INV-8', '2020-06-01 10:00:00')",
            "INSERT INTO TORTERIO_DOX.OT_INVENTAR (UID, HID) VALUES ('old19', 'INV-9'), ('old20', 'INV-8')",
            "INSERT INTO TORTERIO_DOX.PIDX_ASSIGNS (xid, id1, id2) VALUES ('x', 'INV-7', 'r'), ('x', 'DOC-1', 'r')",
            "UPDATE T_UM_INVENTAR_SAP SET Inventarnummer = 'AB-42' WHERE Anlagennummer = '000000000003'"}).ToArray))
        Dim ds As ISHDataSource = ActiveDataSource()
        ' Answer clicks the menu, answers the confirmation with Yes and the next box with OK, and
        ' returns both texts.
        Assert.Equal({"Wollen Sie die Inventardaten ins Anlagenmanagement übernehmen?" & vbCrLf & "Es werden Daten gelöscht", "Durch"}, Answer(Sub() p.cmnuInventar.PerformClick(), DialogResult.Yes, DialogResult.OK))
        Assert.Equal("", Rows(ds, "select UID from TORTERIO_DOX.OT_INVENTAR where UID like 'old%'"))
        Assert.Equal("", Rows(ds, "select uid from TORTERIO_DOX.PIDX where uid like 'old%'"))
        ' Only the stale INV-7 assignment is removed, while the DOC-1 assignment stays.
        Assert.Equal("DOC-1", Rows(ds, "select id1 from TORTERIO_DOX.PIDX_ASSIGNS where id1 not like 'INV-0%' and id1 not like 'INV-AB%'"))
        ' Asset 000000000001 becomes HID INV-00000001, but asset 3 takes its inventory number
        ' instead, AB-42 becoming INV-AB.42. The UID matches the HID in PIDX and PIDX_ASSIGNS, and
        ' only asset 1 has an id2.
        Assert.Equal("000000000001,INV-00000001,Schreibtisch,1,INV-00000001,1000000001.001;000000000002,INV-00000002,Drucker,1,INV-00000002,;000000000003,INV-AB.42,Monitor,1,INV-AB.42,",
                     Rows(ds, "select o.Anlagennummer, o.HID, p.Name, p.cruid, a.id1, a.id2 from TORTERIO_DOX.OT_INVENTAR o join TORTERIO_DOX.PIDX p on p.uid = o.UID and p.HID = o.HID join TORTERIO_DOX.PIDX_ASSIGNS a on a.id1 = o.HID order by 1"))
        ' A second run must replace, not add, so each table still holds three rows.
        Answer(Sub() p.cmnuInventar.PerformClick(), DialogResult.Yes, DialogResult.OK)
        Assert.Equal("3 3 3", ds.GetValue("select (select count(*) from TORTERIO_DOX.OT_INVENTAR) || ' ' || (select count(*) from TORTERIO_DOX.PIDX) || ' ' || (select count(*) from TORTERIO_DOX.PIDX_ASSIGNS where id1 like 'INV-%')"))
    End Sub

    <Fact>
    Public Sub TransferOfRowsThatLackAColumnEndsInTheErrorMessage()
        ' Without Hierarchiebereich the transfer fails, so the second box shows the error instead
        ' of "Durch".
        Dim p As IVMMain = OpenPlugIn(NewDatabase(True, True, 100, SampleData.Concat({"ALTER TABLE T_UM_INVENTAR_SAP DROP COLUMN Hierarchiebereich"}).ToArray))
        Dim texts As List(Of String) = Answer(Sub() p.cmnuInventar.PerformClick(), DialogResult.Yes, DialogResult.OK)
        Assert.Equal(2, texts.Count)
        Assert.StartsWith("Fehler bei der Übernahme ins Anlagenmanagement", texts(1))
    End Sub

    <Fact>
    Public Sub TypeTableFieldsAreWrittenOnce()
        Dim ds As New ISHDataSource(NewDatabase(True, True, 100))
        InventarVerwaltung.Verwaltung.InsertInventarTypeTableFields(ds)
        Assert.Equal(23L, ds.GetValue("select count(*) from TORTERIO_DOX.TYPE_TABLE_FIELDS where TABLE_NAME = 'OT_INVENTAR' and CATEGORY = 'Inventarmanagement'"))
        Assert.Equal("System.Date", ds.GetValue("select TYPE from TORTERIO_DOX.TYPE_TABLE_FIELDS where NAME = 'VONDAT'"))
        ' A repeated call must not add rows, and these 23 are the table's only rows.
        InventarVerwaltung.Verwaltung.InsertInventarTypeTableFields(ds)
        Assert.Equal(23L, ds.GetValue("select count(*) from TORTERIO_DOX.TYPE_TABLE_FIELDS"))
    End Sub

End Class
