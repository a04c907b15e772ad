Imports System.Globalization
Imports System.Threading
Imports CITS_Proc
Imports CommonCE
Imports Xunit

''' <summary>
''' The results table statistics (CStatsCalc) and the file-name helpers the program relies on.
''' </summary>
Public Class CommonTests

    Private Shared Function Values(ParamArray pstrValues() As String) As ArrayList
        Return New ArrayList(pstrValues)
    End Function

    ''' <summary>
    ''' Runs under a comma-decimal culture: the cells are written with "." whatever the culture.
    ''' </summary>
    <Fact>
    Public Sub Statistics_AverageAndSampleStdDev_ParseDotDecimalsInAnyCulture()
        Dim culSaved As CultureInfo = Thread.CurrentThread.CurrentCulture
        Thread.CurrentThread.CurrentCulture = New CultureInfo("de-DE")
        Try
            Dim arrData As ArrayList = Values(" 2.00", "4.00", "4.00", "4.00", "5.00", "5.00", "7.00", "9.00")
            Assert.Equal(5.0!, CStatsCalc.Calculate_Average(arrData), 4)
            ' Sample standard deviation: sqrt(32 / 7); the population one would be 2.
            Assert.Equal(CSng(Math.Sqrt(32.0 / 7.0)), CStatsCalc.Calculate_StdDev(arrData), 4)
            Assert.Equal(2.0!, CStatsCalc.LowestValue(arrData), 4)
            Assert.Equal(9.0!, CStatsCalc.HighestValue(arrData), 4)
            Assert.Equal(50.25!, CStatsCalc.Calculate_Average(Values("50.00", "50.50")), 4)
        Finally
            Thread.CurrentThread.CurrentCulture = culSaved
        End Try
        ' A filter that excludes every board leaves empty lists, and one board has no spread.
        Assert.Equal(0.0!, CStatsCalc.Calculate_Average(New ArrayList()))
        Assert.Equal(0.0!, CStatsCalc.Calculate_StdDev(Values("50.00")))
    End Sub

    ''' <summary>
    ''' Limits as the results table builds them: nominal 50, -7 % and +10 % give 46.5 and 55.
    ''' </summary>
    <Fact>
    Public Sub Statistics_CpAndCpk_UseSampleStdDev()
        Dim arrData As ArrayList = Values("49.00", "50.00", "51.00")   ' mean 50, sample sd 1
        ' Mode 0: Cp = (55 - 46.5) / (6 * 1)
        Assert.Equal(8.5! / 6.0!, CStatsCalc.Calculate_Cp_Cpk(0, arrData, 46.5!, 55.0!), 4)
        ' Mode 1: Cpk = min(55 - 50, 50 - 46.5) / (3 * 1)
        Assert.Equal(3.5! / 3.0!, CStatsCalc.Calculate_Cp_Cpk(1, arrData, 46.5!, 55.0!), 4)
        ' A mean outside the limits gives a negative Cpk.
        Assert.Equal(-0.5!, CStatsCalc.Calculate_Cp_Cpk(1, Values("55.50", "56.50", "57.50"), 46.5!, 55.0!), 4)
        ' No spread: 0 rather than infinity.
        Assert.Equal(0.0!, CStatsCalc.Calculate_Cp_Cpk(0, Values("50.00", "50.00"), 46.5!, 55.0!))
    End Sub

    <Fact>
    Public Sub PathHelpers_SplitBackslashAndMonoPaths()
        Dim strLog As String = "C:\Logs\run.CLF"
        Assert.Equal(".CLF", CStringAndBitmapTools.GetExtension(strLog))
        Assert.Equal("C:\Logs\", CStringAndBitmapTools.GetFilePath_No_Filename(strLog))
        Assert.Equal("run", CStringAndBitmapTools.GetName(strLog))
        Assert.Equal("run.CLF", CStringAndBitmapTools.GetFileName_And_Ext_Only(strLog))

        ' Under Mono the dialog gives "/" paths, and the program adds "\" parts to them.
        Dim strMono As String = "/home/user/app\logs\cut01.txt"
        Assert.Equal("/home/user/app\logs\", CStringAndBitmapTools.GetFilePath_No_Filename(strMono))
        Assert.Equal("cut01.txt", CStringAndBitmapTools.GetFileName_And_Ext_Only(strMono))
        Assert.Equal("cut01", CStringAndBitmapTools.RemoveFileExtension(CStringAndBitmapTools.GetFileName_And_Ext_Only(strMono)))
        Assert.Equal("/home/user/", CStringAndBitmapTools.GetFilePath_No_Filename("/home/user/report.galroren"))
        Assert.Equal("report", CStringAndBitmapTools.GetName("/home/user/report.galroren"))
        Assert.Equal("App.exe", CStringAndBitmapTools.GetFileName_And_Ext_Only("/opt/app/App.exe"))

        ' The import names the report folder & name & "_n.galroren", next to the log.
        Assert.Equal("C:\Logs\run_1.galroren",
                     CStringAndBitmapTools.GetFilePath_No_Filename(strLog) & CStringAndBitmapTools.GetName(strLog) & "_1.galroren")

        ' Dots in folder names are not extensions, and a bare name has no folder.
        Assert.Equal("", CStringAndBitmapTools.GetExtension("C:\my.data\run"))
        Assert.Equal("C:\my.data\run", CStringAndBitmapTools.RemoveFileExtension("C:\my.data\run"))
        Assert.Equal("", CStringAndBitmapTools.GetFilePath_No_Filename("run.clf"))
    End Sub

End Class
