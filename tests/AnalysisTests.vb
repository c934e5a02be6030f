''' <summary>Form3's analysis of an average's forecasts.</summary>
Public Class AnalysisTests
    ''' <summary>
    ''' Twelve values, so with a 3-term average the rows that have both a value and a forecast are
    ''' rows 3 to 11, and two forecast steps land in rows 12 and 13.
    ''' </summary>
    Private Shared ReadOnly Series As String() = {"10", "12", "11", "13", "15", "14", "16", "18", "17", "19", "21", "20"}

    ''' <summary>Opens Form3 from "Analizuj otrzymane prognozy".</summary>
    Private Shared Function Analyse(main As SredniaRuchomaSredniaWazona.Form1) As SredniaRuchomaSredniaWazona.Form3
        ' Application.DoEvents lets the new window show before it is looked up, and Single fails
        ' unless exactly one analysis form is open.
        main.Button5.PerformClick()
        Application.DoEvents()
        Return Application.OpenForms.OfType(Of SredniaRuchomaSredniaWazona.Form3)().Single()
    End Function

    <Fact>
    Sub ErrorsForecastsAndBandOfAMovingAverage()
        Run(Sub(main)
                Load(main, Series)
                ' The answer 3 sets the average's length; the new average's values go in grid
                ' column 2, next to the data in column 1.
                Answering(AddressOf main.Button1.PerformClick, "3")
                ' Each click adds one forecast row past the data, so after two clicks the forecast
                ' column reaches rows 12 and 13.
                main.Button3.PerformClick()
                main.Button3.PerformClick()
                Dim analysis = Analyse(main)

                Assert.Equal("średnia ruchoma 3", analysis.DataGridView1.Rows(0).Cells(0).Value)
                Dim forecasts = Column(main.DataGridView1, 2)
                ' Range(3, 9) yields rows 3 to 11, the first rows with a forecast; for example,
                ' row 3's forecast is (10 + 12 + 11) / 3 = 11, and the value there is 13, so its
                ' error is 2.
                Dim errors = Enumerable.Range(3, 9).Select(Function(i) main.dane(i) - forecasts(i)).ToArray()
                Dim mse = errors.Sum(Function(e) e * e) / 9
                Assert.Equal(errors.Sum(), CDbl(analysis.Label5.Text), 10)
                Assert.Equal(errors.Average(), CDbl(analysis.Label6.Text), 10)
                Assert.Equal(mse, CDbl(analysis.Label7.Text), 10)
                Assert.Equal(Math.Sqrt(mse), CDbl(analysis.Label8.Text), 10)

                Assert.Equal({forecasts(12), forecasts(13)}, Column(analysis.DataGridView3, 0))
                ' Each forecast's relative error is RMSE divided by that forecast, and the second
                ' row adds its own share to the first, so the percentages accumulate step by step.
                Dim first = Math.Sqrt(mse) / forecasts(12)
                Assert.Equal(Math.Round(first * 100, 2) & " %", analysis.DataGridView3.Rows(0).Cells(1).Value)
                Assert.Equal(Math.Round((first + Math.Sqrt(mse) / forecasts(13)) * 100, 2) & " %", analysis.DataGridView3.Rows(1).Cells(1).Value)
                ' The expected count is written as 4 + 2, where the 2 matches the two forecast
                ' steps added above.
                Assert.Equal(4 + 2, analysis.Wykres.Series(3).Points.Count)
                Assert.Equal(4 + 2, analysis.Wykres.Series(0).Points.Count)

                analysis.NumericUpDown1.Value = 6
                Assert.Equal(6, analysis.Wykres.Series(1).Points.Count)
                ' Skip(6) leaves the last six values, 16, 18, 17, 19, 21 and 20, so the window of
                ' six shows the end of the data in its original order.
                Assert.Equal(main.dane.Skip(6), analysis.Wykres.Series(1).Points.Select(Function(p) p.YValues(0)))
            End Sub)
    End Sub

    <Fact>
    Sub WeightsOfTheSelectedWeightedAverageAreShown()
        Run(Sub(main)
                Load(main, Series)
                Answering(AddressOf main.Button1.PerformClick, "3")
                Answering(AddressOf main.Button2.PerformClick, "2")
                Dim weights = Application.OpenForms.OfType(Of SredniaRuchomaSredniaWazona.Form2)().Single()
                weights.ComboBox1.SelectedIndex = 0
                weights.Button3.PerformClick()
                weights.Button1.PerformClick()
                main.Button3.PerformClick()
                Dim analysis = Analyse(main)
                Assert.Equal(0, analysis.DataGridView2.ColumnCount)

                ' Making row 1 current fills the weights grid, which stays without columns until
                ' an average is selected; the two weights, 1/3 and 2/3, sum to 1.
                analysis.DataGridView1.CurrentCell = analysis.DataGridView1.Rows(1).Cells(0)
                Assert.Equal(1, analysis.DataGridView2.Rows.Count)
                Assert.Equal(1 / 3, Column(analysis.DataGridView2, 0)(0), 10)
                Assert.Equal(2 / 3, Column(analysis.DataGridView2, 1)(0), 10)
            End Sub)
    End Sub

    <Fact>
    Sub ForecastOfDifferencedDataIsUndifferenced()
        Run(Sub(main)
                Load(main, Series)
                ' Differencing at level 1 turns the twelve values into eleven, so dane.Count is
                ' the index of the first forecast row.
                Answering(AddressOf main.Button7.PerformClick, "1")
                Answering(AddressOf main.Button1.PerformClick, "3")
                main.Button3.PerformClick()
                Dim analysis = Analyse(main)
                Dim differenced = Column(main.DataGridView1, 2)(main.dane.Count)
                ' The last three differences are 2, 2 and -1, so the differenced forecast is 1;
                ' adding back the last original value, 20, gives 21.
                Assert.Equal(differenced + 20, CDbl(analysis.DataGridView3.Rows(0).Cells(0).Value), 10)
            End Sub)
    End Sub

    <Fact>
    Sub CandlesOfQuotesFollowTheLookBackWindow()
        Run(Sub(main)
                ' Each line holds a date, time, open i.5, high i + 1, low i - 1, close i.2 and
                ' volume 100; the close becomes the data value.
                Load(main, Enumerable.Range(1, 8).Select(Function(i) $"2024.01.{i:00},00:00,{i}.5,{i + 1},{i - 1},{i}.2,100").ToArray())
                Answering(AddressOf main.Button1.PerformClick, "2")
                main.Button3.PerformClick()
                Dim analysis = Analyse(main)
                Assert.Equal(4, analysis.Wykres.Series(2).Points.Count)
                ' Candle values come in the order high, low, open, close; with a look-back of 4
                ' out of 8 days, the first candle is day 5, giving 6, 4, 5.5 and 5.2.
                Assert.Equal({6.0, 4, 5.5, 5.2}, analysis.Wykres.Series(2).Points(0).YValues)

                analysis.NumericUpDown1.Value = 5
                Assert.Equal(5, analysis.Wykres.Series(2).Points.Count)
                ' Widening the window to 5 moves the first candle back to day 4.
                Assert.Equal({5.0, 3, 4.5, 4.2}, analysis.Wykres.Series(2).Points(0).YValues)
            End Sub)
    End Sub

    <Fact>
    Sub WithoutForecastsNothingIsAnalysed()
        Run(Sub(main)
                Load(main, Series)
                Answering(AddressOf main.Button1.PerformClick, "3")
                ' Without any forecast step, the click shows a message instead of opening the
                ' analysis window.
                Dim said = Answering(AddressOf main.Button5.PerformClick)
                Assert.Equal({"Nie dodano prognoz."}, said)
                Assert.Empty(Application.OpenForms.OfType(Of SredniaRuchomaSredniaWazona.Form3)())
            End Sub)
    End Sub

End Class
