Imports Estimating_Lite

''' <summary>
''' Tests in the same xUnit collection never run in parallel with each other, so these window tests
''' do not overlap.
''' </summary>
<Collection("UI")>
Public Class StartTests

    <Fact>
    Public Sub StartShowsMainWindowInSharewareModeWithTheInstalledSettings()
        Dim dir = NewDataFolder()
        ' Seeds the UK country and TML tax code that the menu checks below expect.
        RunSql(dir & "estimate.mdb", "UPDATE CompanyInfo SET CountryCode = 'UK', TaxCode = 'TML'")
        ' Zeroing field1 is the setting under which the test expects Label6 to show.
        RunSql(dir & "sosdft.mdb", "UPDATE sossid SET field1 = 0")
        Try
            OnUi(Sub()
                     Dim main = ShowMain()
                     Assert.True(main.Visible)
                     Assert.True(main.Label6.Visible)
                     Assert.True(main.UKToolStripMenuItem.Checked)
                     Assert.False(main.mnuUSA.Checked)
                     Assert.True(main.mnuTaxMatLab.Checked)
                     Assert.False(main.mnuTaxMat.Checked)
                     Assert.True(main.mnuLetterhead.Checked)
                     Assert.False(main.mnuPlainPaper.Checked)
                 End Sub)
            ' The data path joins the new folder with Default.est, while datasrc keeps only the
            ' file name.
            Assert.Equal(dir & "Default.est", Module1.datapath)
            Assert.Equal("Default.est", Module1.datasrc)
        Finally
            ' Runs in Finally so a failed assertion still closes the windows before the next test.
            CloseAll()
        End Try
    End Sub

End Class
