Public Class LoadingTests

    <Fact>
    Sub PlainFileIsLoadedAndASecondReplacesIt()
        Run(Sub(main)
                Load(main, "1,5", "2,5", "4", "3")
                Assert.Equal({1.5, 2.5, 4, 3}, main.dane)
                Assert.Equal({1.0, 2, 3, 4}, Column(main.DataGridView1, 0))
                Assert.Equal({1.5, 2.5, 4, 3}, Column(main.DataGridView1, 1))
                Assert.Equal({1.5, 2.5, 4, 3}, main.Wykres.Series(0).Points.Select(Function(p) p.YValues(0)))
                Assert.True(main.GroupBox1.Enabled)
                Assert.Equal(2, main.TrackBar1.Maximum)

                Load(main, "7", "8", "9")
                Assert.Equal({7.0, 8, 9}, main.dane)
                Assert.Equal({7.0, 8, 9}, Column(main.DataGridView1, 1))
                Assert.Equal(1, main.TrackBar2.Maximum)
            End Sub)
    End Sub

End Class
