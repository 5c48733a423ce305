' Builds a warehouse stock summary as on a chosen date for the checked branches, the checked
' locations, one stock type and an optional item code and brand. The summary is shown in a grid
' and can be turned into an HTML report for print preview or for saving as an .xls file. Load
' fills the branch and location check lists and the stock-type combo, and restores the last used
' date from a parameters file. Show Report saves that date, checks the filters and runs one
' three-part union query. It keeps the result in dtTable and the quantity total in tbalqty. Print
' and Export both read the grid and tbalqty through ConvertToHtmlFile, so they always reflect the
' last Show Report run.
Imports System
Imports System.Data
Imports System.Data.SqlClient
Imports System.Text
Imports Microsoft.Win32

Public Class WMSViewSmry
    ''' <summary>
    ''' Reset to VariantType.Empty at the start of Show Report and Print and then compared with
    ''' zero; a positive value would stop either run.
    ''' </summary>
    Dim misErrors As VariantType
    ''' <summary>
    ''' Holds the SQL of the last Show Report click; it is rebuilt from an empty start on every
    ''' click.
    ''' </summary>
    Dim mQuery As String
    ''' <summary>
    ''' Set in Load from characters of sAccess; a flag is True only when its character is "1", and a
    ''' shorter string leaves the later flags False because Mid$ past the end returns an empty
    ''' string.
    ''' </summary>
    Dim AlowAdd, AlowEdt, AlowDel, AlowPrnt As Boolean
    ''' <summary>
    ''' Result of the last Show Report query; the grid binds to its DefaultView and the total box is
    ''' computed from it.
    ''' </summary>
    Dim dtTable As DataTable
    Dim AlowExport As Boolean
    Dim AlowEmail As Boolean

    ''' <summary>
    ''' Turns Enter into Tab for text boxes, combo boxes and date pickers, so Enter walks through
    ''' the filter fields; returning True stops the Enter being processed further. The match is on
    ''' the exact runtime type name, so a control of a derived type with another name gets normal
    ''' Enter handling.
    ''' </summary>
    Protected Overrides Function ProcessCmdKey(ByRef msg As Message, ByVal keyData As Keys) As Boolean
        ' The key is read from WParam, which carries the bare key code, so Shift+Enter or
        ' Ctrl+Enter is treated as Enter here as well.
        Dim Ckey As Keys = msg.WParam.ToInt32
        Select Case Ckey
            Case Keys.Enter
                Select Case Me.ActiveControl.GetType.Name.Trim.ToUpper
                    Case "TextBox".ToUpper
                        SendKeys.Send("{tab}")
                        Return True
                    Case "ComboBox".ToUpper
                        SendKeys.Send("{tab}")
                        Return True
                    Case "DateTimePicker".ToUpper
                        SendKeys.Send("{tab}")
                        Return True
                    Case Else
                        Return MyBase.ProcessCmdKey(msg, keyData)
                End Select
            Case Else
                Return MyBase.ProcessCmdKey(msg, keyData)
        End Select
    End Function

    ''' <summary>
    ''' Order matters: permissions and the saved date are set before the lists are filled, and the
    ''' stock types are bound last so a default stock type is already selected when the user first
    ''' clicks Show Report.
    ''' </summary>
    Private Sub WMSViewSmry_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim dtBranchTable As DataTable
        Dim dtLocaTable As DataTable
        Dim mVersion As String = ""
        ' The version comes from a file named after this assembly plus ".dll" in sComponentPath;
        ' if that file is absent, mVersion stays empty and the caption ends in "Rel. ".
        Dim InstalledFilePath As String = Me.GetType.Assembly.GetName.Name
        Dim sFile As Object
        Dim si As Integer
        InstalledFilePath = InstalledFilePath + ".dll"
        If System.IO.File.Exists(sComponentPath + "\" + InstalledFilePath) Then
            sFile = FileVersionInfo.GetVersionInfo(sComponentPath + "\" + InstalledFilePath)
            mVersion = sFile.FileVersion.ToString
        End If
        Me.Text = sMenudesc + " @ " + sCompName + " (" + sUserId + ") Rel. " + mVersion
        ' Example: sAccess "1101011" gives add, edit, print, export and email True and delete
        ' False; character 5 is never read here.
        AlowAdd = Mid$(sAccess, 1, 1) = "1"
        AlowEdt = Mid$(sAccess, 2, 1) = "1"
        AlowDel = Mid$(sAccess, 3, 1) = "1"
        AlowPrnt = Mid$(sAccess, 4, 1) = "1"
        AlowExport = Mid$(sAccess, 6, 1) = "1"
        AlowEmail = Mid$(sAccess, 7, 1) = "1"
        cmdPrnt.Visible = AlowPrnt
        ExportToolStripMenuItem.Visible = AlowExport
        ' Print starts enabled even before any data; Show Report later sets it by row count, and
        ' visibility still follows AlowPrnt.
        cmdPrnt.Enabled = True

        ' A missing file or a failed read is ignored, so mcalcdate keeps whatever value it already
        ' held.
        On Error Resume Next
        If System.IO.File.Exists(sStartupPath + "\parameters\" & "calcdate.txt") Then
            mcalcdate = System.IO.File.ReadAllText(sStartupPath + "\parameters\" & "calcdate.txt")
        End If
        On Error GoTo 0
        calcdate.Value = mcalcdate
        calcdate.Format = DateTimePickerFormat.Custom
        calcdate.CustomFormat = sDTDefaultFMT
        calcdate.Value = mcalcdate
        BranchList.Enabled = True
        BranchList.Items.Clear()
        ' Items are added in row order to a cleared list, so index si is both the row and the list
        ' position; this is why SetItemCheckState(si) checks the current branch.
        dtBranchTable = dtbranches
        For si = 0 To dtBranchTable.Rows.Count - 1
            BranchList.Items.Add(dtBranchTable.Rows(si).Item("brancode") & " - " & dtBranchTable.Rows(si).Item("brandesc"))
            If dtBranchTable.Rows(si).Item("brancode") = sBranCode Then
                BranchList.SetItemCheckState(si, CheckState.Checked)
            End If
        Next
        ' With one branch the branch controls are hidden, but that branch stays checked and still
        ' feeds the branch filter.
        BranchList.Visible = snoofbranches > 1
        BranAll.Visible = snoofbranches > 1
        BranDefault.Visible = snoofbranches > 1

        ' Only non-cancelled locations (iscancel null or not above zero) are listed, sorted by
        ' description; none starts checked, and with none checked the query has no location
        ' filter.
        dtLocaTable = getdataseq(dsnCompType, dsnCompStr, "select * from icloca where isnull(iscancel,0)<=0 order by locadesc")
        LocaList.Enabled = True
        LocaList.Items.Clear()
        For si = 0 To dtLocaTable.Rows.Count - 1
            LocaList.Items.Add(dtLocaTable.Rows(si).Item("locacode") & " - " & dtLocaTable.Rows(si).Item("locadesc"))
        Next
        LocaList.Visible = True
        LocaAll.Visible = True
        LocaNone.Visible = True

        Call BindStockTypes()
    End Sub
    ''' <summary>
    ''' Binds the stock-type combo to icstocktypes, showing the description and keeping the code as
    ''' value. Setting SelectedIndex to -1 clears the selection first, then the first row is picked
    ''' when rows exist. With an empty table the combo text stays blank and Show Report adds no
    ''' stock-type filter.
    ''' </summary>
    Private Sub BindStockTypes()
        Dim dtTable As DataTable

        dtTable = getdata(dsnCompType, dsnCompStr, "select * from icstocktypes order by stocktypecode ")
        stocktypedesc.DisplayMember = "stocktypedesc"
        stocktypedesc.ValueMember = "stocktypecode"
        stocktypedesc.DataSource = dtTable.DefaultView
        stocktypedesc.SelectedIndex = -1
        If dtTable.Rows.Count > 0 Then
            stocktypedesc.SelectedIndex = 0
        End If
    End Sub

    ''' <summary>
    ''' The lookup result replaces the item code text; the F2 key in the box below does the same.
    ''' </summary>
    Private Sub h_itemcdfm_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles h_itemcdfm.Click
        itemcdfm.Text = HelpShow("itemcode", Me.Name, itemcdfm.Text, "itemcode", sBranCode, "")
        itemcdfm.Focus()
    End Sub
    Private Sub itemcdfm_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles itemcdfm.KeyDown
        If e.KeyCode = Keys.F2 Then
            itemcdfm.Text = HelpShow("itemcode", Me.Name, itemcdfm.Text, "itemcode", sBranCode, "")
            itemcdfm.Focus()
        End If
    End Sub

    ''' <summary>
    ''' Brand lookup works like the item lookup, by button or F2, filling brandcdfm with the chosen
    ''' brand code.
    ''' </summary>
    Private Sub h_brandcdfm_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles h_brandcdfm.Click
        brandcdfm.Text = HelpShow("itembrand", Me.Name, brandcdfm.Text, "brandcode", sBranCode, "")
        brandcdfm.Focus()
    End Sub
    Private Sub brandcdfm_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles brandcdfm.KeyDown
        If e.KeyCode = Keys.F2 Then
            brandcdfm.Text = HelpShow("itembrand", Me.Name, brandcdfm.Text, "brandcode", sBranCode, "")
            brandcdfm.Focus()
        End If
    End Sub
    ''' <summary>
    ''' Validates the filters, builds the union query, binds the result and sets the total. The
    ''' branch and location lists are read from the check boxes at click time, and a run stopped by
    ''' a check leaves the earlier grid unchanged.
    ''' </summary>
    Private Sub cmdShowReport_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdShowReport.Click
        Dim mlocas As String
        Dim strBr() As String
        Dim sStr As String
        Dim sobj, sobj1 As Object
        Dim irow As Integer

        ' The date is written before the limit check, so even a refused date is saved and reloaded
        ' by Load next time; a write failure is ignored.
        mcalcdate = calcdate.Value
        On Error Resume Next
        System.IO.File.WriteAllText(sStartupPath + "\parameters\" & "calcdate.txt", Format(mcalcdate, sDtQuery))
        On Error GoTo 0

        ' A limit of 0 means no limit. With a limit of 30, a date 30 days back is allowed and an
        ' older one is refused. The date is then reset to today minus 30 and the run stops.
        If sReportLimitDays <> 0 Then
            ' Counts whole days from the chosen date to now; a future date gives a negative count
            ' and always passes.
            irow = DateDiff(DateInterval.Day, mcalcdate, Now())
            If irow > sReportLimitDays Then
                mcalcdate = (Now()).AddDays(sReportLimitDays * -1)
                calcdate.Value = mcalcdate
                MsgBox("Please dont use date beyond { " & Format(mcalcdate, sDTDefaultFMT) & " } ")
                calcdate.Value = mcalcdate
                Exit Sub
            End If
        End If


        ' sbranlist is shared beyond this method and is rebuilt here. Each checked item gives its
        ' text before the first hyphen. Example: "1 - HEAD OFFICE" and "3 - STORE" give "1 ,3 ",
        ' which the query places unquoted inside in(...).
        sbranlist = ""
        For Each sobj1 In BranchList.CheckedItems
            If Len(Trim(sbranlist)) <> 0 Then
                sbranlist = sbranlist & ","
            End If
            sStr = UCase(sobj1.ToString)
            strBr = sStr.Split(New [Char]() {"-"c}, StringSplitOptions.RemoveEmptyEntries)
            For Each sobj In strBr
                sbranlist = sbranlist & sobj
                ' Exit For keeps only the first piece of the split, the branch code.
                Exit For
            Next
        Next
        ' At least one branch must be checked; the location list may be empty.
        If Not (Len(Trim(sbranlist)) > 0) Then
            MsgBox("Invalid Branch Selection!")
            Exit Sub
        End If

        ' Locations are collected the same way as branches, and an empty list means no location
        ' filter.
        mlocas = ""
        For Each sobj1 In LocaList.CheckedItems
            If Len(Trim(mlocas)) <> 0 Then
                mlocas = mlocas & ","
            End If
            sStr = UCase(sobj1.ToString)
            strBr = sStr.Split(New [Char]() {"-"c}, StringSplitOptions.RemoveEmptyEntries)
            For Each sobj In strBr
                mlocas = mlocas & sobj
                Exit For
            Next
        Next
        misErrors = VariantType.Empty
        If misErrors > 0 Then
            Exit Sub
        End If

        Me.Cursor = Cursors.WaitCursor

        ' The outer query adds the three inner parts per item. BalanceHoldQty is hold minus
        ' release, for example hold 20 and release 5 give 15.
        mQuery = "select dt.ItemCode,dt.ItemDesc,dt.BrandDesc,dt.PkngUnit,sum(isnull(dt.qty,0)) as Qty,"
        mQuery = mQuery & "sum(isnull(dt.HoldQty,0)) as HoldQty,sum(isnull(dt.ReleaseQty,0)) as ReleaseQty,sum(isnull(dt.HoldQty,0)-isnull(dt.ReleaseQty,0)) as BalanceHoldQty "
        mQuery = mQuery & "from ("

        ' Part one gives a zero row for every active item in the master, so items with no movement
        ' can appear when zero stock is shown. The zero literals set the decimal type of the union
        ' columns. No branch or date filter applies here.
        mQuery = mQuery & "select c.itemcode,c.itemdesc,e.branddesc,c.pkngunit,0000000000000.0000 as qty,0000000000.0000 as HoldQty,0000000000.0000 as ReleaseQty "
        mQuery = mQuery & "from icitems" & sYearTag & " c "
        mQuery = mQuery & "left join icitembrands e on e.brandcode=c.brandcode "
        mQuery = mQuery & "where (c.iscancel is null or c.iscancel<=0) "
        If Len(Trim(itemcdfm.Text)) > 0 Then
            ' A between with the same value at both ends is an exact match; single quotes are
            ' doubled before the value goes into the SQL.
            mQuery = mQuery & "and (c.itemcode between '" & Replace(Trim(itemcdfm.Text), "'", "''") & "' and '" & Replace(Trim(itemcdfm.Text), "'", "''") & "') "
        End If
        If Not (Len(Trim(brandcdfm.Text)) = 0) Then
            mQuery = mQuery & "and (c.brandcode between '" & Replace(brandcdfm.Text, "'", "''") & "' and '" & Replace(brandcdfm.Text, "'", "''") & "') "
        End If

        mQuery = mQuery & "union all "
        ' Part two adds every stock movement except WMSOTW up to the date. Quantity is signed by
        ' drcrsign, so qty 10 with drcrsign -1 lowers the balance by 10. Hold quantity is summed
        ' and release is zero.
        mQuery = mQuery & "select a.itemcode,c.itemdesc,e.branddesc,c.pkngunit,sum(isnull(a.qty,0)*isnull(a.drcrsign,0)) as qty,sum(isnull(a.holdqty,0)) as holdqty,0000000000.0000 as ReleaseQty "
        mQuery = mQuery & "from wmstran" & sYearTag & " a "
        mQuery = mQuery & "left join icloca" & sYearTag & " b on b.brancode=a.brancode and b.locacode=a.locacode "
        mQuery = mQuery & "left join icitems" & sYearTag & " c on c.itemcode=a.itemcode "
        mQuery = mQuery & "left join icitemctrl" & sYearTag & " d on d.ctrlcode=c.ctrlcode "
        mQuery = mQuery & "left join icitembrands e on e.brandcode=c.brandcode "
        mQuery = mQuery & "where (a.iscancel is null or a.iscancel<=0) and a.stcktran>=1 and a.vochtype<>'WMSOTW' "
        If Len(Trim(itemcdfm.Text)) > 0 Then
            mQuery = mQuery & "and (a.itemcode between '" & Replace(Trim(itemcdfm.Text), "'", "''") & "' and '" & Replace(Trim(itemcdfm.Text), "'", "''") & "') "
        End If
        If Not (Len(Trim(brandcdfm.Text)) = 0) Then
            mQuery = mQuery & "and (c.brandcode between '" & Replace(brandcdfm.Text, "'", "''") & "' and '" & Replace(brandcdfm.Text, "'", "''") & "') "
        End If
        ' The date is compared as text formatted with sDtQuery, so the whole as-on day is included
        ' only as far as that format allows.
        mQuery = mQuery & "and a.vochdate<='" & Format(mcalcdate, sDtQuery) & "' "
        If Len(Trim(sbranlist)) > 0 Then
            mQuery = mQuery & "and a.brancode in(" & sbranlist & ") "
        End If
        If Len(Trim(mlocas)) > 0 Then
            mQuery = mQuery & "and a.locacode in(" & mlocas & ") "
        End If
        ' The stock-type filter is added only when the combo shows text and its value is not
        ' DBNull; Val makes the value a number in the SQL.
        If Len(Trim(stocktypedesc.Text)) > 0 Then
            If IsDBNull(stocktypedesc.SelectedValue) Then
            Else
                mQuery = mQuery & "and a.stocktypecode=" & Val(stocktypedesc.SelectedValue) & " "
            End If
        End If
        mQuery = mQuery & "group by a.itemcode,c.itemdesc,e.branddesc,c.pkngunit "

        mQuery = mQuery & "union all "
        ' Part three takes WMSOTW movements grouped per voucher. The subquery sums WMSREL release
        ' quantities whose glmast refvochno points to that voucher, so each voucher gets its own
        ' release total.
        mQuery = mQuery & "select a.itemcode,c.itemdesc,e.branddesc,c.pkngunit,sum(isnull(a.qty,0)*isnull(a.drcrsign,0)) as qty,sum(isnull(a.holdqty,0)) as holdqty,"
        mQuery = mQuery & "(select sum(isnull(z.releaseqty,0)) ReleaseQty from (wmstran z "
        mQuery = mQuery & "left join glmast y on y.brancode=z.brancode and y.vochtype=z.vochtype and y.vochno=z.vochno) "
        mQuery = mQuery & "where (z.iscancel is null or z.iscancel<=0) and z.brancode=a.brancode "
        ' The subquery reads wmstran without the year tag and yields NULL when there is no
        ' release; the outer isnull turns that into zero.
        mQuery = mQuery & "and z.vochtype='WMSREL' and z.itemcode=a.itemcode and y.refvochno=a.vochno) "
        mQuery = mQuery & "from wmstran" & sYearTag & " a "
        mQuery = mQuery & "left join icloca" & sYearTag & " b on b.brancode=a.brancode and b.locacode=a.locacode "
        mQuery = mQuery & "left join icitems" & sYearTag & " c on c.itemcode=a.itemcode "
        mQuery = mQuery & "left join icitemctrl" & sYearTag & " d on d.ctrlcode=c.ctrlcode "
        mQuery = mQuery & "left join icitembrands e on e.brandcode=c.brandcode "
        mQuery = mQuery & "where (a.iscancel is null or a.iscancel<=0) and a.stcktran>=1 and a.vochtype='WMSOTW' "
        If Len(Trim(itemcdfm.Text)) > 0 Then
            mQuery = mQuery & "and (a.itemcode between '" & Replace(Trim(itemcdfm.Text), "'", "''") & "' and '" & Replace(Trim(itemcdfm.Text), "'", "''") & "') "
        End If
        If Not (Len(Trim(brandcdfm.Text)) = 0) Then
            mQuery = mQuery & "and (c.brandcode between '" & Replace(brandcdfm.Text, "'", "''") & "' and '" & Replace(brandcdfm.Text, "'", "''") & "') "
        End If
        mQuery = mQuery & "and a.vochdate<='" & Format(mcalcdate, sDtQuery) & "' "
        If Len(Trim(sbranlist)) > 0 Then
            mQuery = mQuery & "and a.brancode in(" & sbranlist & ") "
        End If
        If Len(Trim(mlocas)) > 0 Then
            mQuery = mQuery & "and a.locacode in(" & mlocas & ") "
        End If
        If Len(Trim(stocktypedesc.Text)) > 0 Then
            If IsDBNull(stocktypedesc.SelectedValue) Then
            Else
                mQuery = mQuery & "and a.stocktypecode=" & Val(stocktypedesc.SelectedValue) & " "
            End If
        End If
        ' Grouping also by branch, voucher type and number keeps one row per voucher, which the
        ' correlated release subquery needs to match refvochno.
        mQuery = mQuery & "group by a.itemcode,c.itemdesc,e.branddesc,c.pkngunit,a.brancode,a.vochtype,a.vochno "
        mQuery = mQuery & ") dt "

        mQuery = mQuery & "group by dt.itemcode,dt.itemdesc,dt.branddesc,dt.pkngunit "
        ' Unless zero stock is wanted, items whose net quantity sums to 0 are dropped, including
        ' master-only rows and any hold quantities on them.
        If ShowZeroStock.Checked = True Then
        Else
            mQuery = mQuery & "having sum(isnull(dt.qty,0))<>0 "
        End If

        ' Sorts by item code, then description.
        mQuery = mQuery & "order by 1,2 "

        dtTable = getdata(dsnCompType, dsnCompStr, mQuery)

        DataGridView1.DataSource = dtTable.DefaultView

        With DataGridView1
            .ReadOnly = True
            .AllowUserToAddRows = False
            .AllowUserToDeleteRows = False
            .AllowUserToResizeColumns = True
            .ColumnHeadersVisible = True
            .DefaultCellStyle.WrapMode = DataGridViewTriState.True
            .SelectionMode = DataGridViewSelectionMode.CellSelect
            .MultiSelect = True
        End With
        With DataGridView1
            ' The column names are given in lower case while the SQL uses mixed case; the grid
            ' looks up columns by name ignoring case. The packing unit keeps its default header.
            .Columns("itemcode").Width = 150
            .Columns("itemdesc").Width = 300
            .Columns("branddesc").Width = 150
            .Columns("itemcode").HeaderText = "ItemCode"
            .Columns("itemdesc").HeaderText = "Item Description"
            .Columns("branddesc").HeaderText = "Brand"

            .Columns("qty").Width = 100
            .Columns("qty").HeaderText = "Bal-Qty"

            .Columns("holdqty").Width = 100
            .Columns("holdqty").HeaderText = "Hold-Qty"

            .Columns("releaseqty").Width = 100
            .Columns("releaseqty").HeaderText = "Release-Qty"

            .Columns("balanceholdqty").Width = 100
            .Columns("balanceholdqty").HeaderText = "Balance-Hold-Qty"
        End With
        ' The total box gets the sum of qty over all rows; any error there is skipped and leaves
        ' the box as it was.
        On Error Resume Next
        tbalqty.Text = dtTable.Compute("sum(qty)", "")
        On Error GoTo 0
        Me.Cursor = Cursors.Default
        ' Print is enabled only when the query returned rows.
        If DataGridView1.RowCount > 0 Then
            cmdPrnt.Enabled = True
        Else
            cmdPrnt.Enabled = False
        End If
    End Sub

    ''' <summary>
    ''' Builds the HTML report from the grid and shows it modally in a ShowHTMLRpt browser window.
    ''' </summary>
    Private Sub cmdPrnt_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdPrnt.Click

        Dim sHTMLRpt As ShowHTMLRpt
        Dim sHTMLStr As String
        misErrors = VariantType.Empty
        If misErrors > 0 Then
            Exit Sub
        End If
        ' Adding rows is turned off, so Rows.Count is the number of data rows, which is zero
        ' before the first Show Report.
        If DataGridView1.Rows.Count <= 0 Then
            Cursor = System.Windows.Forms.Cursors.Default
            MsgBox("Data not exist for selected criteria")
        Else
            Cursor = System.Windows.Forms.Cursors.AppStarting
            sHTMLStr = ConvertToHtmlFile()
            Cursor = System.Windows.Forms.Cursors.Default
            sHTMLRpt = New ShowHTMLRpt
            With sHTMLRpt
                .WebBrowser1.DocumentText = sHTMLStr
                .ShowDialog()
            End With
        End If


    End Sub

    Private Sub WMSViewSmry_Disposed(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Disposed
        Cursor = System.Windows.Forms.Cursors.Default
    End Sub

    Private Sub cmdClose_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdExt.Click
        Close()
    End Sub

    Private Sub DataGridView1_CellContentClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs)
    End Sub

    ''' <summary>
    ''' Opens the stock ledger for the item on the clicked row. Errors are skipped, so a header
    ''' double-click (row -1) leaves the item code empty and nothing opens, and mBrancode stays 0
    ''' when the grid has no brancode column.
    ''' </summary>
    Private Sub DataGridView1_CellDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DataGridView1.CellDoubleClick
        Dim mItemCode As String
        Dim mBrancode As Decimal

        mBrancode = 0
        mItemCode = ""
        On Error Resume Next
        With DataGridView1
            mItemCode = .Rows(e.RowIndex).Cells("itemcode").Value
            mBrancode = Val(.Rows(e.RowIndex).Cells("brancode").Value)
        End With
        If Len(Trim(mItemCode)) > 0 Then
            ShowSource("WMS Stock Ledger", mItemCode, mBrancode)
        End If
        On Error GoTo 0
    End Sub

    Private Sub ExportToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ExportToolStripMenuItem.Click
        Dim sSaveDlg As SaveFileDialog
        If DataGridView1.Rows.Count <= 0 Then
            MsgBox("Data not exist for selected criteria")
        Else
            ' Excel opens the HTML report as a sheet.
            sSaveDlg = New SaveFileDialog
            sSaveDlg.Filter = "Excel files (*.xls)|*.xls"
            If sSaveDlg.ShowDialog() = DialogResult.OK Then
                ' The HTML text is written as is under the chosen .xls name.
                System.IO.File.WriteAllText(sSaveDlg.FileName, ConvertToHtmlFile())
            End If
        End If
    End Sub

    Private Sub ExitToolStripMenuItem2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ExitToolStripMenuItem2.Click
        Close()
    End Sub

    Private Sub ExitToolStripMenuItem_Click(ByVal sender As Object, ByVal e As EventArgs) Handles ExitToolStripMenuItem.Click
        Close()
    End Sub

    ''' <summary>
    ''' ClearSelected removes only the highlight; every branch is then checked.
    ''' </summary>
    Private Sub BranAll_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles BranAll.Click
        Dim si As Integer
        BranchList.ClearSelected()

        For si = 0 To BranchList.Items.Count - 1
            BranchList.SetItemCheckState(si, CheckState.Checked)
        Next
    End Sub
    ''' <summary>
    ''' Checks only the branch whose leading number equals sBranCode and unchecks all others.
    ''' </summary>
    Private Sub BranDefault_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles BranDefault.Click
        Dim si As Integer
        BranchList.ClearSelected()

        For si = 0 To BranchList.Items.Count - 1
            BranchList.SelectedItem = si
            ' The code before the hyphen is compared, so "12 - X" reads as branch 12.
            If Val(UCase(BranchList.Items(si).ToString)) = sBranCode Then
                BranchList.SetItemCheckState(si, CheckState.Checked)
            Else
                BranchList.SetItemCheckState(si, CheckState.Unchecked)
            End If
        Next
    End Sub

    Private Sub DataGridView1_CellContentClick_1(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DataGridView1.CellContentClick

    End Sub
    Private Sub cmdXLS_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
    End Sub

    ''' <summary>
    ''' Renders the grid as one HTML page with the company name, title and as-on date. The header
    ''' row lists visible columns only. A data cell is right-aligned when its column's default
    ''' alignment is MiddleRight, otherwise left-aligned. Null or blank cell values become
    ''' &amp;nbsp, and other values are appended as text.
    ''' </summary>
    Private Function ConvertToHtmlFile() As String
        Dim i, j As Integer
        Dim clsHtml As System.Text.StringBuilder
        clsHtml = New System.Text.StringBuilder()

        clsHtml.Append("<html xmlns='http://www.w3.org/1999/xhtml'>")
        clsHtml.Append("<head>")
        clsHtml.Append("<title>")
        clsHtml.Append("</title>")

        clsHtml.Append("<style>")
        clsHtml.Append("p.ex1 {")
        clsHtml.Append("padding-bottom: 25px;")
        clsHtml.Append("}")
        clsHtml.Append("</style>")
        clsHtml.Append("</head>")
        clsHtml.Append("<body>")

        clsHtml.Append("<br />")
        clsHtml.Append("<center><h1>" & scompnameprint & "</center></h1>")
        clsHtml.Append("<center><h3>WMS Stock Summary</center></h3>")
        clsHtml.Append("<center><h3>As On Dated : " & Format(calcdate.Value, sDTDefaultFMT) & "</center></h3>")
        clsHtml.Append("<br />")

        clsHtml.Append("<p class='ex1'>")
        clsHtml.Append("<table width='100%' align='center' border='1px' cellpadding='5' cellspacing='0' ")
        clsHtml.Append("style='border: solid 1px blue; font-size: x-small;'>")
        clsHtml.Append("<tr align='center' valign='top'>")
        For j = 0 To DataGridView1.Columns.Count - 1
            If DataGridView1.Columns(j).Visible Then
                clsHtml.Append("<td align='center' valign='top' style='border: solid 1px blue;'>")
                clsHtml.Append(DataGridView1.Columns(j).HeaderText)
                clsHtml.Append("</td>")
            End If
        Next
        clsHtml.Append("</tr>")

        For i = 0 To DataGridView1.Rows.Count - 1
            clsHtml.Append("<tr align='left' valign='top'>")
            For j = 0 To DataGridView1.Columns.Count - 1
                If DataGridView1.Columns(j).Visible Then
                    If DataGridView1.Columns(j).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight Then
                        clsHtml.Append("<td align='right' valign='top' style='border: solid 1px blue;'>")
                        If IsDBNull(DataGridView1.Rows(i).Cells(j).Value) Then
                            clsHtml.Append("&nbsp")
                        ElseIf Len(Trim(DataGridView1.Rows(i).Cells(j).Value)) <= 0 Then
                            clsHtml.Append("&nbsp")
                        Else
                            clsHtml.Append(DataGridView1.Rows(i).Cells(j).Value)
                        End If
                        clsHtml.Append("</td>")
                    Else
                        clsHtml.Append("<td align='left' valign='top' style='border: solid 1px blue;'>")
                        If IsDBNull(DataGridView1.Rows(i).Cells(j).Value) Then
                            clsHtml.Append("&nbsp")
                        ElseIf Len(Trim(DataGridView1.Rows(i).Cells(j).Value)) <= 0 Then
                            clsHtml.Append("&nbsp")
                        Else
                            clsHtml.Append(DataGridView1.Rows(i).Cells(j).Value)
                        End If
                        clsHtml.Append("</td>")
                    End If
                End If
            Next
            clsHtml.Append("</tr>")
        Next

        ' The total row has six cells, with tbalqty in the fifth, which sits under the Bal-Qty
        ' column since quantity is the fifth query column.
        clsHtml.Append("<tr align='center' valign='top'>")
        clsHtml.Append("<td align='right' valign='top' style='border: solid 1px blue;'>")
        clsHtml.Append("</td>")

        clsHtml.Append("<td align='right' valign='top' style='border: solid 1px blue;'>")
        clsHtml.Append("</td>")

        clsHtml.Append("<td align='left' valign='top' style='border: solid 1px blue;'>")
        clsHtml.Append("</td>")

        clsHtml.Append("<td align='left' valign='top' style='border: solid 1px blue;'>")
        clsHtml.Append("Total : ")
        clsHtml.Append("</td>")

        clsHtml.Append("<td align='center' valign='top' style='border: solid 1px black;'>")
        clsHtml.Append(tbalqty.Text)
        clsHtml.Append("</td>")

        clsHtml.Append("<td align='left' valign='top' style='border: solid 1px blue;'>")
        clsHtml.Append("</td>")

        clsHtml.Append("</tr>")

        clsHtml.Append("</table>")
        clsHtml.Append("</p>")
        clsHtml.Append("</body>")
        clsHtml.Append("</html>")
        ConvertToHtmlFile = clsHtml.ToString
    End Function
    Private Sub Label31_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Label31.Click
    End Sub

    Private Sub stocktypedesc_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles stocktypedesc.SelectedIndexChanged
    End Sub
    ''' <summary>
    ''' Checks every location, which gives the same rows as checking none, since both include all
    ''' locations.
    ''' </summary>
    Private Sub LocaAll_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles LocaAll.Click
        Dim si As Integer
        LocaList.ClearSelected()
        For si = 0 To LocaList.Items.Count - 1
            LocaList.SetItemCheckState(si, CheckState.Checked)
        Next
    End Sub

    ''' <summary>
    ''' Unchecking all locations removes the location filter from the next Show Report rather than
    ''' excluding every location.
    ''' </summary>
    Private Sub LocaNone_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles LocaNone.Click
        Dim si As Short
        LocaList.ClearSelected()
        For si = 0 To LocaList.Items.Count - 1
            LocaList.SetItemCheckState(si, CheckState.Unchecked)
        Next
    End Sub
End Class
