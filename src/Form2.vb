''' <summary>
''' Lets the user set k weights for a weighted moving average of Form1.dane, either by typing them,
''' by filling them from a preset, or by a grid search for the weights with the smallest mean or
''' root-mean-square one-step error. A search first builds the candidate values on the UI thread.
''' BackgroundWorker1 then runs Permute to collect every k-tuple of candidates that sums to 1, and
''' its completion starts BackgroundWorker2, which scores each tuple with sprawdzajWagi and keeps
''' the best. The worker threads share the form's lists and flags with the UI thread and reach
''' controls through Invoke or ReportProgress. Button6 repeats the search with a ten times finer
''' step in a window around the last best weights, and Button1 hands the weights to Form1's
''' sredniazwagami.
''' </summary>
Public Class Form2
    ''' <summary>
    ''' Number of weights, which is how many preceding points each prediction uses; it sets the
    ''' grid's row count, the Permute depth and the first point sprawdzajWagi can predict.
    ''' </summary>
    Private k As Integer
    ''' <summary>
    ''' Weights read from the grid by Button1 in row order, before they are copied to
    ''' Form1.listaWag.
    ''' </summary>
    Dim mojewagi As New List(Of Double)
    Private mojedane As New List(Of Double)
    ''' <summary>
    ''' Cancel flag set by Button5; Permute and the BackgroundWorker2 loop read this flag rather
    ''' than CancellationPending.
    ''' </summary>
    Dim stopp As Boolean = False
    ''' <summary>
    ''' Candidate values for a single weight, each rounded to liczbaCyfr digits and kept within
    ''' 0..1; Permute draws every position of a tuple from it.
    ''' </summary>
    Private wartosciWag As New List(Of Double)
    ''' <summary>
    ''' Each accepted tuple as text: values joined by ";", then "=" and the sum.
    ''' </summary>
    Dim bufor As New List(Of String)
    ''' <summary>
    ''' Each accepted tuple as its array of value strings, in generation order; BackgroundWorker2
    ''' scores them, and their count decides whether the results table is filled.
    ''' </summary>
    Dim bufferList As New List(Of String())
    ''' <summary>
    ''' Per-position lower and upper bounds that Button6 sets around the previous best weights; they
    ''' are empty during a first search, which turns off the window check in Permute.
    ''' </summary>
    Dim mojprzedzialLow As New List(Of Double)
    Dim mojprzedzialmax As New List(Of Double)
    ''' <summary>
    ''' Error of each scored tuple, matched to wspolczynnikiWag by index, kept only when there are
    ''' fewer than 10000 tuples and shown in DataGridView2.
    ''' </summary>
    Dim najmniejsze As New List(Of Double)
    Dim wspolczynnikiWag As New List(Of String())
    ''' <summary>
    ''' Best error so far and its tuple; an empty array in wspolczynnikiWagNajmniejsze marks that
    ''' nothing has been scored yet in the current search.
    ''' </summary>
    Dim najmniejsza As Double
    Dim wspolczynnikiWagNajmniejsze() As String
    Private anulowano As Boolean = False
    ''' <summary>
    ''' Step of the current grid: ComboBox3's value after Button4, then a tenth of the previous step
    ''' after each Button6 click.
    ''' </summary>
    Dim uzytezmniejszenie As Double
    ''' <summary>
    ''' Digits that values are rounded to: 3 for the first ComboBox3 entry, 6 for the second, and
    ''' one more per refinement.
    ''' </summary>
    Dim liczbaCyfr As Integer

    Private Sub Form2_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load
        Try
            ' A reply that cannot be read as a number throws on conversion to Integer, and the
            ' Catch closes the form; a decimal reply is rounded to a whole number.
            k = InputBox("Wprować wartość współczynnika stałej wygładzania (wartość musi być cyfrą ze zbioru liczb całkowitych)")
        Catch ex As Exception
            Me.Close()
        End Try
        If Not IsNumeric(k) Then
            Do
                Try
                    k = InputBox("Wprować wartość współczynnika stałej wygładzania (wartość musi być cyfrą ze zbioru liczb całkowitych)")
                    If IsNumeric(k) Then
                        Exit Do
                    Else
                        If k = "" Then
                            Exit Sub
                        End If
                    End If
                Catch ex As Exception
                    Me.Close()
                End Try
            Loop
        End If

        ' A zero or negative k would give no weight rows.
        If Not IsNumeric(k) Or k <= 0 Then
            Me.Close()
        End If
        Label2.Text = k.ToString
        mojedane = Form1.dane
        DataGridView1.ColumnCount = 2
        DataGridView1.Columns(0).Name = "t"
        DataGridView1.Columns(0).ReadOnly = True
        DataGridView1.Columns(0).Width = 50
        DataGridView1.Columns(1).Name = "Waga"
        DataGridView1.Columns(1).AutoSizeMode = DataGridViewAutoSizeColumnMode.Fill
        ' One row per weight, numbered 1..k in the read-only t column; the Waga cells start empty,
        ' so Button1 and CellEndEdit reject the set until every cell is typed in or filled from a
        ' preset.
        For i As Integer = 0 To k - 1
            DataGridView1.Rows.Add()
            DataGridView1.Rows.Item(i).Cells(0).Value = i + 1
            DataGridView1.Rows.Item(i).Cells(0).Style.Alignment = DataGridViewContentAlignment.MiddleLeft
            DataGridView1.Rows.Item(i).Cells(1).Value = ""
        Next

        ' Defaults to the first error measure and the first step, so Button4 can read both.
        ComboBox2.SelectedIndex = 0
        ComboBox3.SelectedIndex = 0
    End Sub

    Private Sub Button1_Click(sender As System.Object, e As System.EventArgs) Handles Button1.Click
        ' Cleared first, so a rejected earlier attempt leaves no stale weights behind.
        mojewagi.Clear()
        For i As Integer = 0 To DataGridView1.RowCount - 1
            ' Any blank or non-numeric cell aborts with a message before Form1.listaWag is
            ' touched, so this form hands Form1 only a complete set of k numbers.
            If Trim(DataGridView1.Rows.Item(i).Cells(1).Value) <> "" Then
                If IsNumeric(DataGridView1.Rows.Item(i).Cells(1).Value) Then
                    mojewagi.Add(DataGridView1.Rows.Item(i).Cells(1).Value)
                Else
                    MsgBox("Wpisane wartośći w wagach muszą być liczbami, średnik wykorzystywany do oddzielenia wartości dziesiętynych to przecinek.")
                    Exit Sub
                End If
            Else
                MsgBox("W wagach występują puste wartości.")
                Exit Sub
            End If
        Next

        Form1.listaWag.Clear()
        For i As Integer = 0 To mojewagi.Count - 1
            Form1.listaWag.Add(mojewagi(i))
        Next
        Application.DoEvents()
        Form1.sredniazwagami(k)
        Me.Close()
    End Sub

    Private Sub DataGridView1_CellEndEdit(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DataGridView1.CellEndEdit
        ' Any blank or non-numeric cell ends the handler silently and leaves the previous sum and
        ' chart in place, so partial entry produces no message.
        Dim suma As Double
        For i As Integer = 0 To DataGridView1.RowCount - 1
            If Trim(DataGridView1.Rows.Item(i).Cells(1).Value) <> "" Then
                If IsNumeric(DataGridView1.Rows.Item(i).Cells(1).Value) Then
                    suma += DataGridView1.Rows.Item(i).Cells(1).Value
                Else
                    Exit Sub
                End If
            Else
                Exit Sub
            End If
        Next
        Label5.Text = suma.ToString
        tworz_wykres()
    End Sub

    Private Sub tworz_wykres()
        ' Plots the weights in row order at x = 0..k-1, with four-decimal labels.
        With Wykres.Series(0)
            .IsValueShownAsLabel = True
            .LabelFormat = "N4"
            .MarkerStyle = DataVisualization.Charting.MarkerStyle.Square
            .MarkerSize = 5
            .ChartType = DataVisualization.Charting.SeriesChartType.Line
            .Points.Clear()
            .Name = "wt"
            .BorderWidth = 2
            For i As Integer = 0 To DataGridView1.RowCount - 1
                ' Dividing by 1 makes Visual Basic convert the cell value, whether typed or
                ' preset, to a number before it is plotted.
                .Points.AddXY(i, DataGridView1.Rows.Item(i).Cells(1).Value / 1)
            Next
        End With
    End Sub

    Private Sub Button4_Click(sender As System.Object, e As System.EventArgs) Handles Button4.Click
        stopp = False
        wartosciWag.Clear()
        bufor.Clear()
        bufferList.Clear()
        DataGridView2.Rows.Clear()
        DataGridView3.Rows.Clear()

        liczbaCyfr = (ComboBox3.SelectedIndex + 1) * 3
        Dim poczatek As Double = 0
        ' The end is one step past 1 so that 1 itself survives floating-point drift in the loop
        ' variable; rounding to liczbaCyfr digits removes the drift, and the filter drops anything
        ' above 1. A step of 0.1 yields 0, 0.1, …, 1.
        Dim koniec As Double = 1 + CDec(ComboBox3.Text)
        Dim krok As Double = CDec(ComboBox3.Text)

        For i As Double = poczatek To koniec Step krok
            If Math.Round(i, liczbaCyfr) >= 0 Then
                If Math.Round(i, liczbaCyfr) <= 1 Then
                    wartosciWag.Add(Math.Round(i, liczbaCyfr).ToString)  ' Add wartości do kolekcji
                End If
            End If
        Next i

        Label8.Text = "Obliczanie ilości kombinacji"
        ' The step is kept for Button6, which refines around the best result.
        uzytezmniejszenie = ComboBox3.Text
        najmniejsze.Clear()
        wspolczynnikiWag.Clear()
        najmniejsza = 0
        Label10.Text = ComboBox2.Text
        ' An empty array, not Nothing, so sprawdzajWagi can test Count to spot the first tuple.
        wspolczynnikiWagNajmniejsze = New String() {}
        ' Clearing the windows makes Permute skip the per-position check for this first,
        ' full-range search.
        mojprzedzialLow.Clear()
        mojprzedzialmax.Clear()

        ' Permute runs on the worker thread; the worker's completion handler starts
        ' BackgroundWorker2.
        BackgroundWorker1.RunWorkerAsync()
        ' These controls stay disabled until BackgroundWorker2 completes.
        ComboBox2.Enabled = False
        ComboBox3.Enabled = False
        Button4.Enabled = False
        Button6.Enabled = False

    End Sub

    Private Sub Button5_Click(sender As System.Object, e As System.EventArgs) Handles Button5.Click
        ' stopp halts the work: Permute stops recursing, and the scoring loop exits before its
        ' next tuple. BackgroundWorker1's completion still starts BackgroundWorker2, whose loop
        ' then exits at once, and its completion re-enables Button4 and Button6 without touching
        ' the best-weights grid.
        stopp = True
        BackgroundWorker1.CancelAsync()
        BackgroundWorker2.CancelAsync()
        ComboBox2.Enabled = True
        ComboBox3.Enabled = True
        MsgBox("Anulowano")
    End Sub

    Private Sub BackgroundWorker1_DoWork(sender As Object, e As System.ComponentModel.DoWorkEventArgs) Handles BackgroundWorker1.DoWork
        Permute("", k, bufor)
    End Sub

    Private Sub BackgroundWorker1_RunWorkerCompleted(sender As Object, e As System.ComponentModel.RunWorkerCompletedEventArgs) Handles BackgroundWorker1.RunWorkerCompleted
        ProgressBar1.Value = 1
        ' Scoring starts only after every tuple has been generated, so the 10000 check in
        ' sprawdzajWagi reads the final bufferList count.
        BackgroundWorker2.RunWorkerAsync()
    End Sub


    ''' <summary>
    ''' Builds every k-long tuple of grid values from wartosciWag as a ";"-joined string, one
    ''' recursion level per weight. Tuples explored grow as n^k: with step 0,1 there are 11 values,
    ''' so k = 2 gives 121 tuples and k = 4 gives 14641.
    ''' </summary>
    Public Sub Permute(Root As String, Depth As Integer, ByVal Buffer As List(Of String))
        ' Repeated values are not removed, so a value present twice in wartosciWag, as when
        ' Button6 windows overlap, yields repeated tuples that are each scored.
        For Each waga As Double In wartosciWag
            ' Depth counts the weights still to choose; at the last one the whole tuple is
            ' assembled from Root plus this value.
            If Depth <= 1 Then                'dla Depth = 1
                Dim wewnetrznewagi() As String = (Root & waga.ToString).Split(";")

                ' Decimal addition keeps tenths and hundredths exact, so 0.1 + 0.2 + 0.7 compares
                ' equal to 1, where Double addition might not.
                Dim suma As Decimal = 0
                Dim pozaPrzedzialem As Boolean = False
                For i As Integer = 0 To wewnetrznewagi.Count - 1
                    If Not pozaPrzedzialem Then
                        suma += wewnetrznewagi(i)

                        ' mojprzedzialLow is filled only by Button6. wartosciWag then holds the
                        ' union of all weights' windows, so each weight is checked against its own
                        ' window, and a miss zeroes the sum so the tuple is dropped.
                        If mojprzedzialLow.Count > 0 Then
                            If wewnetrznewagi(i) >= mojprzedzialLow(i) And
                                wewnetrznewagi(i) <= mojprzedzialmax(i) Then
                            Else
                                pozaPrzedzialem = True
                                suma = 0
                            End If
                        End If

                    End If

                Next


                ' Only tuples whose weights add up to exactly 1, summed as decimals, are kept;
                ' bufferList is what BackgroundWorker2 scores.
                If suma = 1 Then
                    bufferList.Add(wewnetrznewagi)
                    Buffer.Add(Root & waga.ToString & "=" & suma.ToString)
                    ' Invoke runs the label update on the UI thread, because Permute runs on
                    ' BackgroundWorker1's thread.
                    Label8.Invoke(New MethodInvoker(Sub() Label8.Text = "Obliczanie ilości kombinacji: " & bufferList.Count.ToString))
                End If

            Else

                ' Checked on each pass; after a cancel the current level still finishes its loop
                ' but opens no deeper branches.
                If Not stopp Then
                    Permute(Root & waga.ToString & ";", Depth - 1, Buffer)
                End If

            End If
        Next
    End Sub



    Private Sub sprawdzajWagi(ByVal listaWagwewnetrznych() As String)
        Dim rodzajpomiaru As Integer
        Dim sumaBledow As Double = 0
        ' The measure is read through Invoke because this runs on BackgroundWorker2's thread;
        ' index 0 is ME and 1 is RMSE.
        ComboBox2.Invoke(New MethodInvoker(Sub() rodzajpomiaru = ComboBox2.SelectedIndex))

        For i As Integer = 0 To mojedane.Count - 1
            ' Only points with k predecessors are predicted, so mojedane.Count - k points
            ' contribute, and that count is the divisor below.
            If i >= k Then

                Dim suma As Double = 0
                Dim index As Integer = 0
                ' Weight index 0 multiplies the oldest point, i - k, and index k - 1 the newest, i
                ' - 1. Example: data 1, 2, 3 with weights 0.3 and 0.7 predicts 1*0.3 + 2*0.7 = 1.7
                ' for the third point, an error of 1.3.
                For i2 As Integer = i - k To i - 1

                    suma += mojedane(i2) * CDec(listaWagwewnetrznych(index))
                    index += 1
                Next
                If rodzajpomiaru = 0 Then
                    ' ME keeps the sign, so over- and under-predictions can cancel out.
                    sumaBledow += (mojedane(i) - suma)  'ME
                ElseIf rodzajpomiaru = 1 Then
                    sumaBledow += (mojedane(i) - suma) ^ 2  'RMSE
                End If
            End If
        Next

        ' The first tuple scored seeds the best. Later ones replace it only if strictly nearer zero,
        ' so ties keep the earlier tuple; a signed mean error is judged by its size.
        If wspolczynnikiWagNajmniejsze.Count = 0 Then
            If rodzajpomiaru = 0 Then
                najmniejsza = sumaBledow / (mojedane.Count - k)
            ElseIf rodzajpomiaru = 1 Then
                najmniejsza = Math.Sqrt(sumaBledow / (mojedane.Count - k))
            End If

            wspolczynnikiWagNajmniejsze = listaWagwewnetrznych
        Else
            Dim blad As Double
            If rodzajpomiaru = 0 Then
                blad = sumaBledow / (mojedane.Count - k)
            ElseIf rodzajpomiaru = 1 Then
                blad = Math.Sqrt(sumaBledow / (mojedane.Count - k))
            End If

            If Math.Abs(blad) < Math.Abs(najmniejsza) Then
                najmniejsza = blad
                wspolczynnikiWagNajmniejsze = listaWagwewnetrznych
            End If
        End If


        ' bufferList is complete by now, so this test gives the same answer for every tuple of a
        ' search: all results are kept for the table, or none.
        If bufferList.Count < 10000 Then
            If rodzajpomiaru = 0 Then
                najmniejsze.Add(sumaBledow / (mojedane.Count - k))
            ElseIf rodzajpomiaru = 1 Then
                najmniejsze.Add(Math.Sqrt(sumaBledow / (mojedane.Count - k)))
            End If
            wspolczynnikiWag.Add(listaWagwewnetrznych)
        End If
    End Sub

    Private Sub BackgroundWorker2_DoWork(sender As Object, e As System.ComponentModel.DoWorkEventArgs) Handles BackgroundWorker2.DoWork

        For i As Integer = 0 To bufferList.Count - 1

            If Not stopp Then
                Label8.Invoke(New MethodInvoker(Sub() Label8.Text = "Obliczanie: " & (i + 1).ToString & "/" & bufferList.Count.ToString))
                sprawdzajWagi(bufferList(i))
                ' (i + 1) * 100 / Count is a Double, rounded when it is passed as the percentage;
                ' 1 of 3 gives 33.
                BackgroundWorker2.ReportProgress((i + 1) * 100 / bufferList.Count)
            Else
                Exit For
            End If

        Next
    End Sub

    Private Sub BackgroundWorker2_RunWorkerCompleted(sender As Object, e As System.ComponentModel.RunWorkerCompletedEventArgs) Handles BackgroundWorker2.RunWorkerCompleted
        ComboBox2.Enabled = True
        ComboBox3.Enabled = True
        ' Lists every scored tuple with its error in scoring order, including those scored before
        ' a cancel.
        If bufferList.Count < 10000 Then
            For i As Integer = 0 To najmniejsze.Count - 1
                DataGridView2.Rows.Add()
                Dim wier As String = ""
                ' Each tuple becomes one "a ; b ; " string in the first column.
                For i2 As Integer = 0 To wspolczynnikiWag(i).Count - 1
                    wier &= wspolczynnikiWag(i)(i2) & " ; "
                Next
                DataGridView2.Rows.Item(DataGridView2.Rows.Count - 1).Cells(0).Value = wier
                DataGridView2.Rows.Item(DataGridView2.Rows.Count - 1).Cells(1).Value = najmniejsze(i).ToString
            Next
        End If
        'Wyświetlanie wykresu najlepszych wag
        If Not stopp Then
            ' The weight grid is rebuilt from the best tuple, so Button1 would pass these weights
            ' to Form1; if no tuple summed to 1, the grid ends up empty.
            DataGridView1.Rows.Clear()
            Label9.Text = najmniejsza.ToString
            For i As Integer = 0 To wspolczynnikiWagNajmniejsze.Count - 1
                DataGridView3.Rows.Add()
                DataGridView3.Rows.Item(DataGridView3.Rows.Count - 1).Cells(0).Value = wspolczynnikiWagNajmniejsze(i).ToString
                DataGridView1.Rows.Add()
                DataGridView1.Rows.Item(DataGridView1.Rows.Count - 1).Cells(0).Value = (i + 1).ToString()
                DataGridView1.Rows.Item(DataGridView1.Rows.Count - 1).Cells(1).Value = wspolczynnikiWagNajmniejsze(i).ToString
            Next

            Dim suma As Double = 0
            For i As Integer = 0 To DataGridView1.RowCount - 1
                If Trim(DataGridView1.Rows.Item(i).Cells(1).Value) <> "" Then
                    If IsNumeric(DataGridView1.Rows.Item(i).Cells(1).Value) Then
                        suma += DataGridView1.Rows.Item(i).Cells(1).Value
                    Else
                        Exit Sub
                    End If
                Else
                    Exit Sub
                End If
            Next
            Label5.Text = suma.ToString
            tworz_wykres()
        End If


        Button6.Enabled = True
        Button4.Enabled = True

    End Sub

    Private Sub BackgroundWorker2_ProgressChanged(sender As Object, e As System.ComponentModel.ProgressChangedEventArgs) Handles BackgroundWorker2.ProgressChanged
        ProgressBar1.Value = e.ProgressPercentage
    End Sub

    Private Sub Button6_Click(sender As System.Object, e As System.EventArgs) Handles Button6.Click
        ' Math.Round accepts at most 15 digits for a Double, so refinement stops once one more
        ' digit would exceed that.
        If liczbaCyfr + 1 <= 15 Then
            stopp = False
            wartosciWag.Clear()
            bufor.Clear()
            bufferList.Clear()
            DataGridView2.Rows.Clear()
            DataGridView3.Rows.Clear()
            mojprzedzialLow.Clear()
            mojprzedzialmax.Clear()
            liczbaCyfr += 1
            ' Each click divides the step by ten, for example 0.1 becomes 0.01.
            uzytezmniejszenie = uzytezmniejszenie * 0.1

            ' Reads the previous search's best tuple, which is reset only further down, so these
            ' steps must stay in this order.
            For i As Integer = 0 To wspolczynnikiWagNajmniejsze.Count - 1
                ' Each weight gets its own window of five new steps on either side. Example: best
                ' 0.3 with new step 0.01 gives 0.25 to 0.35, 11 values, and the filter below clips
                ' them to 0..1.
                mojprzedzialLow.Add(CDbl(wspolczynnikiWagNajmniejsze(i)) - uzytezmniejszenie * 5)
                mojprzedzialmax.Add(CDbl(wspolczynnikiWagNajmniejsze(i)) + uzytezmniejszenie * 5)
                Dim poczatek As Double = CDbl(wspolczynnikiWagNajmniejsze(i)) - uzytezmniejszenie * 5
                Dim koniec As Double = CDbl(wspolczynnikiWagNajmniejsze(i)) + uzytezmniejszenie * 5
                Dim krok As Double = CDec(uzytezmniejszenie)


                For j As Double = poczatek To koniec Step krok
                    If Math.Round(j, liczbaCyfr) >= 0 Then
                        If Math.Round(j, liczbaCyfr) <= 1 Then
                            ' Values from all windows go into one shared list, so Permute tries
                            ' every window's values at every position and rejects values outside
                            ' that position's own window.
                            wartosciWag.Add(Math.Round(j, liczbaCyfr).ToString)  ' Add wartości do kolekcji
                        End If
                    End If
                Next j
            Next

            Label8.Text = "Obliczanie ilości kombinacji"
            najmniejsze.Clear()
            wspolczynnikiWag.Clear()
            najmniejsza = 0
            Label10.Text = ComboBox2.Text
            wspolczynnikiWagNajmniejsze = New String() {}
            BackgroundWorker1.RunWorkerAsync()
            ComboBox2.Enabled = False
            ComboBox3.Enabled = False
            Button4.Enabled = False
            Button6.Enabled = False

        End If
    End Sub

    Private Sub Button3_Click(sender As System.Object, e As System.EventArgs) Handles Button3.Click
        Dim suma As Double
        ' Linear preset: weight i / (1 + 2 + … + k). For k = 3 this gives 1/6, 2/6, 3/6, with the
        ' largest on the last row, which multiplies the newest point in sprawdzajWagi.
        If ComboBox1.SelectedIndex = 0 Then
            Dim sumaDoLiczenia As Integer = 0
            For i As Integer = 0 To k
                sumaDoLiczenia += i
            Next
            For i As Integer = 1 To k
                DataGridView1.Rows(i - 1).Cells(1).Value = i / sumaDoLiczenia
            Next
        ElseIf ComboBox1.SelectedIndex = 1 Then
            ' Raising the minimum to 1 also lifts any lower value left from the geometric preset.
            ' Weights are i^p / Σ i^p, so k = 3 and p = 2 give 1/14, 4/14, 9/14.
            NumericUpDown1.Minimum = 1
            Dim sumaDoLiczenia As Integer = 0
            For i As Integer = 0 To k
                sumaDoLiczenia += i ^ (NumericUpDown1.Value)
            Next
            For i As Integer = 1 To k
                DataGridView1.Rows(i - 1).Cells(1).Value = (i ^ (NumericUpDown1.Value)) / sumaDoLiczenia
            Next
        ElseIf ComboBox1.SelectedIndex = 2 Then
            ' Geometric preset: a^i / (a + a² + … + a^k); a may be negative, which makes the
            ' weights alternate in sign.
            NumericUpDown1.Minimum = -10
            Dim sumaDoLiczenia As Double = 0
            For i As Integer = 1 To k
                sumaDoLiczenia += NumericUpDown1.Value ^ i
            Next
            ' A zero sum, as with a = 0, or a = -1 and an even k, would divide by zero, so the
            ' cells are left as they were.
            If sumaDoLiczenia = 0 Then Exit Sub
            For i As Integer = 1 To k
                DataGridView1.Rows(i - 1).Cells(1).Value = (NumericUpDown1.Value ^ i) / sumaDoLiczenia
            Next
        ElseIf ComboBox1.SelectedIndex = 3 Then
            Dim sumaDoLiczenia As Double = 0
            ' Weights (1 / (k + 1 - i)) / (1 + 1/2 + … + 1/k); for k = 3: 2/11, 3/11, 6/11.
            For i As Integer = 1 To k
                sumaDoLiczenia += 1 / i
            Next
            For i As Integer = 1 To k
                DataGridView1.Rows(i - 1).Cells(1).Value = (1 / (k + 1 - i)) / sumaDoLiczenia
            Next
        End If
        ' Sum and chart refresh after any preset; with no option selected they reflect the cells
        ' as they stand.
        For i As Integer = 0 To DataGridView1.RowCount - 1
            If Trim(DataGridView1.Rows.Item(i).Cells(1).Value) <> "" Then
                If IsNumeric(DataGridView1.Rows.Item(i).Cells(1).Value) Then
                    suma += DataGridView1.Rows.Item(i).Cells(1).Value
                Else
                    Exit Sub
                End If
            Else
                Exit Sub
            End If
        Next
        Label5.Text = suma.ToString
        tworz_wykres()
    End Sub

    Private Sub ComboBox1_SelectedIndexChanged(sender As Object, e As System.EventArgs) Handles ComboBox1.SelectedIndexChanged
        ' The number box is the exponent for preset 1 and the base for preset 2; the other presets
        ' take no parameter.
        If ComboBox1.SelectedIndex = 1 Or ComboBox1.SelectedIndex = 2 Then
            NumericUpDown1.Visible = True
        Else
            NumericUpDown1.Visible = False
        End If
    End Sub

    ''' <summary>
    ''' Reversing moves the largest weight to the other end of the window, since weight 0 applies to
    ''' the oldest point. Nothing is reversed unless every cell holds a number.
    ''' </summary>
    Private Sub Button2_Click(sender As System.Object, e As System.EventArgs) Handles Button2.Click
        Dim lista As New List(Of Double)
        Dim listaOd As List(Of Double)
        For i As Integer = 0 To DataGridView1.Rows.Count - 1
            If Not IsNumeric(DataGridView1.Rows(i).Cells(1).Value) Then Exit Sub
            lista.Add(DataGridView1.Rows(i).Cells(1).Value)
        Next
        listaOd = New List(Of Double)

        ' A reversed copy is built first, because writing back in place would overwrite values not
        ' yet read.
        For i As Integer = lista.Count - 1 To 0 Step -1
            listaOd.Add(lista(i))
        Next

        For i As Integer = 0 To DataGridView1.Rows.Count - 1
            DataGridView1.Rows(i).Cells(1).Value = listaOd(i)
        Next
        ' Reversing leaves the sum unchanged, so only the chart is redrawn.
        tworz_wykres()
    End Sub
End Class
