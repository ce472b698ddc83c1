Imports System.ComponentModel
Imports CrystalDecisions.ReportSource
Imports CrystalDecisions.Windows.Forms

''' <summary>Jobs 8 and 9: CrystalReport1 over its embedded layout, and CachedCrystalReport1.</summary>
Public Class ReportTests

    <Fact>
    Public Sub SectionPropertiesGiveTheLayoutsSectionsByPosition()
        Dim report As New CrystalReport1()
        ' The setter has no effect; the name stays that of the embedded layout.
        report.ResourceName = "Other.rpt"
        Assert.Equal("CrystalReport1.rpt", report.ResourceName)
        Assert.Equal(9, report.ReportDefinition.Sections.Count)
        ' Each typed section property gives the layout section at its position: nine sections,
        ' with group header 2 before group header 1 and group footer 1 before group footer 2.
        Assert.Equal({"Section1", "Section2", "GroupHeaderSection2", "GroupHeaderSection1", "Section3",
                      "GroupFooterSection1", "GroupFooterSection2", "Section4", "Section5"},
                     {report.Section1, report.Section2, report.GroupHeaderSection2, report.GroupHeaderSection1, report.Section3,
                      report.GroupFooterSection1, report.GroupFooterSection2, report.Section4, report.Section5}.Select(Function(s) s.Name))
    End Sub

    <Fact>
    Public Sub SetDataSourceBindsTheDataTheViewerShows()
        Dim report As New CrystalReport1()
        Dim viewer As New CrystalReportViewer With {.ReportSource = report}
        Dim data As New NoveltyDataSet()
        data.tblEmployee.AddtblEmployeeRow("Ann", "Lee", data.tblDepartment.AddtblDepartmentRow("Sales"), 52000D)
        ' The data is bound after the viewer already holds the report, and the viewer's text shows
        ' the new rows.
        report.SetDataSource(data)
        Assert.Contains("Sales" & Environment.NewLine & "Lee" & Environment.NewLine & "Ann" & vbTab & "Lee" & vbTab, viewer.Controls(0).Text)
    End Sub

    <Fact>
    Public Sub CachedReportCreatesAFreshReportWithItsSite()
        Dim container As New Container()
        Dim cached As New CachedCrystalReport1()
        container.Add(cached)
        Dim first As CrystalReport1 = Assert.IsType(Of CrystalReport1)(cached.CreateReport())
        ' CreateReport builds a new report on each call.
        Assert.NotSame(first, cached.CreateReport())
        Assert.Same(cached.Site, first.Site)
        ' Adding the cached component to a container gives it a site, which each created report
        ' shares.
        Assert.NotNull(first.Site)

        Dim cache As ICachedReport = cached
        cache.IsCacheable = False
        cache.ShareDBLogonInfo = True
        cache.CacheTimeOut = TimeSpan.Zero
        ' The setters have no effect: the getters always give cacheable, no shared logon and the
        ' default timeout.
        Assert.True(cache.IsCacheable)
        Assert.False(cache.ShareDBLogonInfo)
        Assert.Equal(CachedReportConstants.DEFAULT_TIMEOUT, cache.CacheTimeOut)
        ' No customized cache key is returned, so the key is left to the caller.
        Assert.Null(cache.GetCustomizedCacheKey(New CrystalDecisions.Shared.RequestContext()))
    End Sub

End Class
