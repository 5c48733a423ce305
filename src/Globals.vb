Imports System.Data.Common
Imports System.Data.SqlClient
Imports Npgsql

' Session values and data access shared by the screens. The start fills the session values.
Public Module Globals
    ''' <summary>
    ''' Folder the program runs from, with no trailing separator; the start creates its parameters
    ''' subfolder.
    ''' </summary>
    Public sComponentPath As String
    Public sStartupPath As String
    Public sMenudesc As String
    Public sCompName As String
    Public scompnameprint As String
    Public sUserId As String
    Public sBranCode As Decimal
    Public sAccess As String
    Public mcalcdate As Date
    Public sDTDefaultFMT As String
    Public sDtQuery As String
    ''' <summary>
    ''' Appended to table names in queries, so the tag picks which icitems or wmstran table is read.
    ''' </summary>
    Public sYearTag As String
    Public sReportLimitDays As Integer
    Public sbranlist As String
    ''' <summary>
    ''' Branch rows with brancode and brandesc, loaded at start. snoofbranches is set from its row
    ''' count only then, so code that replaces this table must set that count too.
    ''' </summary>
    Public dtbranches As DataTable
    Public snoofbranches As Integer
    ' "MSSQL" for SQL Server, "PGSQL" for PostgreSQL.
    Public dsnCompType As String
    Public dsnCompStr As String

    ' Runs the query and returns its rows. Values in sParams go to @p0, @p1, ... in order.
    Public Function getdata(ByVal sType As String, ByVal sConnStr As String, ByVal sQuery As String, ByVal ParamArray sParams() As Object) As DataTable
        ' Only "PGSQL" selects Npgsql, and any other type string falls to SQL Server. The provider
        ' factory builds the connection, command, parameters and adapter, so one body serves both
        ' databases.
        Dim dbFactory As DbProviderFactory
        Dim dtTable As New DataTable
        Dim si As Integer
        If sType = "PGSQL" Then
            dbFactory = NpgsqlFactory.Instance
        Else
            dbFactory = SqlClientFactory.Instance
        End If
        ' Fill opens the closed connection and closes it after. Using disposes it even when the
        ' query fails, and the exception then reaches the caller.
        Using cn As DbConnection = dbFactory.CreateConnection
            cn.ConnectionString = sConnStr
            Dim cmd As DbCommand = cn.CreateCommand
            cmd.CommandText = sQuery
            ' Parameters are bound by position: with sParams "I001", 12 the command gets @p0 =
            ' "I001" and @p1 = 12. A value the query does not reference is still added.
            For si = 0 To sParams.Length - 1
                Dim prm As DbParameter = cmd.CreateParameter
                prm.ParameterName = "@p" & si
                prm.Value = sParams(si)
                cmd.Parameters.Add(prm)
            Next
            Dim da As DbDataAdapter = dbFactory.CreateDataAdapter
            da.SelectCommand = cmd
            ' Columns are created from the result set, so the query's column names become the
            ' names that callers index cells by, as HelpShow does with sRetField.
            da.Fill(dtTable)
        End Using
        Return dtTable
    End Function

    Public Function getdataseq(ByVal sType As String, ByVal sConnStr As String, ByVal sQuery As String) As DataTable
        Return getdata(sType, sConnStr, sQuery)
    End Function

    ' Opens the lookup named sHelpName and returns the picked row's sRetField, or sText when
    ' nothing is picked.
    Public Function HelpShow(ByVal sHelpName As String, ByVal sFormName As String, ByVal sText As String, ByVal sRetField As String, ByVal sBran As Decimal, ByVal sCond As String) As String
        Dim frmHelp As New HelpList
        Dim sQuery As String = ""
        Select Case sHelpName
            Case "itemcode"
                frmHelp.Text = "Items"
                ' Cancelled items, those with iscancel above 0, are left out, and the year tag
                ' picks the item table.
                sQuery = "select itemcode,itemdesc from icitems" & sYearTag & " where (iscancel is null or iscancel<=0) order by itemcode"
            Case "itembrand"
                frmHelp.Text = "Item Brands"
                sQuery = "select brandcode,branddesc from icitembrands order by brandcode"
        End Select
        frmHelp.DataGridView1.DataSource = getdata(dsnCompType, dsnCompStr, sQuery)
        ' HelpList returns OK on Enter or on a double-click on a data row. Closing it any other
        ' way returns sText, so the caller's text is kept.
        If frmHelp.ShowDialog() = DialogResult.OK Then
            ' sRetField must name a column of the query above, such as itemcode or brandcode.
            Return frmHelp.DataGridView1.CurrentRow.Cells(sRetField).Value.ToString
        End If
        Return sText
    End Function

    ' Shows the source behind a report row. "WMS Stock Ledger": the item's movements, of all
    ' branches when sBran is 0.
    Public Sub ShowSource(ByVal sSourceName As String, ByVal sCode As String, ByVal sBran As Decimal)
        Dim frmSource As HelpList
        Dim sQuery As String
        If sSourceName = "WMS Stock Ledger" Then
            frmSource = New HelpList
            frmSource.Text = sSourceName & " : " & sCode
            ' qty times drcrsign gives signed movements, so an issue shows as a negative quantity.
            sQuery = "select vochdate,vochtype,vochno,brancode,locacode,qty*drcrsign as qty,holdqty,releaseqty from wmstran" & sYearTag & " "
            sQuery = sQuery & "where (iscancel is null or iscancel<=0) and itemcode=@p0 "
            ' An sBran of 0 stands for all branches, so no branch condition is added.
            If sBran <> 0 Then
                sQuery = sQuery & "and brancode=@p1 "
            End If
            sQuery = sQuery & "order by vochdate,vochtype,vochno"
            ' sBran is always passed as the second value, even when @p1 is absent from the query.
            frmSource.DataGridView1.DataSource = getdata(dsnCompType, dsnCompStr, sQuery, sCode, sBran)
            frmSource.ShowDialog()
        End If
    End Sub
End Module
