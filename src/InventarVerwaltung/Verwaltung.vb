Namespace InventarVerwaltung
''' <summary>
''' Holds the inventory import into asset management as shared methods that take the data source as
''' a parameter.
''' </summary>
Public Class Verwaltung
    Private m_ds As ISH.XMLStructure.ISHDataSource
    ''' <summary>
    ''' Empty constructor; both import methods are Shared and get the data source as an argument, so
    ''' callers need no instance to run them.
    ''' </summary>
    Sub New()
    End Sub

    ''' <summary>
    ''' Replaces earlier inventory imports with the current content of t_um_inventar_sap. It first
    ''' removes earlier INV- data, then writes three rows per source row: the inventory record, its
    ''' PIDX index entry and a PIDX_ASSIGNS link. Errors are shown through LogHandler and not
    ''' rethrown, so callers cannot tell success from failure by the return.
    ''' </summary>
    Public Shared Sub InventarToAnlagenmanagement(ds As ISH.XMLStructure.ISHDataSource)
        ' Visual Basic names are not case-sensitive, so the Sql assigned below is this same
        ' variable, reused for each delete and the select.
        Dim sql As String
        Dim dt As DataTable
        ' A single Try covers the deletes and the whole loop. An exception at any row ends the
        ' import at that point. This method issues no rollback, so the deletes and every row
        ' already inserted stay as executed.
        Try
            ' This delete must run before the PIDX delete below, because it finds its rows through
            ' the PIDX uids. Swapped, the subquery would match nothing and the OT_INVENTAR rows
            ' would stay.
            Sql = "delete from torterio_dox.ot_inventar where uid in (select uid from torterio_dox.pidx where hid like 'INV-%')"
            ds.ExcecuteNonQuery(Sql)
            ' Each HID the loop builds starts with the literal prefix 'INV-', so this pattern
            ' reaches every index entry an earlier run wrote. It also reaches any other PIDX entry
            ' whose HID starts with that prefix.
            Sql = "delete from   torterio_dox.pidx where hid like 'INV-%'"
            ds.ExcecuteNonQuery(Sql)
            ' Like the two deletes above, this one removes every earlier import, whenever it was
            ' created: each link whose id1 starts with 'INV-'.
            Sql = "delete from   torterio_dox.pidx_assigns where id1 like 'INV-%'"
            ds.ExcecuteNonQuery(Sql)
            ' The loop reads the columns of this table by name. The select therefore has to supply
            ' each of them, including "Bezeichnung 2" with its space. A column the table lacks
            ' raises an exception at the first row.
            Sql = "select   * from t_um_inventar_sap"
            ' If the table has no rows, the loop below does not run. The three deletes above have
            ' then already emptied the earlier import, and nothing replaces it.
            dt = ds.RunQuery(Sql)
            Dim hid As String
            ' The value is overwritten at the start of every iteration. The empty start value is
            ' never written to the database.
            hid = ""
            ' Each source row is turned into three inserts in a fixed order: OT_INVENTAR, then
            ' PIDX, then PIDX_ASSIGNS. A failure in any of them leaves the earlier inserts of that
            ' row in place and stops the loop.
            For Each r As DataRow In dt.Rows
                ' Every hyphen becomes a dot, and the prefix is added. For example, inventarnummer
                ' "4711-02-1" gives the HID "INV-4711.02.1". A DBNull number gives "INV-", because
                ' ToString of DBNull is empty. Two numbers that differ only by '-' versus '.'
                ' produce the same HID.
                hid = "INV-" + r("inventarnummer").ToString.Replace("-", ".")
                Dim uid As String
                ' One uid per source row, written to both OT_INVENTAR and PIDX. The first delete
                ' relies on this shared value to find the inventory rows of an index entry.
                uid = Guid.NewGuid.ToString
                ' A new manager is created for each row and table. The AddDataParameter calls
                ' collect column/value pairs, and PerformInsert writes them as one new row of the
                ' named table.
                Dim upd As New ISH.BLL.InsertUpateManager(ds, "TORTERIO_DOX.OT_INVENTAR")
                upd.AddDataParameter("UID", uid)
                ' The same HID is written to OT_INVENTAR, to PIDX and to id1 of PIDX_ASSIGNS.
                ' Together with the shared uid, it is what ties the three rows of one entry
                ' together.
                upd.AddDataParameter("HID", hid)
                ' The source values are passed as the row objects, unconverted. Their types, and
                ' any DBNull, are whatever t_um_inventar_sap returns.
                upd.AddDataParameter("Anlagennummer", r("Anlagennummer"))
                upd.AddDataParameter("Anlagenunternummer", r("Anlagenunternummer"))
                upd.AddDataParameter("Kostenstelle", r("Kostenstelle"))
                upd.AddDataParameter("Verantw_Kostenstelle", r("Verantw_Kostenstelle"))
                upd.AddDataParameter("Standort", r("Standort"))
                upd.AddDataParameter("Anlagenklasse", r("Anlagenklasse"))
                upd.AddDataParameter("Aktivierungsdatum", r("Aktivierungsdatum"))
                upd.AddDataParameter("Zuweisungsdatum", r("Zuweisungsdatum"))
                ' The HID above reads the column as "inventarnummer" and this line reads it as
                ' "Inventarnummer". DataRow lookup by name falls back to a case-insensitive match,
                ' so both read the same column.
                upd.AddDataParameter("Inventarnummer", r("Inventarnummer"))
                upd.AddDataParameter("Bezeichnung", r("Bezeichnung"))
                ' The source column is named with a space ("Bezeichnung 2"), the target column
                ' without one. A missing source column makes the indexer throw, which ends the
                ' import.
                upd.AddDataParameter("Bezeichnung2", r("Bezeichnung 2"))
                upd.AddDataParameter("Seriennummer", r("Seriennummer"))
                upd.AddDataParameter("Anforderungsnummer", r("Anforderungsnummer"))
                upd.AddDataParameter("Hierarchiebereich", r("Hierarchiebereich"))
                upd.AddDataParameter("ORG", r("ORG"))
                upd.AddDataParameter("AEND_AKOSTENSTELLE", r("AEND_AKOSTENSTELLE"))
                ' The same IXFMS_RKVID value also becomes id2 of the PIDX_ASSIGNS link inserted
                ' further down for this row.
                upd.AddDataParameter("IXFMS_RKVID", r("IXFMS_RKVID"))
                ' InsertInventarTypeTableFields registers this column with the type
                ' System.Boolean, and registers every other column except VONDAT as System.String.
                upd.AddDataParameter("NICHT_GEFUNDEN", r("NICHT_GEFUNDEN"))
                upd.AddDataParameter("Barcode", r("Barcode"))
                upd.AddDataParameter("ORGBEZ", r("ORGBEZ"))
                ' InsertInventarTypeTableFields registers this column with the type System.Date,
                ' while Aktivierungsdatum and Zuweisungsdatum are registered as strings.
                upd.AddDataParameter("VONDAT", r("VONDAT"))
                upd.AddDataParameter("Mac", r("Mac"))
                upd.AddDataParameter("Typ", r("Typ"))
                upd.AddDataParameter("Nummer", r("Nummer"))
                ' The inventory record is inserted before its index entry, and both carry the uid
                ' generated for this row.
                upd.PerformInsert()
                ' The index entry reuses the uid and HID of the OT_INVENTAR row just written. The
                ' first delete depends on that uid to find inventory rows on the next run.
                Dim up2 As New ISH.BLL.InsertUpateManager(ds, "TORTERIO_DOX.PIDX")
                up2.AddDataParameter("uid", uid)
                up2.AddDataParameter("HID", hid)
                up2.AddDataParameter("HID_TYPEID", 1)
                up2.AddDataParameter("State", 10)
                up2.AddDataParameter("Childs", 0)
                up2.AddDataParameter("intend", 1)
                ' ToString turns a DBNull name into an empty string, so a row with no Bezeichnung
                ' still gets an index entry.
                up2.AddDataParameter("Name", r("bezeichnung").ToString)
                up2.AddDataParameter("sort_type", 20)
                ' Creator and last changer are both the user running the import, and both dates
                ' are the same moment.
                up2.AddDataParameter("cruid", ISH.PlugInLib.PlugInManager.Instance.SecurityProvider.CurrentUser.ID)
                up2.AddDataParameter("crdat", Now())
                up2.AddDataParameter("chuid", ISH.PlugInLib.PlugInManager.Instance.SecurityProvider.CurrentUser.ID)
                up2.AddDataParameter("chdat", Now())
                ' Every imported row gets the same type and template. Only the uid, the HID, the
                ' name and the user and time stamps differ between entries.
                up2.AddDataParameter("type_uid", "506734cf-2d9b-4f49-be3d-65de3ed46521")
                up2.AddDataParameter("ref_template_UID", "0B86EBE1-C86F-45DB-8247-5566B10248BF")
                up2.PerformInsert()
                ' The link table gets one row per source row. The xid value is the same literal
                ' for every link, and only id1 and id2 vary.
                Dim up3 As New ISH.BLL.InsertUpateManager(ds, "TORTERIO_DOX.PIDX_ASSIGNS")
                up3.AddDataParameter("xid", "ba1843a6-66b5-42fa-b232-005b224181c7")
                up3.AddDataParameter("id1", hid)
                ' id2 takes the raw IXFMS_RKVID object. A row with no value there passes DBNull on
                ' to the insert.
                up3.AddDataParameter("id2", r("IXFMS_RKVID"))
                ' The next run removes this link through the id1 'INV-%' delete above, since id1
                ' holds the HID.
                up3.PerformInsert()

            Next
            ' Reached only when every row was written without an exception. An empty source table
            ' also ends here, after the deletes.
            MsgBox("Durch")
        Catch ex As Exception
            ' The message text starts with a fixed prefix, followed by a line break and the
            ' exception message. The exception object is passed along as well. The "Durch" box is
            ' not shown on this path.
            ISH.LogHandler.ShowError(GetType(Verwaltung), "Fehler bei der Übernahme ins Anlagenmanagement " & vbCrLf & ex.Message, ex)
        End Try
    End Sub

    ''' <summary>
    ''' Registers the OT_INVENTAR columns as visible properties in the "Inventarmanagement"
    ''' category, each with a fixed ID. Errors are shown through LogHandler and not rethrown.
    ''' </summary>
    Public Shared Sub InsertInventarTypeTableFields(ds As ISH.XMLStructure.ISHDataSource)
        ' A single Try covers the existence check and every insert. An exception in any insert
        ' skips all the inserts after it.
        Try
            Dim sql As String


            ' The check looks only at TABLE_NAME. Any definition row for OT_INVENTAR, whatever its
            ' NAME, counts as existing and stops all the inserts below.
            sql = "select * from  [TORTERIO_DOX].[TYPE_TABLE_FIELDS]  where table_name =  'OT_INVENTAR'"
            Dim dt As DataTable = ds.RunQuery(sql)
            ' The definitions are written only while OT_INVENTAR has none at all. Once any row
            ' exists, the whole block is skipped. A field added to this list later never reaches a
            ' database that already holds definitions. If one insert fails, the remaining ones are
            ' not run, and the next call skips them too because rows now exist.
            If dt.Rows.Count = 0 Then
                ' The empty start value is overwritten before its first use. Each assignment below
                ' holds exactly one INSERT statement, which is run on its own.
                Dim msql As String = ""
                ' Each definition row carries a fixed ID literal, so repeated setups produce the
                ' same IDs. Every row sets NAME and DISPLAY_NAME to the same text, uses the
                ' category "Inventarmanagement", and has IS_PROPERTY and IS_VISIBLE at 1 with
                ' SORTORDER 0. The trailing vbCrLf is part of the statement text.
                msql = "INSERT [TORTERIO_DOX].[TYPE_TABLE_FIELDS] ([ID], [ID_OLD], [TABLE_NAME], [NAME], [NAME_EXPR], [TYPE], [LENGTH], [IS_PROPERTY], [AGGREGATION_EXPRESSION], [IS_VIRTUAL], [IS_VISIBLE], [CATEGORY], [DISPLAY_NAME], [LOOKUP_ID], [IS_SORT], [SORTORDER], [SORTBYVALUE], [IS_READONLY], [DEFAULTVALUE]) VALUES (N'72960b2e-c071-43e4-b56c-0e867c2e146e', NULL, N'OT_INVENTAR', N'Hierarchiebereich', NULL, N'System.String', 250, 1, NULL, 0, 1, N'Inventarmanagement', N'Hierarchiebereich', NULL, 0, 0, 0, 0, NULL)" & vbCrLf
                ds.ExcecuteNonQuery(msql)
                msql = "INSERT [TORTERIO_DOX].[TYPE_TABLE_FIELDS] ([ID], [ID_OLD], [TABLE_NAME], [NAME], [NAME_EXPR], [TYPE], [LENGTH], [IS_PROPERTY], [AGGREGATION_EXPRESSION], [IS_VIRTUAL], [IS_VISIBLE], [CATEGORY], [DISPLAY_NAME], [LOOKUP_ID], [IS_SORT], [SORTORDER], [SORTBYVALUE], [IS_READONLY], [DEFAULTVALUE]) VALUES (N'aca8d4c2-8005-43ed-9e1a-0f5d88666ef3', NULL, N'OT_INVENTAR', N'ORG', NULL, N'System.String', 250, 1, NULL, 0, 1, N'Inventarmanagement', N'ORG', NULL, 0, 0, 0, 0, NULL)" & vbCrLf
                ds.ExcecuteNonQuery(msql)
                msql = "INSERT [TORTERIO_DOX].[TYPE_TABLE_FIELDS] ([ID], [ID_OLD], [TABLE_NAME], [NAME], [NAME_EXPR], [TYPE], [LENGTH], [IS_PROPERTY], [AGGREGATION_EXPRESSION], [IS_VIRTUAL], [IS_VISIBLE], [CATEGORY], [DISPLAY_NAME], [LOOKUP_ID], [IS_SORT], [SORTORDER], [SORTBYVALUE], [IS_READONLY], [DEFAULTVALUE]) VALUES (N'ef5d02af-8092-4fca-9cc1-2c4fa8751266', NULL, N'OT_INVENTAR', N'Inventarnummer', NULL, N'System.String', 250, 1, NULL, 0, 1, N'Inventarmanagement', N'Inventarnummer', NULL, 0, 0, 0, 0, NULL)" & vbCrLf
                ds.ExcecuteNonQuery(msql)
                msql = "INSERT [TORTERIO_DOX].[TYPE_TABLE_FIELDS] ([ID], [ID_OLD], [TABLE_NAME], [NAME], [NAME_EXPR], [TYPE], [LENGTH], [IS_PROPERTY], [AGGREGATION_EXPRESSION], [IS_VIRTUAL], [IS_VISIBLE], [CATEGORY], [DISPLAY_NAME], [LOOKUP_ID], [IS_SORT], [SORTORDER], [SORTBYVALUE], [IS_READONLY], [DEFAULTVALUE]) VALUES (N'33696cd3-8f65-44d4-aa3d-2d5a2459ffa5', NULL, N'OT_INVENTAR', N'Aktivierungsdatum', NULL, N'System.String', 250, 1, NULL, 0, 1, N'Inventarmanagement', N'Aktivierungsdatum', NULL, 0, 0, 0, 0, NULL)" & vbCrLf
                ds.ExcecuteNonQuery(msql)
                msql = "INSERT [TORTERIO_DOX].[TYPE_TABLE_FIELDS] ([ID], [ID_OLD], [TABLE_NAME], [NAME], [NAME_EXPR], [TYPE], [LENGTH], [IS_PROPERTY], [AGGREGATION_EXPRESSION], [IS_VIRTUAL], [IS_VISIBLE], [CATEGORY], [DISPLAY_NAME], [LOOKUP_ID], [IS_SORT], [SORTORDER], [SORTBYVALUE], [IS_READONLY], [DEFAULTVALUE]) VALUES (N'8da36f83-9d85-4b2d-b905-34e0e8be3dee', NULL, N'OT_INVENTAR', N'Verantw_Kostenstelle', NULL, N'System.String', 250, 1, NULL, 0, 1, N'Inventarmanagement', N'Verantw_Kostenstelle', NULL, 0, 0, 0, 0, NULL)" & vbCrLf
                ds.ExcecuteNonQuery(msql)
                msql = "INSERT [TORTERIO_DOX].[TYPE_TABLE_FIELDS] ([ID], [ID_OLD], [TABLE_NAME], [NAME], [NAME_EXPR], [TYPE], [LENGTH], [IS_PROPERTY], [AGGREGATION_EXPRESSION], [IS_VIRTUAL], [IS_VISIBLE], [CATEGORY], [DISPLAY_NAME], [LOOKUP_ID], [IS_SORT], [SORTORDER], [SORTBYVALUE], [IS_READONLY], [DEFAULTVALUE]) VALUES (N'a155aa13-8dc2-4847-819c-40e782ed35b2', NULL, N'OT_INVENTAR', N'Zuweisungsdatum', NULL, N'System.String', 250, 1, NULL, 0, 1, N'Inventarmanagement', N'Zuweisungsdatum', NULL, 0, 0, 0, 0, NULL)" & vbCrLf
                ds.ExcecuteNonQuery(msql)
                msql = "INSERT [TORTERIO_DOX].[TYPE_TABLE_FIELDS] ([ID], [ID_OLD], [TABLE_NAME], [NAME], [NAME_EXPR], [TYPE], [LENGTH], [IS_PROPERTY], [AGGREGATION_EXPRESSION], [IS_VIRTUAL], [IS_VISIBLE], [CATEGORY], [DISPLAY_NAME], [LOOKUP_ID], [IS_SORT], [SORTORDER], [SORTBYVALUE], [IS_READONLY], [DEFAULTVALUE]) VALUES (N'8fb17300-ba24-4c01-9e8d-462fd563d324', NULL, N'OT_INVENTAR', N'Standort', NULL, N'System.String', 250, 1, NULL, 0, 1, N'Inventarmanagement', N'Standort', NULL, 0, 0, 0, 0, NULL)" & vbCrLf
                ds.ExcecuteNonQuery(msql)
                ' This is one of only two definitions that are not System.String. It keeps LENGTH
                ' 250 like the string fields.
                msql = "INSERT [TORTERIO_DOX].[TYPE_TABLE_FIELDS] ([ID], [ID_OLD], [TABLE_NAME], [NAME], [NAME_EXPR], [TYPE], [LENGTH], [IS_PROPERTY], [AGGREGATION_EXPRESSION], [IS_VIRTUAL], [IS_VISIBLE], [CATEGORY], [DISPLAY_NAME], [LOOKUP_ID], [IS_SORT], [SORTORDER], [SORTBYVALUE], [IS_READONLY], [DEFAULTVALUE]) VALUES (N'7afe3b0b-5d4e-43d9-af19-67da1366ccf7', NULL, N'OT_INVENTAR', N'NICHT_GEFUNDEN', NULL, N'System.Boolean', 250, 1, NULL, 0, 1, N'Inventarmanagement', N'NICHT_GEFUNDEN', NULL, 0, 0, 0, 0, NULL)" & vbCrLf
                ds.ExcecuteNonQuery(msql)
                msql = "INSERT [TORTERIO_DOX].[TYPE_TABLE_FIELDS] ([ID], [ID_OLD], [TABLE_NAME], [NAME], [NAME_EXPR], [TYPE], [LENGTH], [IS_PROPERTY], [AGGREGATION_EXPRESSION], [IS_VIRTUAL], [IS_VISIBLE], [CATEGORY], [DISPLAY_NAME], [LOOKUP_ID], [IS_SORT], [SORTORDER], [SORTBYVALUE], [IS_READONLY], [DEFAULTVALUE]) VALUES (N'36901ed3-b8f2-43c7-971c-683914af35b7', NULL, N'OT_INVENTAR', N'Barcode', NULL, N'System.String', 250, 1, NULL, 0, 1, N'Inventarmanagement', N'Barcode', NULL, 0, 0, 0, 0, NULL)" & vbCrLf
                ds.ExcecuteNonQuery(msql)
                msql = "INSERT [TORTERIO_DOX].[TYPE_TABLE_FIELDS] ([ID], [ID_OLD], [TABLE_NAME], [NAME], [NAME_EXPR], [TYPE], [LENGTH], [IS_PROPERTY], [AGGREGATION_EXPRESSION], [IS_VIRTUAL], [IS_VISIBLE], [CATEGORY], [DISPLAY_NAME], [LOOKUP_ID], [IS_SORT], [SORTORDER], [SORTBYVALUE], [IS_READONLY], [DEFAULTVALUE]) VALUES (N'deb25e81-a0fb-4063-85da-6f61ee7cd927', NULL, N'OT_INVENTAR', N'Mac', NULL, N'System.String', 250, 1, NULL, 0, 1, N'Inventarmanagement', N'Mac', NULL, 0, 0, 0, 0, NULL)" & vbCrLf
                ds.ExcecuteNonQuery(msql)
                msql = "INSERT [TORTERIO_DOX].[TYPE_TABLE_FIELDS] ([ID], [ID_OLD], [TABLE_NAME], [NAME], [NAME_EXPR], [TYPE], [LENGTH], [IS_PROPERTY], [AGGREGATION_EXPRESSION], [IS_VIRTUAL], [IS_VISIBLE], [CATEGORY], [DISPLAY_NAME], [LOOKUP_ID], [IS_SORT], [SORTORDER], [SORTBYVALUE], [IS_READONLY], [DEFAULTVALUE]) VALUES (N'c9508cf7-2d80-4e00-ac32-7dcff1614340', NULL, N'OT_INVENTAR', N'Anforderungsnummer', NULL, N'System.String', 250, 1, NULL, 0, 1, N'Inventarmanagement', N'Anforderungsnummer', NULL, 0, 0, 0, 0, NULL)" & vbCrLf
                ds.ExcecuteNonQuery(msql)
                msql = "INSERT [TORTERIO_DOX].[TYPE_TABLE_FIELDS] ([ID], [ID_OLD], [TABLE_NAME], [NAME], [NAME_EXPR], [TYPE], [LENGTH], [IS_PROPERTY], [AGGREGATION_EXPRESSION], [IS_VIRTUAL], [IS_VISIBLE], [CATEGORY], [DISPLAY_NAME], [LOOKUP_ID], [IS_SORT], [SORTORDER], [SORTBYVALUE], [IS_READONLY], [DEFAULTVALUE]) VALUES (N'97861c52-4298-45aa-a509-7f2fc429da69', NULL, N'OT_INVENTAR', N'Typ', NULL, N'System.String', 250, 1, NULL, 0, 1, N'Inventarmanagement', N'Typ', NULL, 0, 0, 0, 0, NULL)" & vbCrLf
                ds.ExcecuteNonQuery(msql)
                msql = "INSERT [TORTERIO_DOX].[TYPE_TABLE_FIELDS] ([ID], [ID_OLD], [TABLE_NAME], [NAME], [NAME_EXPR], [TYPE], [LENGTH], [IS_PROPERTY], [AGGREGATION_EXPRESSION], [IS_VIRTUAL], [IS_VISIBLE], [CATEGORY], [DISPLAY_NAME], [LOOKUP_ID], [IS_SORT], [SORTORDER], [SORTBYVALUE], [IS_READONLY], [DEFAULTVALUE]) VALUES (N'b1293895-fb93-46c5-8730-937f3a177bd0', NULL, N'OT_INVENTAR', N'Anlagennummer', NULL, N'System.String', 250, 1, NULL, 0, 1, N'Inventarmanagement', N'Anlagennummer', NULL, 0, 0, 0, 0, NULL)" & vbCrLf
                ds.ExcecuteNonQuery(msql)
                msql = "INSERT [TORTERIO_DOX].[TYPE_TABLE_FIELDS] ([ID], [ID_OLD], [TABLE_NAME], [NAME], [NAME_EXPR], [TYPE], [LENGTH], [IS_PROPERTY], [AGGREGATION_EXPRESSION], [IS_VIRTUAL], [IS_VISIBLE], [CATEGORY], [DISPLAY_NAME], [LOOKUP_ID], [IS_SORT], [SORTORDER], [SORTBYVALUE], [IS_READONLY], [DEFAULTVALUE]) VALUES (N'89123563-1739-460d-89aa-a0c41c5c2744', NULL, N'OT_INVENTAR', N'Kostenstelle', NULL, N'System.String', 250, 1, NULL, 0, 1, N'Inventarmanagement', N'Kostenstelle', NULL, 0, 0, 0, 0, NULL)" & vbCrLf
                ds.ExcecuteNonQuery(msql)
                msql = "INSERT [TORTERIO_DOX].[TYPE_TABLE_FIELDS] ([ID], [ID_OLD], [TABLE_NAME], [NAME], [NAME_EXPR], [TYPE], [LENGTH], [IS_PROPERTY], [AGGREGATION_EXPRESSION], [IS_VIRTUAL], [IS_VISIBLE], [CATEGORY], [DISPLAY_NAME], [LOOKUP_ID], [IS_SORT], [SORTORDER], [SORTBYVALUE], [IS_READONLY], [DEFAULTVALUE]) VALUES (N'6a4fdc9f-d5c9-4871-a244-a8ab248cdb67', NULL, N'OT_INVENTAR', N'Nummer', NULL, N'System.String', 250, 1, NULL, 0, 1, N'Inventarmanagement', N'Nummer', NULL, 0, 0, 0, 0, NULL)" & vbCrLf
                ds.ExcecuteNonQuery(msql)
                msql = "INSERT [TORTERIO_DOX].[TYPE_TABLE_FIELDS] ([ID], [ID_OLD], [TABLE_NAME], [NAME], [NAME_EXPR], [TYPE], [LENGTH], [IS_PROPERTY], [AGGREGATION_EXPRESSION], [IS_VIRTUAL], [IS_VISIBLE], [CATEGORY], [DISPLAY_NAME], [LOOKUP_ID], [IS_SORT], [SORTORDER], [SORTBYVALUE], [IS_READONLY], [DEFAULTVALUE]) VALUES (N'9524beb5-86a8-4c1f-ace3-c4ddff8ec4bc', NULL, N'OT_INVENTAR', N'Seriennummer', NULL, N'System.String', 250, 1, NULL, 0, 1, N'Inventarmanagement', N'Seriennummer', NULL, 0, 0, 0, 0, NULL)" & vbCrLf
                ds.ExcecuteNonQuery(msql)
                ' The registered name has no space, matching the OT_INVENTAR column the import
                ' writes, not the "Bezeichnung 2" source column.
                msql = "INSERT [TORTERIO_DOX].[TYPE_TABLE_FIELDS] ([ID], [ID_OLD], [TABLE_NAME], [NAME], [NAME_EXPR], [TYPE], [LENGTH], [IS_PROPERTY], [AGGREGATION_EXPRESSION], [IS_VIRTUAL], [IS_VISIBLE], [CATEGORY], [DISPLAY_NAME], [LOOKUP_ID], [IS_SORT], [SORTORDER], [SORTBYVALUE], [IS_READONLY], [DEFAULTVALUE]) VALUES (N'10e80541-6ff5-49ed-89d2-c60d43bd7971', NULL, N'OT_INVENTAR', N'Bezeichnung2', NULL, N'System.String', 250, 1, NULL, 0, 1, N'Inventarmanagement', N'Bezeichnung2', NULL, 0, 0, 0, 0, NULL)" & vbCrLf
                ds.ExcecuteNonQuery(msql)
                msql = "INSERT [TORTERIO_DOX].[TYPE_TABLE_FIELDS] ([ID], [ID_OLD], [TABLE_NAME], [NAME], [NAME_EXPR], [TYPE], [LENGTH], [IS_PROPERTY], [AGGREGATION_EXPRESSION], [IS_VIRTUAL], [IS_VISIBLE], [CATEGORY], [DISPLAY_NAME], [LOOKUP_ID], [IS_SORT], [SORTORDER], [SORTBYVALUE], [IS_READONLY], [DEFAULTVALUE]) VALUES (N'6144e160-608d-49cd-83e7-cb65c213f8ab', NULL, N'OT_INVENTAR', N'Bezeichnung', NULL, N'System.String', 250, 1, NULL, 0, 1, N'Inventarmanagement', N'Bezeichnung', NULL, 0, 0, 0, 0, NULL)" & vbCrLf
                ds.ExcecuteNonQuery(msql)
                msql = "INSERT [TORTERIO_DOX].[TYPE_TABLE_FIELDS] ([ID], [ID_OLD], [TABLE_NAME], [NAME], [NAME_EXPR], [TYPE], [LENGTH], [IS_PROPERTY], [AGGREGATION_EXPRESSION], [IS_VIRTUAL], [IS_VISIBLE], [CATEGORY], [DISPLAY_NAME], [LOOKUP_ID], [IS_SORT], [SORTORDER], [SORTBYVALUE], [IS_READONLY], [DEFAULTVALUE]) VALUES (N'b7cb1488-ff98-4c61-8e7d-d42692287e22', NULL, N'OT_INVENTAR', N'AEND_AKOSTENSTELLE', NULL, N'System.String', 250, 1, NULL, 0, 1, N'Inventarmanagement', N'AEND_AKOSTENSTELLE', NULL, 0, 0, 0, 0, NULL)" & vbCrLf
                ds.ExcecuteNonQuery(msql)
                msql = "INSERT [TORTERIO_DOX].[TYPE_TABLE_FIELDS] ([ID], [ID_OLD], [TABLE_NAME], [NAME], [NAME_EXPR], [TYPE], [LENGTH], [IS_PROPERTY], [AGGREGATION_EXPRESSION], [IS_VIRTUAL], [IS_VISIBLE], [CATEGORY], [DISPLAY_NAME], [LOOKUP_ID], [IS_SORT], [SORTORDER], [SORTBYVALUE], [IS_READONLY], [DEFAULTVALUE]) VALUES (N'cca893d0-2115-4213-acb3-d8711b6778a1', NULL, N'OT_INVENTAR', N'IXFMS_RKVID', NULL, N'System.String', 250, 1, NULL, 0, 1, N'Inventarmanagement', N'IXFMS_RKVID', NULL, 0, 0, 0, 0, NULL)" & vbCrLf
                ds.ExcecuteNonQuery(msql)
                msql = "INSERT [TORTERIO_DOX].[TYPE_TABLE_FIELDS] ([ID], [ID_OLD], [TABLE_NAME], [NAME], [NAME_EXPR], [TYPE], [LENGTH], [IS_PROPERTY], [AGGREGATION_EXPRESSION], [IS_VIRTUAL], [IS_VISIBLE], [CATEGORY], [DISPLAY_NAME], [LOOKUP_ID], [IS_SORT], [SORTORDER], [SORTBYVALUE], [IS_READONLY], [DEFAULTVALUE]) VALUES (N'b41a3b4c-a4af-4476-9486-d8fdd3373cdf', NULL, N'OT_INVENTAR', N'Anlagenunternummer', NULL, N'System.String', 250, 1, NULL, 0, 1, N'Inventarmanagement', N'Anlagenunternummer', NULL, 0, 0, 0, 0, NULL)" & vbCrLf
                ds.ExcecuteNonQuery(msql)
                msql = "INSERT [TORTERIO_DOX].[TYPE_TABLE_FIELDS] ([ID], [ID_OLD], [TABLE_NAME], [NAME], [NAME_EXPR], [TYPE], [LENGTH], [IS_PROPERTY], [AGGREGATION_EXPRESSION], [IS_VIRTUAL], [IS_VISIBLE], [CATEGORY], [DISPLAY_NAME], [LOOKUP_ID], [IS_SORT], [SORTORDER], [SORTBYVALUE], [IS_READONLY], [DEFAULTVALUE]) VALUES (N'43b3959f-91ee-4a88-b680-ead2489367d6', NULL, N'OT_INVENTAR', N'Anlagenklasse', NULL, N'System.String', 250, 1, NULL, 0, 1, N'Inventarmanagement', N'Anlagenklasse', NULL, 0, 0, 0, 0, NULL)" & vbCrLf
                ds.ExcecuteNonQuery(msql)
                ' This is the last of 23 definition inserts and the only one typed System.Date.
                ' The date columns Aktivierungsdatum and Zuweisungsdatum above are registered as
                ' System.String.
                msql = "INSERT [TORTERIO_DOX].[TYPE_TABLE_FIELDS] ([ID], [ID_OLD], [TABLE_NAME], [NAME], [NAME_EXPR], [TYPE], [LENGTH], [IS_PROPERTY], [AGGREGATION_EXPRESSION], [IS_VIRTUAL], [IS_VISIBLE], [CATEGORY], [DISPLAY_NAME], [LOOKUP_ID], [IS_SORT], [SORTORDER], [SORTBYVALUE], [IS_READONLY], [DEFAULTVALUE]) VALUES (N'7bacf688-7526-4915-af25-f8cacfe602de', NULL, N'OT_INVENTAR', N'VONDAT', NULL, N'System.Date', 250, 1, NULL, 0, 1, N'Inventarmanagement', N'VONDAT', NULL, 0, 0, 0, 0, NULL)" & vbCrLf
                ds.ExcecuteNonQuery(msql)


            End If
        Catch ex As Exception
            ' The error is reported with a fixed prefix and the exception message, and then the
            ' method returns normally. A caller cannot tell whether any definitions were written.
            ISH.LogHandler.ShowError(GetType(Verwaltung), "Fehler beim Einfügen der Daten " & vbCrLf & ex.Message, ex)
        End Try

    End Sub
End Class
End Namespace

''' <summary>
''' No explicit values are given, so Add is 0 and Edit is 1. This enum sits outside the namespace
''' block above, so it lives in the project's root namespace.
''' </summary>
Public Enum ModeEnum
    Add
    Edit
End Enum
