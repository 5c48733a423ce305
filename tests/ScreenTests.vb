<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

' One test for each task of the screen, through its own controls.
Public Class ScreenTests
    ''' <summary>
    ''' Expected values come from the test appSettings and branch table: two branches with the first
    ''' one checked, three locations with none checked, and stock type Good.
    ''' </summary>
    <Fact>
    Public Sub StartOpensScreenWithSession()
        Dim frm As WMSViewSmry = OpenScreen()
        Assert.Equal("WMS Stock Summary @ Demo Trading (ADMIN) Rel. 1.0.0.0", frm.Text)
        Assert.Equal(Today, frm.calcdate.Value.Date)
        Assert.Equal({"1 - MAIN", "12 - NORTH"}, frm.BranchList.Items.Cast(Of String).ToArray)
        Assert.Equal({0}, frm.BranchList.CheckedIndices.Cast(Of Integer).ToArray)
        Assert.True(frm.BranchList.Visible)
        Assert.Equal({"20 - North Bay", "10 - Rack A", "11 - Rack B"}, frm.LocaList.Items.Cast(Of String).ToArray)
        Assert.Empty(frm.LocaList.CheckedItems)
        Assert.Equal("Good", frm.stocktypedesc.Text)
        ' Available is checked instead of Visible because a ToolStripItem reports Visible as false
        ' while its strip is not shown. Available tells whether the item is meant to show.
        Assert.True(frm.cmdPrnt.Available)
        Assert.True(frm.ExportToolStripMenuItem.Available)
        frm.Close()
    End Sub

    <Fact>
    Public Sub ShowFillsGridAndTotal()
        Dim frm As WMSViewSmry = OpenScreen()
        frm.cmdShowReport.PerformClick()
        ' Each row reads item:balance:hold:release:balance-hold. For I003, the balance hold of 12
        ' is the hold of 20 less the release of 8.
        Assert.Equal({"I001:85:0:0:0", "I002:0:0:0:0", "I003:20:20:8:12"}, GridRows(frm, "itemcode", "qty", "holdqty", "releaseqty", "balanceholdqty"))
        Assert.Equal({"ItemCode", "Item Description", "Brand", "pkngunit", "Bal-Qty", "Hold-Qty", "Release-Qty", "Balance-Hold-Qty"}, frm.DataGridView1.Columns.Cast(Of DataGridViewColumn).Select(Function(c) c.HeaderText).ToArray)
        ' The total is the sum of the balances: 85 + 0 + 20 = 105.
        Assert.Equal(105D, CDec(frm.tbalqty.Text))
        Assert.True(frm.cmdPrnt.Enabled)
        frm.Close()
    End Sub

    <Fact>
    Public Sub PrintShowsReportOfGrid()
        Dim frm As WMSViewSmry = OpenScreen()
        ' While the grid is still empty, printing stops at this message instead of opening the
        ' report.
        Assert.Equal("Data not exist for selected criteria", Dialog(Sub() frm.cmdPrnt.PerformClick()))
        frm.cmdShowReport.PerformClick()
        Dim html As String = Nothing
        Dialog(Sub() frm.cmdPrnt.PerformClick(), Sub(f)
                                                     Assert.IsType(Of ShowHTMLRpt)(f)
                                                     ' The report's HTML is read from the private
                                                     ' ConvertToHtmlFile by reflection while the report
                                                     ' form is open. That form is then closed so the
                                                     ' click can finish.
                                                     html = frm.GetType.GetMethod("ConvertToHtmlFile", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(frm, Nothing)
                                                     f.Close()
                                                 End Sub)
        ' The company's print name appears in capitals and the date in dd/MMM/yyyy form. The total
        ' cell holds the same text as tbalqty.
        For Each part In {"DEMO TRADING LLC", "WMS Stock Summary", "As On Dated : " & Format(Today, "dd/MMM/yyyy"), ">I001<", ">Bolt<", ">I002<", ">I003<", "Total : ", ">" & frm.tbalqty.Text & "<"}
            Assert.Contains(part, html)
        Next
        frm.Close()
    End Sub

    <Fact>
    Public Sub ItemLookupPutsPickedCode()
        Dim frm As WMSViewSmry = OpenScreen()
        ' The typed prefix does not narrow the list: all three items are offered.
        frm.itemcdfm.Text = "I0"
        Dim listed As String() = Nothing
        Dialog(Sub() frm.h_itemcdfm.PerformClick(), Sub(f) listed = Pick(f, "itemcode", "I002"))
        Assert.Equal({"I001", "I002", "I003"}, listed)
        Assert.Equal("I002", frm.itemcdfm.Text)
        ' Opening the lookup again and closing it without a pick returns its title and keeps the
        ' earlier code.
        Assert.Equal("Items", Dialog(Sub() frm.h_itemcdfm.PerformClick()))
        Assert.Equal("I002", frm.itemcdfm.Text)
        frm.Close()
    End Sub

    <Fact>
    Public Sub BrandLookupPutsPickedCode()
        Dim frm As WMSViewSmry = OpenScreen()
        Dim listed As String() = Nothing
        Dialog(Sub() frm.h_brandcdfm.PerformClick(), Sub(f) listed = Pick(f, "brandcode", "B2"))
        Assert.Equal({"B1", "B2"}, listed)
        Assert.Equal("B2", frm.brandcdfm.Text)
        frm.Close()
    End Sub

    ' Picks the row whose col is code with Enter, and returns the listed values of col.
    Private Function Pick(ByVal f As Form, ByVal col As String, ByVal code As String) As String()
        ' Assumes the opened form is a HelpList. A code that is not listed gives index -1, and
        ' Rows then throws.
        Dim grid As DataGridView = CType(f, HelpList).DataGridView1
        Dim listed = grid.Rows.Cast(Of DataGridViewRow).Select(Function(r) CStr(r.Cells(col).Value)).ToArray
        ' Moving the current cell to the row makes Enter pick that row, since HelpList acts on
        ' CurrentRow.
        grid.CurrentCell = grid.Rows(Array.IndexOf(listed, code)).Cells(0)
        PressKey(grid, Keys.Enter)
        Return listed
    End Function

    <Fact>
    Public Sub DoubleClickOpensStockLedger()
        Dim frm As WMSViewSmry = OpenScreen()
        frm.cmdShowReport.PerformClick()
        Dim moves As String() = Nothing
        ' Column 1, row 0 is a cell of the first row, I001. Each move reads vochno:brancode:qty,
        ' with qty already signed by the ledger query.
        Dim title As String = Dialog(Sub() DoubleClickCell(frm.DataGridView1, 1, 0), Sub(f)
                                                                                           moves = CType(f, HelpList).DataGridView1.Rows.Cast(Of DataGridViewRow).Select(Function(r) String.Join(":", r.Cells("vochno").Value, r.Cells("brancode").Value, Val(r.Cells("qty").Value))).ToArray
                                                                                           f.Close()
                                                                                       End Sub)
        Assert.Equal("WMS Stock Ledger : I001", title)
        ' The ledger includes move 2001 of branch 12, even though only the first branch was
        ' checked for Show.
        Assert.Equal({"1001:1:100", "2001:12:40", "1002:1:-30", "1003:1:15", "1004:1:5"}, moves)
        ' Row -1 is the column header. A double-click there opens no form, so Dialog returns
        ' Nothing.
        Assert.Null(Dialog(Sub() DoubleClickCell(frm.DataGridView1, 1, -1)))
        frm.Close()
    End Sub

    <Fact>
    Public Sub BranchButtonsCheckAllOrLoginBranch()
        Dim frm As WMSViewSmry = OpenScreen()
        frm.BranAll.PerformClick()
        Assert.Equal({0, 1}, frm.BranchList.CheckedIndices.Cast(Of Integer).ToArray)
        ' BranDefault returns to the first branch alone, whatever was checked before.
        frm.BranDefault.PerformClick()
        Assert.Equal({0}, frm.BranchList.CheckedIndices.Cast(Of Integer).ToArray)
        frm.Close()
    End Sub

    <Fact>
    Public Sub LocationButtonsCheckAllOrNone()
        Dim frm As WMSViewSmry = OpenScreen()
        ' LocaAll checks all three locations, and LocaNone clears them again.
        frm.LocaAll.PerformClick()
        Assert.Equal(3, frm.LocaList.CheckedItems.Count)
        frm.LocaNone.PerformClick()
        Assert.Empty(frm.LocaList.CheckedItems)
        frm.Close()
    End Sub

    ' Mono's SendKeys drops the Tab that moves the focus, so this checks that the screen takes
    ' Enter in its editors and leaves it to other controls.
    <Fact>
    Public Sub EnterInEditorsIsTakenForTab()
        Dim frm As WMSViewSmry = OpenScreen()
        ' PressKey returns the result of PreProcessMessage, so True means the screen consumed
        ' Enter before the control saw it.
        For Each editor As Control In {frm.itemcdfm, frm.stocktypedesc, frm.calcdate}
            editor.Focus()
            Assert.True(PressKey(editor, Keys.Enter))
        Next
        frm.ShowZeroStock.Focus()
        ' The check box is not an editor, so its Enter passes through untaken.
        Assert.False(PressKey(frm.ShowZeroStock, Keys.Enter))
        frm.Close()
    End Sub

    <Fact>
    Public Sub ExportWritesReportToNamedFile()
        Dim frm As WMSViewSmry = OpenScreen()
        frm.cmdShowReport.PerformClick()
        ' A fresh temp name keeps runs from colliding, and the file is deleted after reading.
        Dim path As String = IO.Path.Combine(IO.Path.GetTempPath, Guid.NewGuid.ToString & ".xls")
        Dialog(Sub() frm.ExportToolStripMenuItem.PerformClick(), Sub(f)
                                                                             ' In the save dialog, the focused combo box takes
                                                                             ' the file name and the Save button writes it.
                                                                             Dim boxes = f.Controls.OfType(Of ComboBox)()
                                                                             boxes.First(Function(c) c.Focused).Text = path
                                                                             f.Controls.OfType(Of Button).First(Function(b) b.Text = "Save").PerformClick()
                                                                         End Sub)
        ' The sheet is read as plain text and holds HTML cells, as the >I001< checks show.
        Dim sheet As String = IO.File.ReadAllText(path)
        IO.File.Delete(path)
        For Each part In {">I001<", ">I002<", ">I003<", "Total : ", ">" & frm.tbalqty.Text & "<"}
            Assert.Contains(part, sheet)
        Next
        frm.Close()
    End Sub

    <Fact>
    Public Sub CloseButtonAndMenusCloseScreen()
        ' Each closer gets a fresh screen, since closing disposes the previous one.
        Dim closers As Func(Of WMSViewSmry, ToolStripItem)() = {Function(f) f.cmdExt, Function(f) f.ExitToolStripMenuItem, Function(f) f.ExitToolStripMenuItem2}
        For Each closer In closers
            Dim frm As WMSViewSmry = OpenScreen()
            closer(frm).PerformClick()
            ' A form shown with Show is disposed by Close, so IsDisposed proves the screen closed.
            Assert.True(frm.IsDisposed)
        Next
    End Sub
End Class
