' Test helpers: the screen as the start opens it, and modal dialogs answered from the test.
Friend Module Ui
    ' Sets the session as the start does, lets adjust change it, and opens the screen with no
    ' saved date.
    Friend Function OpenScreen(Optional ByVal adjust As Action = Nothing) As WMSViewSmry
        StartMain.SetSession()
        If adjust IsNot Nothing Then adjust()
        IO.File.Delete(IO.Path.Combine(sStartupPath, "parameters", "calcdate.txt"))
        Dim frm As New WMSViewSmry
        frm.Show()
        Application.DoEvents()
        Return frm
    End Function

    ' Runs act and hands the first form that it opens to answer, or closes it; returns that
    ' form's message (a message box's text, else its title), or Nothing when none opened.
    Friend Function Dialog(ByVal act As Action, Optional ByVal answer As Action(Of Form) = Nothing) As String
        Dim before As List(Of Form) = Application.OpenForms.Cast(Of Form).ToList
        Dim seen As String = Nothing
        Dim tmr As New Timer With {.Interval = 50}
        AddHandler tmr.Tick, Sub()
                                 For Each f As Form In Application.OpenForms.Cast(Of Form).ToList
                                     If Not before.Contains(f) AndAlso f.Visible Then
                                         tmr.Stop()
                                         Dim fld = f.GetType.GetField("msgbox_text", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance)
                                         seen = If(fld Is Nothing, f.Text, fld.GetValue(f))
                                         If answer Is Nothing Then f.Close() Else answer(f)
                                     End If
                                 Next
                             End Sub
        tmr.Start()
        act()
        tmr.Dispose()
        Return seen
    End Function

    ' The grid's rows, each as its values of cols joined by ":".
    Friend Function GridRows(ByVal frm As WMSViewSmry, ByVal ParamArray cols() As String) As String()
        Return frm.DataGridView1.Rows.Cast(Of DataGridViewRow).Select(Function(r) String.Join(":", cols.Select(Function(c) If(c = "itemcode", r.Cells(c).Value, Val(r.Cells(c).Value))))).ToArray
    End Function

    ' Sends the key to the control as if typed there; True when the screen took it.
    Friend Function PressKey(ByVal ctl As Control, ByVal key As Keys) As Boolean
        Dim msg As Message = Message.Create(ctl.Handle, &H100, New IntPtr(key), IntPtr.Zero)
        Return ctl.PreProcessMessage(msg)
    End Function

    ' Double-clicks the grid's cell (row -1: its column header) with the mouse over it.
    Friend Sub DoubleClickCell(ByVal grid As DataGridView, ByVal col As Integer, ByVal row As Integer)
        Dim cell As Drawing.Rectangle = grid.GetCellDisplayRectangle(col, row, False)
        Cursor.Position = grid.PointToScreen(New Drawing.Point(cell.X + 5, cell.Y + 5))
        grid.GetType.GetMethod("OnDoubleClick", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(grid, New Object() {EventArgs.Empty})
    End Sub
End Module
