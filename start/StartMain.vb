Imports System.Configuration

' Starts the WMS Stock Summary screen with the session that the ERP would set at login.
Public Module StartMain
    Public Sub Main()
        SetSession()
        Application.Run(New WMSViewSmry)
    End Sub

    ' Fills the session from the appSettings of App.config and loads the branch table.
    Public Sub SetSession()
        Dim cfg As Specialized.NameValueCollection = ConfigurationManager.AppSettings
        dsnCompType = cfg("DatabaseType")
        dsnCompStr = cfg("ConnectionString")
        sCompName = cfg("CompanyName")
        scompnameprint = cfg("CompanyPrintName")
        sUserId = cfg("UserId")
        sBranCode = Val(cfg("BranchCode"))
        sAccess = cfg("Access")
        sDTDefaultFMT = cfg("DateFormat")
        sDtQuery = cfg("QueryDateFormat")
        sYearTag = cfg("YearTag")
        sReportLimitDays = Val(cfg("ReportLimitDays"))
        sMenudesc = cfg("MenuName")
        sStartupPath = AppDomain.CurrentDomain.BaseDirectory.TrimEnd("\"c, "/"c)
        sComponentPath = sStartupPath
        IO.Directory.CreateDirectory(sStartupPath & "\parameters")
        mcalcdate = Today
        dtbranches = getdata(dsnCompType, dsnCompStr, "select brancode,brandesc from branmast order by brancode")
        snoofbranches = dtbranches.Rows.Count
    End Sub
End Module
