Imports System.IO

''' <summary>Loading, dropping, pasting and copying a series.</summary>
Public Class LoadingTests
    ''' <summary>
    ''' Each line holds a date, time, open, high, low, close and volume; the close, for example
    ''' 1.1020, becomes the data value.
    ''' </summary>
    Private Shared ReadOnly Quotes As String() = {
        "2024.01.02,00:00,1.1000,1.1050,1.0950,1.1020,1200",
        "2024.01.03,00:00,1.1020,1.1100,1.1000,1.1080,900",
        "2024.01.04,00:00,1.1080,1.1090,1.0990,1.1010,1100"}

    <Fact>
    Sub PlainFileIsLoadedAndASecondReplacesIt()
        Run(Sub(main)
                ' Values written with a decimal comma, such as 1,5, load as 1.5.
                Load(main, "1,5", "2,5", "4", "3")
                Assert.Equal({1.5, 2.5, 4, 3}, main.dane)
                ' Column 0 numbers the rows from 1.
                Assert.Equal({1.0, 2, 3, 4}, Column(main.DataGridView1, 0))
                Assert.Equal({1.5, 2.5, 4, 3}, Column(main.DataGridView1, 1))
                Assert.Equal({1.5, 2.5, 4, 3}, main.Wykres.Series(0).Points.Select(Function(p) p.YValues(0)))
                Assert.True(main.GroupBox1.Enabled)
                ' Four values give the left bar a maximum of 2, and three values later give the
                ' right bar a maximum of 1, so both maxima follow the count of loaded values.
                Assert.Equal(2, main.TrackBar1.Maximum)
                ' The average added here is dropped by the next load, which leaves only the
                ' row-number and data columns.
                Answering(AddressOf main.Button1.PerformClick, "2")

                Load(main, "7", "8", "9")
                Assert.Equal({7.0, 8, 9}, main.dane)
                Assert.Equal({7.0, 8, 9}, Column(main.DataGridView1, 1))
                Assert.Equal(2, main.DataGridView1.ColumnCount)
                Assert.Equal(1, main.TrackBar2.Maximum)
                Answering(AddressOf main.Button1.PerformClick, "2")
                ' The new 2-term average on 7, 8, 9 leaves rows 0 and 1 empty and gives (7 + 8) /
                ' 2 = 7.5 in row 2.
                Assert.Equal({Double.NaN, Double.NaN, 7.5}, Column(main.DataGridView1, 2))
                Assert.Equal(2, main.Wykres.Series.Count)
            End Sub)
    End Sub

    <Fact>
    Sub QuoteFileChartsCandlesThatCanBeHidden()
        Run(Sub(main)
                Load(main, Quotes)
                Assert.Equal({1.102, 1.108, 1.101}, main.dane)
                Assert.Equal({1.102, 1.108, 1.101}, Column(main.DataGridView1, 1))
                Dim candles = main.Wykres.Series(1).Points
                Assert.Equal(3, candles.Count)
                ' The candle's values are high, low, open and close of the first quote line.
                Assert.Equal({1.105, 1.095, 1.1, 1.102}, candles(0).YValues)
                Assert.True(main.CheckBox1.Visible)

                ' Checking the box empties the candle series while the close line keeps all three
                ' points.
                main.CheckBox1.Checked = True
                Assert.Empty(main.Wykres.Series(1).Points)
                Assert.Equal(3, main.Wykres.Series(0).Points.Count)
            End Sub)
    End Sub

    <Fact>
    Sub QuoteTextAndPlainFileCanBeDroppedOnTheGrid()
        Run(Sub(main)
                Dim text As New DataObject(DataFormats.Text, String.Join(Environment.NewLine, Quotes))
                ' The drop is raised through the grid's protected OnDragDrop, as a user's drop
                ' would be.
                Raise(main.DataGridView1, "OnDragDrop", New DragEventArgs(text, 0, 0, 0, DragDropEffects.Copy, DragDropEffects.Copy))
                Assert.Equal({1.102, 1.108, 1.101}, Column(main.DataGridView1, 1))
                ' Four y values show that the dropped text was read as quotes and charted as
                ' candles.
                Assert.Equal(4, main.Wykres.Series(1).Points(0).YValues.Length)
                Assert.True(main.GroupBox1.Enabled)

                Dim file As New DataObject(DataFormats.FileDrop, {DataFile("5", "6,5", "8", "9")})
                ' The empty list shows that dropping a file opens no dialog at all.
                Assert.Empty(Answering(Sub() Raise(main.DataGridView1, "OnDragDrop", New DragEventArgs(file, 0, 0, 0, DragDropEffects.Copy, DragDropEffects.Copy))))
                Assert.Equal({5, 6.5, 8, 9}, main.dane)
                Assert.Equal({5, 6.5, 8, 9}, Column(main.DataGridView1, 1))
                ' A plain file gives only the data series, so the earlier candles are gone.
                Assert.Equal(1, main.Wykres.Series.Count)

                ' A last line without a line break still loads as a value.
                Dim lastWithoutNewLine As New DataObject(DataFormats.Text, "1" & Environment.NewLine & "2")
                Raise(main.DataGridView1, "OnDragDrop", New DragEventArgs(lastWithoutNewLine, 0, 0, 0, DragDropEffects.Copy, DragDropEffects.Copy))
                Assert.Equal({1.0, 2}, main.dane)
                Dim withText As New DataObject(DataFormats.Text, "1" & Environment.NewLine & "x" & Environment.NewLine)
                ' Text that is not a number ends in a single error message rather than a load.
                Dim said = Answering(Sub() Raise(main.DataGridView1, "OnDragDrop", New DragEventArgs(withText, 0, 0, 0, DragDropEffects.Copy, DragDropEffects.Copy)))
                Assert.StartsWith("coś poszło nie tak", said.Single())
            End Sub)
    End Sub

    <Fact>
    Sub ValuesArePastedAndTheSelectionCopied()
        Run(Sub(main)
                Clipboard.SetText(String.Join(Environment.NewLine, Quotes))
                Dim rightClick As New MouseEventArgs(MouseButtons.Right, 1, 20, 20, 0)
                ' A right mouse button release on the grid opens its context menu, which MenuItem
                ' then searches.
                Raise(main.DataGridView1, "OnMouseUp", rightClick)
                ' The blank answer goes to the paste prompt; the quote text still charts as
                ' candles, giving two series.
                Answering(AddressOf MenuItem("Wklej").PerformClick, "")
                Assert.Equal(2, main.Wykres.Series.Count)

                Clipboard.SetText("3" & Environment.NewLine & "4,5" & Environment.NewLine & "6" & Environment.NewLine & "7,5" & Environment.NewLine)
                Raise(main.DataGridView1, "OnMouseUp", rightClick)
                Dim prompts = Answering(AddressOf MenuItem("Wklej").PerformClick, "")
                ' Plain values pasted with a blank answer need just one prompt and are split by
                ' lines.
                Assert.Single(prompts)
                Assert.Equal({3, 4.5, 6, 7.5}, main.dane)
                Assert.Equal({3, 4.5, 6, 7.5}, Column(main.DataGridView1, 1))
                Assert.Equal(1, main.Wykres.Series.Count)

                main.DataGridView1.ClearSelection()
                main.DataGridView1.Rows(1).Cells(1).Selected = True
                ' The clipboard is first set to other text, so the copy is shown to replace it.
                Clipboard.SetText("nothing")
                Raise(main.DataGridView1, "OnMouseUp", rightClick)
                MenuItem("Kopiuj").PerformClick()
                ' The copied cell, row 1 of the data column, holds 4.5 and comes out as 4,5; Trim
                ' drops any line break after it.
                Assert.Equal("4,5", Clipboard.GetText().Trim())

                Clipboard.SetText("7;8")
                Raise(main.DataGridView1, "OnMouseUp", rightClick)
                ' The answer ; acts as the separator, so 7;8 splits into 7 and 8.
                Answering(AddressOf MenuItem("Wklej").PerformClick, ";")
                Assert.Equal({7.0, 8}, main.dane)

                Clipboard.SetText("7;x")
                Raise(main.DataGridView1, "OnMouseUp", rightClick)
                Dim said = Answering(AddressOf MenuItem("Wklej").PerformClick, ";")
                ' The first dialog is the separator prompt, so the error message is the second one
                ' collected.
                Assert.StartsWith("coś poszło nie tak", said(1))
            End Sub)
    End Sub

    <Fact>
    Sub FileWithTextIsNotShownAndTheNextLoadsAlone()
        Run(Sub(main)
                Load(main, "1", "dwa", "3")
                ' A file with a word among the numbers leaves the grid empty and the controls
                ' disabled.
                Assert.Equal(0, main.DataGridView1.Rows.Count)
                Assert.False(main.GroupBox1.Enabled)

                Load(main, "4", "5")
                ' The next file loads on its own, with nothing carried over from the failed one.
                Assert.Equal({4.0, 5}, main.dane)
                Assert.Equal({4.0, 5}, Column(main.DataGridView1, 1))
            End Sub)
    End Sub

End Class
