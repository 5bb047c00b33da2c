Imports ISH.XMLStructure

''' <summary>Details, edit and save, new item, delete, copy and the numbering rules.</summary>
Public Class DetailsTests

    ''' <summary>
    ''' Row index 1 is item 000000000002; the test expects the details to show its site, cost
    ''' center, class, org unit, both dates and the not-found flag, and expects the site list to
    ''' start with the placeholder entry "kein Standort zugewiesen!".
    ''' </summary>
    <Fact>
    Public Sub SelectingARowFillsTheDetails()
        Dim p As IVMMain = OpenSample()
        Dim d As ucDetails = ShowDetails(p, 1)
        Assert.Equal("Details ausblenden...", p.lnkDetails.Text)
        Assert.Equal("000000000002", d.txtAnlagenNr.Text)
        Assert.Equal("Schule", d.cmbStandort.Text)
        Assert.Equal("Bildung", d.cmbKostenstelle.Text)
        Assert.Equal("EDV", d.cmbAnlagenklassen.Text)
        Assert.Equal("D2", d.cmbORGBEZ.Text)
        Assert.Equal("kein Standort zugewiesen!", DirectCast(d.cmbStandort.Items(0), DataRowView)("wirtschaftskoerper"))
        Assert.Equal(New Date(2020, 3, 10), d.dtpZuweisungsdatum.Value.Date)
        Assert.Equal(New Date(2020, 5, 5), d.dtpVONDAT.Value.Date)
        Assert.True(d.chkNotFound.Checked)
        ' Moving to the third row must clear the org unit to "", so a value left over from the
        ' previous row is caught; the link click then hides the details and switches the link text
        ' back.
        p.dgInv.CurrentCell = p.dgInv.Rows(2).Cells(1)
        Assert.Equal("", d.cmbORGBEZ.SelectedValue)
        Raise(p.lnkDetails, "OnLinkClicked", New LinkLabelLinkClickedEventArgs(p.lnkDetails.Links(0)))
        Assert.Equal("Details einblenden...", p.lnkDetails.Text)
    End Sub

    ''' <summary>
    ''' Edits the first item, saves it, then checks the stored form: cost center "K2", date
    ''' "20230115" (yyyyMMdd) and the not-found flag as 1.
    ''' </summary>
    <Fact>
    Public Sub EditSaveAndAskOnLeavingAChangedRow()
        Dim p As IVMMain = OpenSample()
        Dim d As ucDetails = ShowDetails(p, 0)
        d.cmbKostenstelle.SelectedIndex = 1
        Assert.True(d.cmdSave.Enabled)
        d.dtpAktivierungsdatum.Value = New Date(2023, 1, 15)
        d.chkNotFound.Checked = True
        d.txtBezeichnung.Text = "Stehpult"
        Assert.Equal({"Daten wurden erfolgreich gespeichert!"}, Answer(Sub() d.cmdSave.PerformClick(), DialogResult.OK))
        Assert.Equal("Stehpult K2 20230115 1", ActiveDataSource().GetValue("select Bezeichnung || ' ' || Kostenstelle || ' ' || Aktivierungsdatum || ' ' || NICHT_GEFUNDEN from T_UM_INVENTAR_SAP where Anlagennummer='000000000001'"))
        ' A change that is not saved, followed by a row change, must raise exactly one question;
        ' answering No discards the change, so the stored name stays "Stehpult".
        d.cmbAnlagenklassen.SelectedIndex = 1
        Dim texts As List(Of String) = Answer(Sub() p.dgInv.CurrentCell = p.dgInv.Rows(1).Cells(1), DialogResult.No)
        Assert.StartsWith("Sie haben Daten verändert", texts.Single)
        Assert.Equal("Stehpult", ActiveDataSource().GetValue("select Bezeichnung from T_UM_INVENTAR_SAP where Anlagennummer='000000000001'"))
        ' After item 3 gets a far-future assignment date and the filter is run again, the first
        ' row must still be the edited item, and a save on the third row must change only the
        ' third item, as the final name list shows.
        ActiveDataSource().ExcecuteNonQuery("UPDATE T_UM_INVENTAR_SAP SET Zuweisungsdatum = '99991231' WHERE Anlagennummer='000000000003'")
        Raise(p.picFilter, "OnClick", EventArgs.Empty)
        Assert.Equal("Stehpult", Shown(p, "Bezeichnung")(0))
        p.dgInv.CurrentCell = p.dgInv.Rows(2).Cells(1)
        d.txtBezeichnung.Text = "Bildschirm"
        Answer(Sub() d.cmdSave.PerformClick(), DialogResult.OK)
        Assert.Equal("Stehpult,Drucker,Bildschirm", String.Join(",", ActiveDataSource().RunQuery("select Bezeichnung from T_UM_INVENTAR_SAP order by Anlagennummer").Rows.Cast(Of DataRow).Select(Function(r) r(0))))
    End Sub

    ''' <summary>
    ''' "viel" must be refused by the error provider alone, with no message box, and the stored
    ''' value must stay 450.5; "12,5" is then read with a comma as the decimal separator and stored
    ''' as 12.5.
    ''' </summary>
    <Fact>
    Public Sub TypeChecksRefuseTextInANumberField()
        Dim p As IVMMain = OpenSample()
        Dim d As ucDetails = ShowDetails(p, 0)
        d.TextBox1.Text = "viel"
        Assert.Empty(Answer(Sub() d.cmdSave.PerformClick(), DialogResult.OK))
        Assert.Equal("Eingabe ist keine gültige Kommazahl!", d.errPro.GetError(d.TextBox1))
        Assert.Equal(450.5, ActiveDataSource().GetValue("select AWERT from T_UM_INVENTAR_SAP where Anlagennummer='000000000001'"))
        d.TextBox1.Text = "12,5"
        Answer(Sub() d.cmdSave.PerformClick(), DialogResult.OK)
        Assert.Equal("", d.errPro.GetError(d.TextBox1))
        Assert.Equal(12.5, ActiveDataSource().GetValue("select AWERT from T_UM_INVENTAR_SAP where Anlagennummer='000000000001'"))
    End Sub

    ''' <summary>
    ''' The new-item form must propose the next free numbers, 000000000004 with sub-number 0000.
    ''' Saving without a site only shows a message, and cancelling must leave both the table and the
    ''' grid at 3 items.
    ''' </summary>
    <Fact>
    Public Sub NewItemNeedsASiteAndCancelAddsNothing()
        Dim p As IVMMain = OpenSample()
        Dim shownNumber As String = ""
        Dim texts As List(Of String) = Dialog(Sub() p.mnuNew.PerformClick(),
            Sub(f)
                Dim d As ucDetails = f.Controls.OfType(Of ucDetails).Single
                shownNumber = d.txtAnlagenNr.Text & "/" & d.txtAnlagenUnterNr.Text
                d.cmdSave.PerformClick()
                d.cmdCancel.PerformClick()
            End Sub, DialogResult.OK)
        Assert.Equal("000000000004/0000", shownNumber)
        Assert.Equal({"Es wurde kein Standortort für das Inventar ausgewählt!"}, texts)
        Assert.Equal(3L, ActiveDataSource().GetValue("select count(*) from T_UM_INVENTAR_SAP"))
        Assert.Equal(3, p.dgInv.Rows.Count)

        ' With a site chosen the save succeeds, and the new item must appear in both the grid and
        ' the count label.
        texts = Dialog(Sub() p.mnuNew.PerformClick(),
            Sub(f)
                Dim d As ucDetails = f.Controls.OfType(Of ucDetails).Single
                d.cmbStandort.SelectedValue = "1000000002"
                d.txtBezeichnung.Text = "Stuhl"
                d.cmdSave.PerformClick()
            End Sub, DialogResult.OK)
        Assert.Equal({"Inventardaten wurden erfolgreich angelegt!"}, texts)
        Assert.Equal("1000000002 Stuhl 0000", ActiveDataSource().GetValue("select Standort || ' ' || Bezeichnung || ' ' || Anlagenunternummer from T_UM_INVENTAR_SAP where Anlagennummer='000000000004'"))
        Assert.Contains("000000000004", Shown(p))
        Assert.Equal("Anzahl: 4", p.lblFilter.Text)
    End Sub

    ''' <summary>
    ''' Answering No to the question, which names the item number, must keep all 3 rows; answering
    ''' Yes must remove the item from both the grid and the table.
    ''' </summary>
    <Fact>
    Public Sub DeleteAfterConfirmation()
        Dim p As IVMMain = OpenSample()
        p.dgInv.CurrentCell = p.dgInv.Rows(1).Cells(1)
        Assert.StartsWith("Wollen Sie dieses Inventar(000000000002)", Answer(Sub() p.mnuDelete.PerformClick(), DialogResult.No).Single)
        Assert.Equal(3, p.dgInv.Rows.Count)
        Answer(Sub() p.mnuDelete.PerformClick(), DialogResult.Yes)
        Assert.Equal({"000000000001", "000000000003"}, Shown(p))
        Assert.Equal(0L, ActiveDataSource().GetValue("select count(*) from T_UM_INVENTAR_SAP where Anlagennummer='000000000002'"))
    End Sub

    ''' <summary>
    ''' Count sets how many copies are made. The prefix box is ticked for any Prefix that is not
    ''' Nothing, so "" gives a ticked box with no text. The form is closed only if it is still open
    ''' after the copy.
    ''' </summary>
    Private Shared Function Copy(ByVal p As IVMMain, ByVal Count As Integer, ByVal Prefix As String) As List(Of String)
        Return Dialog(Sub() p.KopierenToolStripMenuItem.PerformClick(),
            Sub(f)
                Dim c As FCopyINV = DirectCast(f, FCopyINV)
                c.Nud.Value = Count
                c.chkReplaceWert.Checked = Prefix IsNot Nothing
                c.tbReplaceWert.Text = Prefix
                c.cmdCopy.PerformClick()
                If f.Visible Then c.cmdClose.PerformClick()
            End Sub, DialogResult.OK)
    End Function

    ''' <summary>
    ''' Item 3 starts with inventory number 00000007, so the two plain copies of row 0 get 00000008
    ''' and 00000009 and the item numbers 4 and 5.
    ''' </summary>
    <Fact>
    Public Sub CopyWithRunningOrPrefixedInventoryNumbers()
        Dim p As IVMMain = OpenPlugIn(NewDatabase(True, True, 100, SampleData.Concat({"UPDATE T_UM_INVENTAR_SAP SET Inventarnummer = '00000007' WHERE Anlagennummer = '000000000003'"}).ToArray))
        p.dgInv.CurrentCell = p.dgInv.Rows(0).Cells(1)
        Assert.Equal({"Kopieren erfolgreich! "}, Copy(p, 2, Nothing))
        Assert.Equal("000000000004 00000008 Schreibtisch;000000000005 00000009 Schreibtisch", String.Join(";", ActiveDataSource().RunQuery("select Anlagennummer || ' ' || Inventarnummer || ' ' || Bezeichnung from T_UM_INVENTAR_SAP where Anlagennummer > '000000000003' order by 1").Rows.Cast(Of DataRow).Select(Function(r) r(0))))
        Assert.Equal(5, p.dgInv.Rows.Count)
        ActiveDataSource().ExcecuteNonQuery("UPDATE T_UM_INVENTAR_SAP SET Inventarnummer = 'AB00042' WHERE Anlagennummer = '000000000003'")
        ' An empty prefix must be refused with a message and no copy, so the count stays at 5.
        Assert.Equal({"Bitte geben sie einen Wert ein, der ersetzt werden soll. "}, Copy(p, 1, ""))
        Assert.Equal(5L, ActiveDataSource().GetValue("select count(*) from T_UM_INVENTAR_SAP"))
        ' With prefix "AB", numbering continues from the highest existing number with that prefix:
        ' AB00042 gives AB00043 and AB00044.
        Copy(p, 2, "AB")
        Assert.Equal("AB00042,AB00043,AB00044", String.Join(",", ActiveDataSource().RunQuery("select Inventarnummer from T_UM_INVENTAR_SAP where Inventarnummer like 'AB%' order by 1").Rows.Cast(Of DataRow).Select(Function(r) r(0))))
        ActiveDataSource().ExcecuteNonQuery("UPDATE T_UM_INVENTAR_SAP SET Inventarnummer = '1001' WHERE Anlagennummer = '000000000004'")
        ' Prefix "1" with 1001 as the only number of that form gives 1002.
        Copy(p, 1, "1")
        Assert.Equal("1001,1002", String.Join(",", ActiveDataSource().RunQuery("select Inventarnummer from T_UM_INVENTAR_SAP where Inventarnummer like '1%' order by 1").Rows.Cast(Of DataRow).Select(Function(r) r(0))))
    End Sub

    <Fact>
    Public Sub NumberingRules()
        ' 42 + 1 = 43, padded to 12 digits; 9999999 + (-9999998) = 1.
        Assert.Equal("000000000043", IVMMain.GetAnlNr(42, 1))
        Assert.Equal("000000000001", IVMMain.GetAnlNr(9999999, -9999998))
        Dim ds As New ISHDataSource(NewDatabase(True, True, 100))
        ' On an empty table both series start at 1, padded to 12 and 8 digits.
        Assert.Equal("000000000001", IVMMain.GetNewAnlNr(ds, 1))
        Assert.Equal("00000001", IVMMain.GetNewInventarnr(ds, 1))
        ' The row with a NULL inventory number must not disturb the inventory series, and
        ' 000000000009 lies below the highest item number.
        ds.ExcecuteNonQuery("INSERT INTO T_UM_INVENTAR_SAP (Anlagennummer, Inventarnummer) VALUES ('000000001500', '00000007'), ('000000000009', NULL)")
        ' Highest item number 1500 + 2 = 1502; highest inventory number 7 + 1 = 8.
        Assert.Equal("000000001502", IVMMain.GetNewAnlNr(ds, 2))
        Assert.Equal("00000008", IVMMain.GetNewInventarnr(ds, 1))
        ' For a nine-digit inventory number, 123456789 + 1 = 123456790, and the test expects only
        ' the last eight digits, "23456790".
        ds.ExcecuteNonQuery("INSERT INTO T_UM_INVENTAR_SAP (Anlagennummer, Inventarnummer) VALUES ('000000001501', '123456789')")
        Assert.Equal("23456790", IVMMain.GetNewInventarnr(ds, 1))
    End Sub

End Class
