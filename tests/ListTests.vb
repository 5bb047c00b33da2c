''' <summary>The list screen with its filters, ticks and cuts, under the user's rights.</summary>
Public Class ListTests

    <Fact>
    Public Sub OpenShowsHeaderCombosAndCount()
        ' OpenSample opens the three sample items at group level 100 with read and write right,
        ' the setting under which both the grid's context menu and cmnuInventar are available.
        Dim p As IVMMain = OpenSample()
        Dim header As ISH.PlugInLib.ucHeader = p.panTop.Controls.OfType(Of ISH.PlugInLib.ucHeader).Single
        Assert.Equal("Inventarmanagement", header.Title)
        Assert.True(header.ShowReports)
        Assert.Equal("Bitte wählen", p.cmbFilter.Text)
        ' The site combo puts a "Bitte wählen" row ahead of the two T_LIEGENSCHAFT sites, read
        ' from each DataRowView's Wirtschaftskoerper column.
        Assert.Equal({"Bitte wählen", "Rathaus", "Schule"}, p.cmbStandort.Items.Cast(Of DataRowView).Select(Function(r) CStr(r("Wirtschaftskoerper"))).ToArray)
        Assert.Equal("Anzahl: 3", p.lblFilter.Text)
        Assert.Same(p.cmnuKU, p.dgInv.ContextMenuStrip)
        Assert.True(p.cmnuInventar.Enabled)
    End Sub

    <Fact>
    Public Sub RightsDecideWhatIsShown()
        ' NewDatabase takes read right, write right and group level in that order; without read
        ' right, lblNoRights is placed in the main panel.
        Dim noRead As IVMMain = OpenPlugIn(NewDatabase(False, False, 100, SampleData))
        Assert.True(noRead.panMain.Controls.Contains(noRead.lblNoRights))
        ' Read right alone leaves the grid without a context menu.
        Dim readOnlyUser As IVMMain = OpenPlugIn(NewDatabase(True, False, 100, SampleData))
        Assert.Null(readOnlyUser.dgInv.ContextMenuStrip)
        ' At level 300 the context menu is gone even with write right, while level 200 keeps it;
        ' at both levels cmnuInventar is disabled, which it is not at level 100.
        Dim level300 As IVMMain = OpenPlugIn(NewDatabase(True, True, 300, SampleData))
        Assert.Null(level300.dgInv.ContextMenuStrip)
        Assert.False(level300.cmnuInventar.Enabled)
        Dim level200 As IVMMain = OpenPlugIn(NewDatabase(True, True, 200, SampleData))
        Assert.NotNull(level200.dgInv.ContextMenuStrip)
        Assert.False(level200.cmnuInventar.Enabled)
    End Sub

    <Fact>
    Public Sub SitesWithoutReadRightAreHiddenAboveLevel100()
        ' Above level 100 the base rights row, which names no project, does not open the sites;
        ' only the extra row for 'Schule' grants reading, so only item 2, the one at the Schule
        ' site, remains.
        Dim db As String = NewDatabase(True, True, 150, SampleData.Concat({
            "INSERT INTO T_SEC_RIGHTS (USER_NAME, POLICY, PROJECT, ALLOW_READ, ALLOW_WRITE, GROUP_LEVEL) VALUES ('" & Environment.UserName & "', 'Inventarmanagement', 'Schule', 1, 0, 150)"}).ToArray)
        Assert.Equal({"000000000002"}, Shown(OpenPlugIn(db)))
    End Sub

    <Fact>
    Public Sub SearchLikeExactNumericAndWithoutRoom()
        Dim p As IVMMain = OpenSample()
        ' Plain text matches inside a value: "tor" finds Monitor and nothing else in the sample.
        p.txtFilter.Text = "tor"
        Assert.Equal({"000000000003"}, Shown(p))
        ' After one click of mnuOpLike the text must match a whole value, so "Monitor" still finds
        ' item 3 but "Moni" finds nothing and the count drops to 0.
        p.mnuOpLike.PerformClick()
        p.txtFilter.Text = "Monitor"
        Assert.Equal({"000000000003"}, Shown(p))
        p.txtFilter.Text = "Moni"
        Assert.Empty(Shown(p))
        Assert.Equal("Anzahl: 0", p.lblFilter.Text)
        ' The second click leaves that mode; "12,5", with its German decimal comma, finds item 2
        ' by its AWERT of 12.5.
        p.mnuOpLike.PerformClick()
        p.txtFilter.Text = "12,5"
        Assert.Equal({"000000000002"}, Shown(p))
        p.txtFilter.Text = ""
        ' chkRaumZuw keeps only the items without a room, item 2 with an empty IXFMS_RKVID and
        ' item 3 with NULL, and the text filter then narrows within them.
        p.chkRaumZuw.Checked = True
        Assert.Equal({"000000000002", "000000000003"}, Shown(p))
        p.txtFilter.Text = "Drucker"
        Assert.Equal({"000000000002"}, Shown(p))
        Assert.Equal("Anzahl: 1", p.lblFilter.Text)
    End Sub

    <Fact>
    Public Sub DateAndLocationFilters()
        Dim p As IVMMain = OpenSample()
        p.dtpFilterVon.Value = New Date(2019, 1, 1)
        p.dtpFilterBis.Value = New Date(2020, 12, 31)
        ' In the 2019–2020 range, value 1 admits only item 1, as its Aktivierungsdatum 20190115
        ' would, while values 2 and 3 admit items 1 and 2; the placeholder '00000000' and NULL
        ' dates never match.
        p.cmbFilter.SelectedValue = "1"
        Assert.Equal({"000000000001"}, Shown(p))
        p.cmbFilter.SelectedValue = "2"
        Assert.Equal({"000000000001", "000000000002"}, Shown(p))
        p.cmbFilter.SelectedValue = "3"
        Assert.Equal({"000000000001", "000000000002"}, Shown(p))
        ' Ending the range at 2019-12-31 drops item 2, whose Zuweisungsdatum and VONDAT both fall
        ' in 2020.
        p.dtpFilterBis.Value = New Date(2019, 12, 31)
        Assert.Equal({"000000000001"}, Shown(p))
        ' With value -1 the date range no longer applies (item 3 is from 2021), and site
        ' 1000000001, Rathaus, holds items 1 and 3.
        p.cmbFilter.SelectedValue = "-1"
        p.cmbStandort.SelectedValue = "1000000001"
        Assert.Equal({"000000000001", "000000000003"}, Shown(p))
        p.txtFilter.Text = "Schreib"
        Raise(p.picFilter, "OnClick", EventArgs.Empty)
        Assert.Equal({"000000000001"}, Shown(p))
    End Sub

    <Fact>
    Public Sub TickRowsAllNoneInvertAndByClick()
        Dim p As IVMMain = OpenSample()
        ' With nothing ticked, inverting ticks all three rows, so the select-all after it changes
        ' nothing.
        p.mnuInvert.PerformClick()
        Assert.Equal({"True", "True", "True"}, Shown(p, "SELECTED"))
        p.mnuSelectAll.PerformClick()
        Assert.Equal({"True", "True", "True"}, Shown(p, "SELECTED"))
        p.mnuDeselectAll.PerformClick()
        Assert.Equal({"False", "False", "False"}, Shown(p, "SELECTED"))
        ' A click in the tick column of grid row 1 ticks only item 2, and inverting then flips
        ' each row.
        Raise(p.dgInv, "OnCellClick", New DataGridViewCellEventArgs(p.colSelected.Index, 1))
        Assert.Equal({"False", "True", "False"}, Shown(p, "SELECTED"))
        p.mnuInvert.PerformClick()
        Assert.Equal({"True", "False", "True"}, Shown(p, "SELECTED"))
    End Sub

    <Fact>
    Public Sub CutAboveAndBelowAndUndo()
        Dim p As IVMMain = OpenSample()
        ' Row 1 (item 2) is made current; mnuFirstLine drops the rows above it and mnuLastLine the
        ' rows below, leaving only item 2.
        p.dgInv.CurrentCell = p.dgInv.Rows(1).Cells(1)
        p.mnuFirstLine.PerformClick()
        Assert.Equal({"000000000002", "000000000003"}, Shown(p))
        p.mnuLastLine.PerformClick()
        Assert.Equal({"000000000002"}, Shown(p))
        ' Undoing the cuts shows a message box, and even when it is answered No, all three rows
        ' come back.
        Answer(Sub() p.mnuUncutLines.PerformClick(), DialogResult.No)
        Assert.Equal({"000000000001", "000000000002", "000000000003"}, Shown(p))
    End Sub

    <Fact>
    Public Sub HelpFromTheHeaderShowsTheTopic()
        Dim p As IVMMain = OpenSample()
        Dim header As ISH.PlugInLib.ucHeader = p.panTop.Controls.OfType(Of ISH.PlugInLib.ucHeader).Single
        ' Answer returns the texts of the message boxes the click opens, so the help topic's
        ' address arrives as the only such text.
        Dim texts As List(Of String) = Answer(Sub() header.cmdHelp.PerformClick(), DialogResult.OK)
        Assert.Equal({"ms-its:hilfesystem.chm::/Buechermanagement.chm::/Buechermanagement.htm#BuchUeberschrift"}, texts)
    End Sub

End Class
