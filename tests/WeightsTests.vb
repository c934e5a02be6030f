''' <summary>Weighted averages set in Form2, and the search for optimal weights.</summary>
Public Class WeightsTests

    ''' <summary>Opens Form2 from "Średnią ważoną", answering its prompt for k.</summary>
    Private Shared Function OpenWeights(main As SredniaRuchomaSredniaWazona.Form1, k As String) As SredniaRuchomaSredniaWazona.Form2
        ' Opening Form2 asks for k, and Answering supplies it; Single() fails unless exactly one
        ' Form2 is open, so each test opens it once.
        Answering(AddressOf main.Button2.PerformClick, k)
        Return Application.OpenForms.OfType(Of SredniaRuchomaSredniaWazona.Form2)().Single()
    End Function

    ''' <summary>Types text into a weight cell as a user does, ending the edit.</summary>
    Private Shared Sub Type(grid As DataGridView, row As Integer, text As String)
        ' Editing through the cell's editor, rather than setting Cell.Value, makes the grid parse
        ' and commit the text the way typing would.
        grid.CurrentCell = grid.Rows(row).Cells(1)
        grid.BeginEdit(True)
        grid.EditingControl.Text = text
        grid.EndEdit()
    End Sub

    <Fact>
    Sub LinearWeightsReversedAndAppliedAsAColumn()
        Run(Sub(main)
                Load(main, "1", "2", "3", "4", "5")
                Dim weights = OpenWeights(main, "3")
                weights.ComboBox1.SelectedIndex = 0
                weights.Button3.PerformClick()
                ' Rule 0 with k=3 gives weights 1, 2 and 3 divided by their sum 6; Label5 shows
                ' the total, and the chart gets one point per weight.
                Assert.Equal({1 / 6, 2 / 6, 3 / 6}, Column(weights.DataGridView1, 1))
                Assert.Equal(1.0, CDbl(weights.Label5.Text), 10)
                Assert.Equal(3, weights.Wykres.Series(0).Points.Count)

                weights.Button2.PerformClick()
                ' Button2 reverses the column, so 3/6 now comes first.
                Assert.Equal({3 / 6, 2 / 6, 1 / 6}, Column(weights.DataGridView1, 1))
                weights.Button1.PerformClick()
                Assert.Equal("wi=3", main.DataGridView1.Columns(2).HeaderText)
                ' Row 3 holds the average of rows 0 to 2, with the first weight on the oldest
                ' value: 0.5·1 + 0.333·2 + 0.1667·3 ≈ 1.667.
                Assert.Equal(3 / 6 * 1 + 2 / 6 * 2 + 1 / 6 * 3, Column(main.DataGridView1, 2)(3), 10)
                Assert.Equal(2, main.Wykres.Series.Count)
            End Sub)
    End Sub

    <Fact>
    Sub TypedWeightsAreAppliedAndAnEmptyOneRefused()
        Run(Sub(main)
                Load(main, "10", "20", "30")
                Dim weights = OpenWeights(main, "2")
                weights.Button2.PerformClick()
                Type(weights.DataGridView1, 0, "0,3")
                ' Only one of the two weights is set, so Button1 shows this message and adds no
                ' column.
                Dim said = Answering(AddressOf weights.Button1.PerformClick)
                Assert.Equal({"W wagach występują puste wartości."}, said)
                Assert.Equal(2, main.DataGridView1.ColumnCount)

                Type(weights.DataGridView1, 1, "0,7")
                Assert.Equal(1.0, CDbl(weights.Label5.Text), 10)
                weights.Button1.PerformClick()
                ' Row 2 gets 0.3·10 + 0.7·20 = 17.
                Assert.Equal(17.0, Column(main.DataGridView1, 2)(2), 10)
            End Sub)
    End Sub

    <Fact>
    Sub EveryRuleSetsItsWeights()
        Run(Sub(main)
                Load(main, "1", "2", "3", "4", "5")
                Dim weights = OpenWeights(main, "3")
                Dim rule = Function(index As Integer, parameter As Integer)
                               weights.ComboBox1.SelectedIndex = index
                               ' NumericUpDown1 takes the parameter only for rules that show it.
                               If weights.NumericUpDown1.Visible Then weights.NumericUpDown1.Value = parameter
                               weights.Button3.PerformClick()
                               Return Column(weights.DataGridView1, 1)
                           End Function
                Assert.Equal({1 / 6, 2 / 6, 3 / 6}, rule(0, 0))
                ' Rule 1 raises each position to the parameter: 1, 8 and 27 over 36.
                Assert.Equal({1 / 36, 8 / 36, 27 / 36}, rule(1, 3))
                ' Rule 2 raises the parameter to each position: 3, 9 and 27 over 39.
                Assert.Equal({3 / 39, 9 / 39, 27 / 39}, rule(2, 3))
                ' Both sides are rounded to 12 digits so floating-point noise in ninths and
                ' elevenths does not fail the comparison.
                Assert.Equal({2 / 11, 3 / 11, 6 / 11}.Select(Function(w) Math.Round(w, 12)), rule(3, 0).Select(Function(w) Math.Round(w, 12)))
                Assert.False(weights.NumericUpDown1.Visible)
            End Sub)
    End Sub

    <Fact>
    Sub SearchFindsTheBestPairByMeAndRmseRefinesAndStops()
        Run(Sub(main)
                Load(main, "1", "4", "2", "5", "4", "7")
                Dim weights = OpenWeights(main, "2")
                weights.TabControl1.SelectedIndex = 1
                Dim search = Sub()
                                 weights.Button4.PerformClick()
                                 WaitFor(Function() weights.Button4.Enabled)
                             End Sub
                Dim best = Function() Column(weights.DataGridView3, 0)

                search()
                ' With k=2 and a step of 0.1 there are 11 pairs, from (0,1) to (1,0).
                Assert.Equal(11, weights.DataGridView2.Rows.Count)
                Assert.Equal({0.0, 1}, best())
                ' ME takes actual minus forecast. With (0,1) the forecast is the previous value,
                ' giving errors −2, 3, −1 and 3, whose mean is 0.75.
                Assert.Equal(0.75, CDbl(weights.Label9.Text), 10)

                weights.ComboBox2.SelectedIndex = 1
                search()
                Assert.Equal({0.8, 0.2}, best())
                Dim coarse = CDbl(weights.Label9.Text)
                ' Under RMSE, (0.8,0.2) forecasts 1.6, 3.6, 2.6 and 4.8 against 2, 5, 4 and 7. The
                ' squared errors sum to 8.92, so RMSE is √2.23.
                Assert.Equal(Math.Sqrt(2.23), coarse, 10)

                ' Button6 searches again in steps of 0.01 around the best pair. Here it finds
                ' (0.78,0.22) with a lower RMSE.
                weights.Button6.PerformClick()
                WaitFor(Function() weights.Button6.Enabled)
                Assert.Equal({0.78, 0.22}, best())
                Assert.True(CDbl(weights.Label9.Text) < coarse)

                weights.ComboBox3.SelectedIndex = 3
                weights.Button4.PerformClick()
                ' Button5 cancels the search started on the line above while it still runs. The
                ' cancelled search reports "Anulowano" and leaves no best row.
                Dim said = Answering(AddressOf weights.Button5.PerformClick)
                Assert.Equal({"Anulowano"}, said)
                WaitFor(Function() weights.Button4.Enabled)
                Assert.Empty(best())
            End Sub)
    End Sub

    <Fact>
    Sub SearchByMeKeepsTheErrorNearestZeroOfEveryTupleSummingToOne()
        Run(Sub(main)
                Load(main, "6", "1", "5", "2", "4", "3")
                Dim weights = OpenWeights(main, "3")
                weights.TabControl1.SelectedIndex = 1
                weights.Button4.PerformClick()
                WaitFor(Function() weights.Button4.Enabled)
                ' There are C(12,2) = 66 triples of tenths that sum to 1.
                Assert.Equal(66, weights.DataGridView2.Rows.Count)
                Assert.Equal({0.1, 0.7, 0.2}, Column(weights.DataGridView3, 0))
                ' With (0.1,0.7,0.2) the errors are −0.3, 0 and 0.3, so their mean is exactly
                ' zero.
                Assert.Equal(0.0, CDbl(weights.Label9.Text), 10)
                Assert.Equal({1.0, 2, 3}, Column(weights.DataGridView1, 0))

                weights.Button4.PerformClick()
                ' Refinement stays disabled while a search runs.
                Assert.False(weights.Button6.Enabled)
                WaitFor(Function() weights.Button4.Enabled)
            End Sub)
    End Sub

End Class
