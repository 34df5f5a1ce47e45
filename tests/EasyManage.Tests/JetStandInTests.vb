' The database engine's stand-in as the program's queries lean on it: ? markers take the
' parameters in the order they are written, and a date typed as text compares as a date.
Public Class JetStandInTests

    <Fact>
    Public Sub RentReportFindsThePeriodsRentsOfTheCheckedProperties()
        ' Where PaidDate>=? And PaidDate<=? And Amount>0 And Property In(?,?,...), dates as typed.
        TestDb.NewRunFolder()
        TestDb.SeedSample()
        ' The main window reads the company's name for the reports' titles.
        EasyManage.vb.modOpenClose.OleDbOpen()
        EasyManage.vb.modCommon.GetPrintableCompanyInfo()
        EasyManage.vb.modOpenClose.OleDbClose()
        Dim Y As Integer = Now.Year
        Dim Contents As New List(Of String)
        Using D As New Dialogs()
            D.OnForm(Sub(f)
                         Dialogs.Find(Of ucDateGetter.ucDateGetter)(f, "ucDateFrom").strDate = "1/1/" & Y
                         Dialogs.Find(Of ucDateGetter.ucDateGetter)(f, "ucDateTo").strDate = "1/31/" & Y
                         Dialogs.Find(Of Button)(f, "btnSelectAll").PerformClick()
                         Dialogs.Find(Of Button)(f, "btnPreview").PerformClick()
                         f.Close()
                     End Sub)
            D.OnForm(Sub(f)
                         Contents.AddRange(Dialogs.Find(Of ListBox)(f, "lstContents").Items.Cast(Of Object).Select(Function(i) i.ToString.Trim))
                         Dialogs.Find(Of Button)(f, "btnExit").PerformClick()
                     End Sub)
            EasyManage.vb.modSubsReports.rpRent()
        End Using
        Assert.Equal({"Elm Street"}, Contents)
    End Sub

End Class
