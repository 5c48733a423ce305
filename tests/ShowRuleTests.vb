' The rules that Load and Show rest on, through the screen's own controls.
Public Class ShowRuleTests
    <Fact>
    Public Sub LoadHidesWhatAccessAndOneBranchLeaveOut()
        ' adjust runs after SetSession and before the screen is built, so Load sees this access
        ' string and a one-row branch table.
        Dim frm As WMSViewSmry = OpenScreen(Sub()
                                                sAccess = "1110101"
                                                dtbranches = dtbranches.Select("brancode = 1").CopyToDataTable
                                                ' snoofbranches is kept in step by hand, because the
                                                ' start counts the branch table only once.
                                                snoofbranches = 1
                                            End Sub)
        Assert.False(frm.cmdPrnt.Available)
        Assert.False(frm.ExportToolStripMenuItem.Available)
        ' With one branch, the list and BranAll are hidden, yet that branch stays checked.
        Assert.False(frm.BranchList.Visible)
        Assert.False(frm.BranAll.Visible)
        Assert.Equal({0}, frm.BranchList.CheckedIndices.Cast(Of Integer).ToArray)
        frm.Close()
    End Sub

    <Fact>
    Public Sub FiltersNarrowTheBalances()
        Dim frm As WMSViewSmry = OpenScreen()
        frm.itemcdfm.Text = "I001"
        frm.cmdShowReport.PerformClick()
        ' Each filter is set alone and cleared before the next, so each expected list reflects one
        ' filter.
        Assert.Equal({"I001:85"}, GridRows(frm, "itemcode", "qty"))
        frm.itemcdfm.Text = ""
        frm.brandcdfm.Text = "B2"
        frm.cmdShowReport.PerformClick()
        Assert.Equal({"I002:0"}, GridRows(frm, "itemcode", "qty"))
        frm.brandcdfm.Text = ""
        frm.BranchList.SetItemChecked(1, True)
        frm.cmdShowReport.PerformClick()
        ' Adding branch 12 raises I001 from 85 to 125, the 40 of its move 2001 in the ledger.
        Assert.Equal({"I001:125", "I002:0", "I003:20"}, GridRows(frm, "itemcode", "qty"))
        frm.BranchList.SetItemChecked(1, False)
        frm.LocaList.SetItemChecked(1, True)
        frm.cmdShowReport.PerformClick()
        ' Location index 1, "10 - Rack A", leaves I001 at 70.
        Assert.Equal({"I001:70", "I002:0", "I003:20"}, GridRows(frm, "itemcode", "qty"))
        frm.LocaList.SetItemChecked(1, False)
        frm.stocktypedesc.SelectedIndex = 1
        frm.cmdShowReport.PerformClick()
        Assert.Equal({"I001:5:0", "I002:0:0", "I003:0:0"}, GridRows(frm, "itemcode", "qty", "releaseqty"))
        frm.stocktypedesc.SelectedIndex = 0
        frm.ShowZeroStock.Checked = False
        frm.cmdShowReport.PerformClick()
        ' With zero stock hidden, I002 at 0 drops out of the grid.
        Assert.Equal({"I001:85", "I003:20"}, GridRows(frm, "itemcode", "qty"))
        frm.itemcdfm.Text = "I999"
        frm.cmdShowReport.PerformClick()
        Assert.Empty(GridRows(frm, "itemcode"))
        ' An empty result disables printing again.
        Assert.False(frm.cmdPrnt.Enabled)
        frm.Close()
    End Sub

    <Fact>
    Public Sub ShowRefusesNoBranchAndDatesBeyondTheLimit()
        ' With a limit of 30 days, a date 31 days back is refused and moved to Today less 30, and
        ' the grid stays unbound. The next click passes without a message and fills three rows.
        Dim frm As WMSViewSmry = OpenScreen(Sub() sReportLimitDays = 30)
        frm.BranchList.SetItemChecked(0, False)
        Assert.Equal("Invalid Branch Selection!", Dialog(Sub() frm.cmdShowReport.PerformClick()))
        Assert.Null(frm.DataGridView1.DataSource)
        frm.BranchList.SetItemChecked(0, True)
        frm.calcdate.Value = Today.AddDays(-31)
        Assert.Equal("Please dont use date beyond { " & Format(Today.AddDays(-30), "dd/MMM/yyyy") & " } ", Dialog(Sub() frm.cmdShowReport.PerformClick()))
        Assert.Equal(Today.AddDays(-30), frm.calcdate.Value.Date)
        Assert.Null(frm.DataGridView1.DataSource)
        Assert.Null(Dialog(Sub() frm.cmdShowReport.PerformClick()))
        Assert.Equal(3, frm.DataGridView1.RowCount)
        frm.Close()
    End Sub

    <Fact>
    Public Sub DateSavedByShowIsReadOnLoad()
        Dim frm As WMSViewSmry = OpenScreen()
        ' Show writes the date as yyyy-MM-dd to parameters\calcdate.txt under the start folder.
        frm.calcdate.Value = New Date(2026, 3, 1)
        frm.cmdShowReport.PerformClick()
        frm.Close()
        Assert.Equal("2026-03-01", IO.File.ReadAllText(IO.Path.Combine(sStartupPath, "parameters", "calcdate.txt")))
        ' The next screen is made directly, because OpenScreen deletes the saved file before
        ' opening.
        Dim frmNext As New WMSViewSmry
        frmNext.Show()
        Assert.Equal(New Date(2026, 3, 1), frmNext.calcdate.Value.Date)
        frmNext.Close()
    End Sub
End Class
