''' <summary>The main window's range, averages, transforms and forecast steps.</summary>
Public Class Form1Tests

    <Fact>
    Sub TrackBarsAndArrowsNarrowTheChartedRange()
        Run(Sub(main)
                Load(main, "1", "2", "3", "4", "5", "6")
                ' Six values are numbered x = 1 to 6, so the left bar at 2 makes the chart start
                ' at x = 2.
                main.TrackBar1.Value = 2
                Assert.Equal(2, main.Wykres.Series(0).Points(0).XValue)
                main.lewy1.PerformClick()
                Assert.Equal(1, main.TrackBar1.Value)
                main.prawy1.PerformClick()
                Assert.Equal(2, main.TrackBar1.Value)
                ' The left arrow of the second bar raises its value, and the chart then keeps x =
                ' 2, 3 and 4.
                main.Lewy2.PerformClick()
                Assert.Equal(1, main.TrackBar2.Value)
                Assert.Equal({2.0, 3, 4}, main.Wykres.Series(0).Points.Select(Function(p) p.XValue))
                main.prawy2.PerformClick()
                Assert.Equal(0, main.TrackBar2.Value)

                ' At either bar's maximum, its arrow leaves the value unchanged.
                main.TrackBar1.Value = main.TrackBar1.Maximum
                main.prawy1.PerformClick()
                Assert.Equal(main.TrackBar1.Maximum, main.TrackBar1.Value)
                main.TrackBar1.Value = 0
                main.TrackBar2.Value = main.TrackBar2.Maximum
                main.Lewy2.PerformClick()
                Assert.Equal(main.TrackBar2.Maximum, main.TrackBar2.Value)
            End Sub)
    End Sub

    <Fact>
    Sub MovingAverageAddsAColumnAndALineItsCheckboxHides()
        Run(Sub(main)
                Load(main, "2", "4", "6", "8", "10")
                ' Text that is not a number brings the prompt back, so two prompts open before 3
                ' is accepted.
                Dim prompts = Answering(AddressOf main.Button1.PerformClick, "trzy", "3")
                Assert.Equal(2, prompts.Count)
                Assert.Equal("i=3", main.DataGridView1.Columns(2).HeaderText)
                ' Each average uses the three values before its row, so row 3 is (2 + 4 + 6) / 3 =
                ' 4 and row 4 is (4 + 6 + 8) / 3 = 6; rows 0 to 2 stay empty.
                Assert.Equal({Double.NaN, Double.NaN, Double.NaN, 4, 6}, Column(main.DataGridView1, 2))
                Assert.Equal(2, main.Wykres.Series.Count)
                ' The empty cells become empty chart points, so only 4 and 6 carry values.
                Assert.Equal({4.0, 6}, main.Wykres.Series(1).Points.Where(Function(p) Not p.IsEmpty).Select(Function(p) p.YValues(0)))

                ' The first checkbox belongs to the first added average; unchecking it removes
                ' that series and leaves only the data.
                main.listaCheckboxow(0).Checked = False
                Assert.Equal(1, main.Wykres.Series.Count)
            End Sub)
    End Sub

    <Fact>
    Sub DifferencingUpToLevelTenAndNoFurther()
        Run(Sub(main)
                Load(main, "1", "4", "9", "16")
                Answering(AddressOf main.Button7.PerformClick, "1")
                ' Level 1 turns the squares 1, 4, 9, 16 into 3, 5, 7, while the values from before
                ' differencing are kept separately.
                Assert.Equal({3.0, 5, 7}, main.dane)
                Assert.Equal({3.0, 5, 7}, Column(main.DataGridView1, 1))
                Assert.Equal({1.0, 4, 9, 16}, main.danePrzedRozniocowaniem)

                ' Reloading first means level 2 starts from the original squares, giving 2 and 2.
                Load(main, "1", "4", "9", "16")
                Answering(AddressOf main.Button7.PerformClick, "2")
                Assert.Equal({2.0, 2}, main.dane)

                ' The blank answers go to any dialogs that open after the refusal; the data stays
                ' unchanged.
                Dim said = Answering(AddressOf main.Button7.PerformClick, "11", "", "")
                Assert.Contains("Maksymalny dostępny poziom różnicowania to 10.", said)
                Assert.Equal({2.0, 2}, main.dane)

                ' With only two values left, even level 1 is refused.
                said = Answering(AddressOf main.Button7.PerformClick, "1", "")
                Assert.Contains("Za mało danych dla tego poziomu różnicowania.", said)
                Assert.Equal({2.0, 2}, main.dane)
            End Sub)
    End Sub

    <Fact>
    Sub RelativeAndLogarithmicIncrements()
        Run(Sub(main)
                Load(main, "100", "110", "121")
                ' The relative increments are 110/100 - 1 = 0.1 and 121/110 - 1 = 0.1; three
                ' values give two increments.
                main.Button8.PerformClick()
                Assert.Equal(2, main.dane.Count)
                Assert.All(main.dane, Sub(x) Assert.Equal(0.1, x, 10))
                Assert.Equal({100.0, 110, 121}, main.danePrzedRozniocowaniem)

                Load(main, "100", "110", "121")
                main.Button10.PerformClick()
                Assert.Equal(2, main.dane.Count)
                ' Log increments are ln(110/100) and ln(121/110), both ln 1.1.
                Assert.All(main.dane, Sub(x) Assert.Equal(Math.Log(1.1), x, 10))
            End Sub)
    End Sub

    <Fact>
    Sub ForecastStepsAreAddedFromTheAverageAndRemovedFromTheEnd()
        Run(Sub(main)
                Load(main, "1", "2", "3", "4", "8")
                Answering(AddressOf main.Button1.PerformClick, "3")
                main.Button3.PerformClick()
                Assert.Equal(6, main.DataGridView1.Rows.Count)
                ' The first forecast step, row 5, is (3 + 4 + 8) / 3 = 5.
                Assert.Equal(5.0, Column(main.DataGridView1, 2)(5), 10)
                main.Button3.PerformClick()
                ' The next step counts the previous forecast as a value: (4 + 8 + 5) / 3.
                Assert.Equal((4 + 8 + 5) / 3, Column(main.DataGridView1, 2)(6), 10)

                ' Three removals against two forecast rows: the extra click leaves the five data
                ' rows and their values untouched.
                main.Button4.PerformClick()
                main.Button4.PerformClick()
                main.Button4.PerformClick()
                Assert.Equal(5, main.DataGridView1.Rows.Count)
                Assert.Equal({1.0, 2, 3, 4, 8}, Column(main.DataGridView1, 1))
            End Sub)
    End Sub

End Class
