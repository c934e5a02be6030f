' Loads a numeric series from an opened file, a drop on the grid or the clipboard, either one
' value per line or comma-separated price bars, and keeps it in dane, with the bar fields in
' parallel lists. The series is shown in a grid with t and yt columns and drawn on a chart whose
' two track bars hide points at the left and right ends. Moving-average and weighted-average
' columns can be added, each recorded in mojalista with its kind, window, column index and
' weights, and extended past the data by appended forecast rows. Differencing, relative-change and
' log-change buttons replace dane with the transformed series, rebuild the grid and set flags that
' make the chart start one point later and drop the price bars. Most actions end in tworz_wykres,
' which redraws everything from dane, the bar lists, the grid columns and the header checkboxes,
' so these must agree before it runs.
Imports System.Runtime.InteropServices
Imports System.Windows.Forms.DataVisualization.Charting
Public Class Form1
    ''' <summary>
    ''' True until the first load completes; the first load and later loads take different paths in
    ''' WczytajDane_Click.
    ''' </summary>
    Private pierwszeWczytanie As Boolean = True
    ''' <summary>
    ''' The series itself: index i is grid row i and chart X value i. Loaders fill it, and the
    ''' transform buttons replace its contents in place.
    ''' </summary>
    Public dane As New List(Of Double)
    ''' <summary>
    ''' One entry per average column, in the order the columns were added. Button3 walks it to
    ''' compute each column's value for a new forecast row, and generujTabele and the transform
    ''' buttons clear it together with the columns.
    ''' </summary>
    Public mojalista As New List(Of Tuple(Of Int32, Int32, Int32, String, List(Of Double)))
    ''' <summary>
    ''' Weights for sredniazwagami, applied oldest value first. They are copied into the new
    ''' column's entry in mojalista when a weighted column is made.
    ''' </summary>
    Public listaWag As New List(Of Double)
    ''' <summary>
    ''' Header checkboxes of the average columns, in column order; tworz_wykres draws column j only
    ''' while listaCheckboxow(j - 2) is checked.
    ''' </summary>
    Public listaCheckboxow As New List(Of CheckBox)
    ''' <summary>
    ''' Grid column index of each header checkbox, which RowPostPaint uses to place it.
    ''' </summary>
    Public listaPolozenia As New List(Of Int32)
    ''' <summary>
    ''' Date and time of each bar, joined with a space; WczytajNotowania fills it and WyczyscDane
    ''' empties it.
    ''' </summary>
    Dim ListaDat As New List(Of String)
    ''' <summary>
    ''' Bar fields of loaded quotes, one entry per line in file order. All four stay empty for a
    ''' plain series, which is how tworz_wykres tells the two kinds apart.
    ''' </summary>
    Public low1 As New List(Of Double)
    Public close1 As New List(Of Double)
    Public open1 As New List(Of Double)
    Public high1 As New List(Of Double)
    ''' <summary>
    ''' Differencing level set by Button7; -1 means no differencing. Any other value makes
    ''' tworz_wykres skip the price bars and makes new averages redraw from index 1.
    ''' </summary>
    Public PoziomZroznicowania As Integer = -1
    ''' <summary>
    ''' Copy of dane taken just before each transform, so it holds the series as it was before the
    ''' latest transform, not necessarily the series as loaded.
    ''' </summary>
    Public danePrzedRozniocowaniem As New List(Of Double)
    ''' <summary>
    ''' Set to 1 by the relative-change and log-change buttons, with the same effect on drawing as a
    ''' differencing level; no method of this class sets it back to -1.
    ''' </summary>
    Public innesposoby As Integer = -1
    'Tuple(Item1,Item2,Item3,Item4,Item5) 0-sred L. ruchoma/1-sred. ważona, liczba probek,liczba kolumny, rodzaj sredniej

    Private Sub WczytajDane_Click(sender As Object, e As EventArgs) Handles WczytajDane.Click

        ' The filter accepts both .csv and .txt files; the extension does not decide the format,
        ' the content does.
        OpenFileDialog1.Filter = "csv files|;*.csv;*.txt"
        OpenFileDialog1.Title = "Select a csv file"
        OpenFileDialog1.FileName = ""

        Try

            With OpenFileDialog1
                If .ShowDialog() = DialogResult.OK Then
                    ' pierwszeWczytanie is True only before the first load. Later loads also reset
                    ' the track bars and rebuild the grid from scratch.
                    If pierwszeWczytanie = False Then
                        mojalista.Clear()
                        dane.Clear()
                        ' Only the first line is read here: it decides the format, and Exit For
                        ' leaves once the chosen loader has read the whole file. A colon in that
                        ' line, as in a time field, means quote bars.
                        For Each linia As String In System.IO.File.ReadLines(.FileName)
                            If linia.Contains(":") Then
                                TworzTabele_MT4(.FileName)
                                Wykres.Series.Add(Wykres.Series.Count)

                            Else
                                TworzTabele(.FileName)
                            End If

                            Exit For

                        Next

                        ' Setting a track bar to its current value raises no ValueChanged, so the
                        ' explicit tworz_wykres call is what guarantees the redraw.
                        TrackBar2.Value = 0
                        TrackBar1.Value = 0
                        tworz_wykres(TrackBar1.Value, TrackBar2.Value)
                        ' Clearing the columns also drops every average column; generujTabele then
                        ' clears mojalista and the header checkboxes to match, so no entry points
                        ' at a missing column.
                        DataGridView1.Rows.Clear()
                        DataGridView1.Columns.Clear()
                        generujTabele()
                    Else

                        ' The loaders clear dane and the bar lists themselves, so only the
                        ' averages list needs clearing here.
                        mojalista.Clear()
                        For Each linia As String In System.IO.File.ReadLines(.FileName)
                            If linia.Contains(":") Then
                                TworzTabele_MT4(.FileName)
                                Wykres.Series.Add(Wykres.Series.Count)

                            Else
                                TworzTabele(.FileName)
                                Exit For
                            End If

                            Exit For

                        Next
                        ' On the first load the chart is drawn with no trims, before generujTabele
                        ' builds the grid.
                        tworz_wykres(0, 0)
                        pierwszeWczytanie = False
                        ' The track bars are enabled only once a load has succeeded; an exception
                        ' above leaves them disabled and pierwszeWczytanie True, so the next
                        ' attempt takes this branch again.
                        TrackBar1.Enabled = True
                        TrackBar2.Enabled = True
                        generujTabele()


                    End If
                End If
            End With

        Catch ex As Exception
            ' Any read, parse or drawing error ends here with the full exception text; the lists
            ' keep whatever was loaded before the error.
            MsgBox("coś poszło nie tak: " & ex.ToString())
        End Try

    End Sub

    ''' <summary>
    ''' A plain series: every line of the file is one value, read with comma decimals. The caller
    ''' draws the chart and builds the grid.
    ''' </summary>
    Private Sub TworzTabele(plik As String)
        WyczyscDane()
        For Each linia As String In System.IO.File.ReadLines(plik)
            ' An empty or non-numeric line throws and ends the load with dane holding the lines
            ' read so far.
            dane.Add(linia)
        Next
        UstawZakres()
    End Sub

    ''' <summary>
    ''' Quotes as a trading terminal exports them, one bar a line. The caller draws the chart and
    ''' builds the grid.
    ''' </summary>
    Private Sub TworzTabele_MT4(plik As String)
        WczytajNotowania(System.IO.File.ReadLines(plik))
    End Sub

    ''' <summary>
    ''' Quote text dropped or pasted on the grid.
    ''' </summary>
    Private Sub TworzTabele_MT4ZTekstu(words As String())
        WczytajNotowania(Linie(words))
        TrackBar2.Value = 0
        TrackBar1.Value = 0
        tworz_wykres(0, 0)
        DataGridView1.Rows.Clear()
        DataGridView1.Columns.Clear()
        generujTabele()
    End Sub

    ''' <summary>
    ''' The lines of dropped or pasted text split at its line breaks. After a trailing line break
    ''' the last element is the empty remainder, and is skipped; without one it is the final line.
    ''' </summary>
    Private Function Linie(words As String()) As IEnumerable(Of String)
        ' Example: "1,5" & vbCrLf & "2,5" & vbCrLf splits into {"1,5", "2,5", ""}; index 2 is the
        ' last element and empty, so two lines remain. Empty text splits into {""} and gives no
        ' lines at all.
        Return words.Where(Function(w, i) i < words.Length - 1 Or w <> "")
    End Function

    ''' <summary>
    ''' Each bar is "date,time,open,high,low,close,volume" with a '.' decimal point, e.g.
    ''' 2024.01.02,00:00,1.1000,1.1050,1.0950,1.1020,1200. yt is the close.
    ''' </summary>
    Private Sub WczytajNotowania(linie As IEnumerable(Of String))
        WyczyscDane()
        For Each linia As String In linie
            ' A line with fewer than six comma-separated fields throws an index error. Val reads
            ' the leading number with '.' as the decimal point whatever the culture, so
            ' Val("1.1000") is 1.1, and a field with no leading number becomes 0 rather than an
            ' error.
            Dim pola As String() = linia.Split(","c)
            ListaDat.Add(pola(0) & " " & pola(1))
            open1.Add(Val(pola(2)))
            high1.Add(Val(pola(3)))
            low1.Add(Val(pola(4)))
            close1.Add(Val(pola(5)))
            dane.Add(Val(pola(5)))
        Next
        ' A quotes load makes the candle switch visible; a plain series load does not hide it
        ' again here.
        CheckBox1.Visible = True
        UstawZakres()
    End Sub

    ''' <summary>
    ''' Every load starts from empty lists, so a load that failed half-way leaves nothing for the next.
    ''' A plain series keeps the quote lists empty, as tworz_wykres expects.
    ''' </summary>
    Private Sub WyczyscDane()
        dane.Clear()
        ListaDat.Clear()
        open1.Clear()
        high1.Clear()
        low1.Clear()
        close1.Clear()
    End Sub

    ''' <summary>
    ''' The track bars may hide all but two points, and averages and transforms need two values.
    ''' </summary>
    Private Sub UstawZakres()
        ' Example: 10 values give maxima of 8 each, so either bar alone can hide at most 8 points
        ' and leave 2.
        TrackBar1.Maximum = dane.Count - 2
        TrackBar2.Maximum = dane.Count - 2
        ' The averages and transforms group is usable only with at least two values.
        GroupBox1.Enabled = dane.Count > 1
    End Sub

    ''' <summary>
    ''' Draws the series and the visible averages, hiding wartosc points at the start and wartosc2
    ''' at the end: indices wartosc to dane.Count-1-wartosc2 are plotted. With 10 values, wartosc 2
    ''' and wartosc2 3, points 2 to 6 appear. The Y axis is fitted to exactly what is drawn.
    ''' </summary>
    Private Sub tworz_wykres(wartosc As Integer, wartosc2 As Integer)
        'ustawienia osí y - format zmienniej double
        Wykres.ChartAreas(0).AxisY.LabelStyle.Format = "N2"

        Wykres.Series.Clear()

        ' The range starts from the first visible value and the loops check from the next one on.
        ' dane must be non-empty and wartosc below dane.Count, or this index throws.
        Dim minimum As Double = dane(wartosc)
        Dim maksimum As Double = dane(wartosc)
        For i = (wartosc + 1) To ((dane.Count - 1) - wartosc2)
            If dane(i) < minimum Then
                minimum = dane(i)
            End If

        Next
        For i = (wartosc + 1) To ((dane.Count - 1) - wartosc2)
            If dane(i) > maksimum Then
                maksimum = dane(i)
            End If

        Next


        Wykres.Series.Add(0)
        Wykres.ChartAreas(0).AxisY.Minimum = minimum
        Wykres.ChartAreas(0).AxisY.Maximum = maksimum
        ' dane.Count-3-wartosc-wartosc2 is the visible point count minus 3, so labels and markers
        ' appear with 23 or fewer points. Example: 30 values trimmed by 4 and 3 leave 23 points,
        ' and 30-3-4-3 = 20 shows labels.
        If (dane.Count - 3 - wartosc - wartosc2) <= 20 Then
            Wykres.Series(0).IsValueShownAsLabel = True
            Wykres.Series(0).LabelFormat = "N4"
            Wykres.Series(0).MarkerStyle = DataVisualization.Charting.MarkerStyle.Square
            Wykres.Series(0).MarkerSize = 5

        Else
            Wykres.Series(0).IsValueShownAsLabel = False
            Wykres.Series(0).MarkerStyle = DataVisualization.Charting.MarkerStyle.None

        End If
        Wykres.Series(0).ChartType = DataVisualization.Charting.SeriesChartType.Line
        Wykres.Series(0).Points.Clear()
        Wykres.Series(0).Name = "yt"
        Wykres.Series(0).BorderWidth = 3

        ' X is the list index, one less than the t column in the grid, so trimming keeps each
        ' point at its own position.
        For i = wartosc To (dane.Count - 1) - wartosc2
            Wykres.Series(0).Points.AddXY(i, dane(i))

        Next
        ' Price bars are drawn only for untransformed quotes; after a transform dane is shorter
        ' than the bar lists and no longer lines up with them index for index.
        If PoziomZroznicowania = -1 And innesposoby = -1 Then
            If low1.Count > 0 Then
                Wykres.Series.Add(1)
                Wykres.Series(1).Name = "dane giełdowe"
                Wykres.Series(1).Color = Color.Black
                Wykres.Series(1).BorderWidth = 2
                Wykres.Series(1).ChartType = DataVisualization.Charting.SeriesChartType.Stock
                Wykres.Series(1).Points.Clear()

                ' The axis range is widened to cover every bar field in the visible range, so the
                ' candles fit even where highs and lows lie beyond the closes.
                For i = (wartosc + 1) To ((low1.Count - 1) - wartosc2)
                    If low1(i) < minimum Then
                        minimum = low1(i)
                    End If

                Next
                For i = (wartosc + 1) To ((low1.Count - 1) - wartosc2)
                    If low1(i) > maksimum Then
                        maksimum = low1(i)
                    End If

                Next
                For i = (wartosc + 1) To ((open1.Count - 1) - wartosc2)
                    If open1(i) < minimum Then
                        minimum = open1(i)
                    End If

                Next
                For i = (wartosc + 1) To ((open1.Count - 1) - wartosc2)
                    If open1(i) > maksimum Then
                        maksimum = open1(i)
                    End If

                Next
                For i = (wartosc + 1) To ((close1.Count - 1) - wartosc2)
                    If close1(i) < minimum Then
                        minimum = close1(i)
                    End If

                Next
                For i = (wartosc + 1) To ((close1.Count - 1) - wartosc2)
                    If close1(i) > maksimum Then
                        maksimum = close1(i)
                    End If

                Next
                For i = (wartosc + 1) To ((high1.Count - 1) - wartosc2)
                    If high1(i) < minimum Then
                        minimum = high1(i)
                    End If

                Next
                For i = (wartosc + 1) To ((high1.Count - 1) - wartosc2)
                    If high1(i) > maksimum Then
                        maksimum = high1(i)
                    End If

                Next

                Wykres.ChartAreas(0).AxisY.Minimum = minimum
                Wykres.ChartAreas(0).AxisY.Maximum = maksimum
                ' Ticking CheckBox1 hides the candles, but the range above still includes the bar
                ' values.
                If CheckBox1.Checked = False Then
                    For i = wartosc To ((dane.Count - 1) - wartosc2)
                        ' high1, low1, open1 and close1 must each be at least as long as dane.
                        Wykres.Series(1).Points.AddXY(i, high1(i), low1(i), open1(i), close1(i))
                    Next

                End If
            End If
        End If
        ' Runs only when average columns exist. Their values are read back from the grid cells,
        ' not recomputed.
        If DataGridView1.ColumnCount > 2 Then
            ' Columns from index 2 on are averages, and listaCheckboxow(j - 2) is the header
            ' checkbox of column j. Both must stay in the same order.
            For j As Integer = 2 To DataGridView1.ColumnCount - 1
                If listaCheckboxow(j - 2).Checked = True Then

                    Wykres.Series.Add(Wykres.Series.Count)

                    If (dane.Count - 3 - wartosc - wartosc2) <= 20 Then
                        Wykres.Series(Wykres.Series.Count - 1).IsValueShownAsLabel = True
                        Wykres.Series(Wykres.Series.Count - 1).LabelFormat = "N4"
                        Wykres.Series(Wykres.Series.Count - 1).MarkerStyle =
                            DataVisualization.Charting.MarkerStyle.Square
                        Wykres.Series(Wykres.Series.Count - 1).MarkerSize = 5
                    Else
                        Wykres.Series(Wykres.Series.Count - 1).IsValueShownAsLabel = False
                        Wykres.Series(Wykres.Series.Count - 1).MarkerStyle = DataVisualization.Charting.MarkerStyle.None

                    End If
                    Wykres.Series(Wykres.Series.Count - 1).ChartType = DataVisualization.Charting.SeriesChartType.Line
                    Wykres.Series(Wykres.Series.Count - 1).Points.Clear()
                    ' Prefixing the checkbox index keeps series names distinct when two columns
                    ' share a header, e.g. two "i=3" columns become "(0) i=3" and "(1) i=3".
                    Wykres.Series(Wykres.Series.Count - 1).Name = "(" & (j - 2).ToString & ") " &
                                                                  DataGridView1.Columns(j).HeaderText.ToString

                    Wykres.Series(Wykres.Series.Count - 1).BorderWidth = 2
                    ' This loop runs over grid rows, not dane, so forecast rows appended past the
                    ' data are drawn as well, and the axis range is widened to include them.
                    For i = wartosc To (DataGridView1.Rows.Count() - 1) - wartosc2
                        Wykres.Series(Wykres.Series.Count - 1).Points.AddXY(i, DataGridView1.Rows(i).Cells(
                                                                                j).Value)
                        ' Cells whose text is blank, such as the first rows of a column before its
                        ' window is full, do not move the range.
                        If DataGridView1.Rows(i).Cells(j).Value < minimum And
                           Trim(CStr(DataGridView1.Rows(i).Cells(j).Value)) <> "" Then
                            minimum = DataGridView1.Rows(i).Cells(j).Value
                        End If
                        If DataGridView1.Rows(i).Cells(j).Value > maksimum And
                           Trim(CStr(DataGridView1.Rows(i).Cells(j).Value)) <> "" Then

                            maksimum = DataGridView1.Rows(i).Cells(j).Value
                        End If
                    Next
                End If
            Next
            ' The range is set again so it covers both the series and every drawn average.
            Wykres.ChartAreas(0).AxisY.Minimum = minimum
            Wykres.ChartAreas(0).AxisY.Maximum = maksimum
        End If
    End Sub

    Private Sub TrackBar1_ValueChanged(sender As Object, e As EventArgs) Handles TrackBar1.ValueChanged
        ' Every track bar change redraws with both current trims.
        tworz_wykres(TrackBar1.Value, TrackBar2.Value)
    End Sub

    Private Sub TrackBar2_ValueChanged(sender As Object, e As EventArgs) Handles TrackBar2.ValueChanged
        tworz_wykres(TrackBar1.Value, TrackBar2.Value)
    End Sub

    Private Sub lewy1_Click(sender As Object, e As EventArgs) Handles lewy1.Click
        ' A step is allowed only while the two trims together hide fewer than dane.Count-1 points.
        ' Example: 10 values with trims 3 and 5 sum to 8, below 9, so a step is taken.
        If (TrackBar1.Value + TrackBar2.Value) < (dane.Count - 1) Then
            If TrackBar1.Value <> 0 Then
                ' Lowering the left trim shows one more point at the start.
                TrackBar1.Value -= 1
            End If
        End If
    End Sub

    Private Sub prawy1_Click(sender As Object, e As EventArgs) Handles prawy1.Click
        If (TrackBar1.Value + TrackBar2.Value) < (dane.Count - 1) Then
            If TrackBar1.Value <> TrackBar1.Maximum Then
                ' Raising the left trim hides one more point at the start.
                TrackBar1.Value += 1
            End If
        End If
    End Sub

    Private Sub Lewy2_Click(sender As Object, e As EventArgs) Handles Lewy2.Click
        If (TrackBar1.Value + TrackBar2.Value) < (dane.Count - 1) Then
            If TrackBar2.Value <> TrackBar2.Maximum Then
                ' Raising the right trim hides one more point at the end.
                TrackBar2.Value += 1
            End If
        End If
    End Sub

    Private Sub prawy2_Click(sender As Object, e As EventArgs) Handles prawy2.Click
        If (TrackBar1.Value + TrackBar2.Value) < (dane.Count - 1) Then
            If TrackBar2.Value <> 0 Then
                ' Lowering the right trim shows one more point at the end.
                TrackBar2.Value -= 1

            End If
        End If
    End Sub

    Private Sub LinkLabel1_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) _
        Handles LinkLabel1.LinkClicked
        System.Diagnostics.Process.Start("http://www.forecast-tools.example/index.php/prognozowanie/")
    End Sub

    Private Sub generujTabele()
        ' Setting ColumnCount to 2 keeps only t and yt. Rows are indexed from 0 as they are added,
        ' so callers clear the rows first. The averages and their header checkboxes go with their
        ' columns, as in the transforms.
        mojalista.Clear()
        For i = 0 To listaCheckboxow.Count - 1
            listaCheckboxow.Item(i).Dispose()
        Next
        listaCheckboxow.Clear()
        DataGridView1.ColumnCount = 2

        DataGridView1.Columns(0).Name = "t"
        DataGridView1.Columns(0).Width = 50

        DataGridView1.Columns(1).Name = "yt"

        ' t is numbered from 1, so row i shows t = i+1 next to dane(i).
        For i = 0 To dane.Count - 1
            DataGridView1.Rows.Add()

            DataGridView1.Rows(i).Cells(0).Value = (i + 1)
            DataGridView1.Rows(i).Cells(0).Style.Alignment = DataGridViewContentAlignment.MiddleLeft
            DataGridView1.Rows(i).Cells(1).Value = dane(i)
        Next


    End Sub

    ''' <summary>
    ''' Adds a moving-average column whose row j holds the mean of the n rows before j, not
    ''' including j itself. Example: n = 3 and yt 2, 4, 6 put 4 in the fourth row; the first n rows
    ''' stay blank.
    ''' </summary>
    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        Dim odpowiedz As String = InputBox("Wprować wartość współczynnika stałej wygładzania (wartość musi być cyfrą ze zbioru liczb całkowitych)")
        ' Cancel leaves without an average; only a whole number of at least 1 is taken.
        While Not (IsNumeric(odpowiedz) AndAlso CDbl(odpowiedz) >= 1 AndAlso CDbl(odpowiedz) = Fix(CDbl(odpowiedz)))
            If odpowiedz = "" Then Exit Sub
            odpowiedz = InputBox("Wprować wartość współczynnika stałej wygładzania (wartość musi być cyfrą ze zbioru liczb całkowitych)")
        End While

        ' The loop above lets through only whole numbers of at least 1, so this conversion cannot
        ' round.
        Dim liczbaProbek = CInt(odpowiedz)

        Dim kolumna As DataGridViewTextBoxColumn = New DataGridViewTextBoxColumn()
        kolumna.HeaderText = "i=" & odpowiedz.ToString
        kolumna.Width = 70
        kolumna.DefaultCellStyle.Format = "F11"

        Dim wagi As New List(Of Double)
        ' Item3 is taken before the column is added, so it equals the index the new column gets:
        ' with only t and yt present it is 2.
        mojalista.Add(Tuple.Create(0, liczbaProbek, DataGridView1.Columns.Count, "średnia ruchoma " & odpowiedz.ToString,
                                   wagi))
        DataGridView1.Columns.Add(kolumna)

        ' Row index -1 selects the header cell; the checkbox sits 16 pixels left of the header's
        ' right edge, 3 pixels from the top. RowPostPaint moves it later as the grid scrolls.
        Dim Rectangle As Rectangle = DataGridView1.GetCellDisplayRectangle(DataGridView1.Columns.Count - 1, -1, True)
        Rectangle.Y = 3
        Rectangle.X = Rectangle.Location.X + Rectangle.Width - 16
        Dim checkboxHeader As New CheckBox()

        With checkboxHeader
            .BackColor = Color.Transparent
        End With

        checkboxHeader.Name = "checkbox_" & (DataGridView1.Columns.Count - 1).ToString
        checkboxHeader.Size = New Size(18, 18)
        ' A new column starts checked, so it is drawn at once.
        checkboxHeader.Checked = True
        'SET UP A EVENT HANDLER FOR THE HEADER CHECKBOX :
        checkboxHeader.Location = Rectangle.Location

        AddHandler checkboxHeader.CheckedChanged, AddressOf checkboxHeader_CheckedChanged
        DataGridView1.Controls.Add(checkboxHeader)

        listaCheckboxow.Add(checkboxHeader)
        listaPolozenia.Add(DataGridView1.Columns.Count - 1)
        For j = 0 To (DataGridView1.Rows.Count() - 1)
            If PoziomZroznicowania = -1 And innesposoby = -1 Then
                ' odpowiedz is still a String here; the comparison, subtraction and division
                ' convert it to a number at run time.
                If j >= (odpowiedz) Then
                    Dim x1 As Double = 0
                    For i As Integer = (j - odpowiedz) To (j - 1)
                        ' A row past the end of dane is a forecast row with no yt, so the window
                        ' takes this column's own earlier value there. Example: dane of 5 values
                        ' and n = 2 give row 6 the mean of dane(4) and the column's row 5.
                        If (dane.Count - 1) < i Then
                            x1 += DataGridView1.Rows(i).Cells(DataGridView1.ColumnCount - 1).Value
                        Else
                            x1 += dane(i)
                        End If

                    Next
                    DataGridView1.Rows(j).Cells(DataGridView1.ColumnCount - 1).Value = (x1 / odpowiedz)
                End If
            Else
                If j >= (odpowiedz) Then
                    Dim x1 As Double = 0
                    For i As Integer = (j - odpowiedz) To (j - 1)
                        If (dane.Count - 1) < i Then
                            x1 += DataGridView1.Rows(i).Cells(DataGridView1.ColumnCount - 1).Value
                        Else
                            x1 += dane(i)
                        End If

                    Next
                    DataGridView1.Rows(j).Cells(DataGridView1.ColumnCount - 1).Value = (x1 / odpowiedz)
                End If

            End If
        Next

        Wykres.Series.Add(Wykres.Series.Count)

        If PoziomZroznicowania = -1 And innesposoby = -1 Then
            ' With a transform active the chart is redrawn from index 1, as the transform buttons
            ' draw it.
            tworz_wykres(TrackBar1.Value, TrackBar2.Value)
        Else
            tworz_wykres(TrackBar1.Value + 1, TrackBar2.Value)
        End If
    End Sub

    Private Sub DataGridView1_RowPostPaint(sender As Object, e As DataGridViewRowPostPaintEventArgs) _
        Handles DataGridView1.RowPostPaint

        ' Each repaint moves every header checkbox with its column when the grid is scrolled or
        ' resized. listaPolozenia(i) is the column of listaCheckboxow(i), so the two lists stay
        ' parallel.
        For i = 0 To listaCheckboxow.Count - 1
            ' For a column scrolled out of view this rectangle is empty, so X = 0 hides its
            ' checkbox.
            Dim Rectangle As Rectangle = DataGridView1.GetCellDisplayRectangle(listaPolozenia(i), -1, True)


            If Rectangle.Location.X = 0 Then

                listaCheckboxow.Item(i).Visible = False
            Else
                listaCheckboxow.Item(i).Visible = True
            End If
            Dim polozenie As Point
            polozenie.X = Rectangle.Location.X + Rectangle.Width - 16
            polozenie.Y = 3
            listaCheckboxow.Item(i).Location = polozenie
        Next
    End Sub

    Private Sub Button2_Click(sender As Object, e As EventArgs) Handles Button2.Click
        ' Shows the default instance of Form2 without blocking this form.
        Form2.Show()
    End Sub

    ''' <summary>
    ''' Adds a weighted-average column over the n rows before each row, using the weights in
    ''' listaWag. It is not Private, so it can be called from outside this form.
    ''' </summary>
    Sub sredniazwagami(liczbaProbek As Integer)

        Dim kolumna As DataGridViewTextBoxColumn = New DataGridViewTextBoxColumn()
        kolumna.HeaderText = "wi=" & liczbaProbek.ToString
        kolumna.Width = 70
        kolumna.DefaultCellStyle.Format = "F11"
        Dim wagi As New List(Of Double)
        ' The weights are copied, so later changes to listaWag leave this column's forecast rows
        ' in Button3 unchanged.
        For i = 0 To listaWag.Count - 1
            wagi.Add(listaWag.Item(i))
        Next

        mojalista.Add(
            Tuple.Create(1, liczbaProbek, DataGridView1.Columns.Count, "średnia ważona " & liczbaProbek.ToString, wagi))
        DataGridView1.Columns.Add(kolumna)

        Dim Rectangle As Rectangle = DataGridView1.GetCellDisplayRectangle(DataGridView1.Columns.Count - 1, -1, True)
        Rectangle.Y = 3
        Rectangle.X = Rectangle.Location.X + Rectangle.Width - 16
        Dim checkboxHeader As New CheckBox()

        With checkboxHeader
            .BackColor = Color.Transparent
        End With

        checkboxHeader.Name = "checkbox_" & (DataGridView1.Columns.Count - 1).ToString
        checkboxHeader.Size = New Size(18, 18)
        checkboxHeader.Checked = True
        'SET UP A EVENT HANDLER FOR THE HEADER CHECKBOX :
        checkboxHeader.Location = Rectangle.Location

        AddHandler checkboxHeader.CheckedChanged, AddressOf checkboxHeader_CheckedChanged
        DataGridView1.Controls.Add(checkboxHeader)

        listaCheckboxow.Add(checkboxHeader)
        listaPolozenia.Add(DataGridView1.Columns.Count - 1)
        For j = 0 To (DataGridView1.Rows.Count() - 1)
            If PoziomZroznicowania = -1 And innesposoby = -1 Then
                If j >= liczbaProbek Then
                    Dim x1 As Double = 0
                    Dim indexListy As Integer = 0
                    ' Weights are applied oldest first, so listaWag(0) multiplies row j-n. The sum
                    ' is not divided, so the weights must sum to 1 to give an average. Example:
                    ' n=2, weights 0.3 and 0.7, yt 10 and 20 give 0.3*10+0.7*20 = 17. listaWag
                    ' needs at least liczbaProbek entries.
                    For i = (j - liczbaProbek) To (j - 1)
                        If (dane.Count - 1) < i Then
                            ' As with the moving average, rows past dane take this column's own
                            ' earlier values, each still multiplied by its weight.
                            x1 += (DataGridView1.Rows(i).Cells(DataGridView1.ColumnCount - 1).Value * listaWag(indexListy))
                            indexListy = indexListy + 1
                        Else
                            x1 += (dane(i)) * listaWag(indexListy)
                            indexListy = indexListy + 1

                        End If


                    Next
                    DataGridView1.Rows(j).Cells(DataGridView1.ColumnCount - 1).Value = x1
                End If
            Else
                If j >= liczbaProbek Then
                    Dim x1 As Double = 0
                    Dim indexListy As Integer = 0
                    For i = (j - liczbaProbek) To (j - 1)
                        If (dane.Count - 1) < i Then
                            x1 += (DataGridView1.Rows(i).Cells(DataGridView1.ColumnCount - 1).Value * listaWag(indexListy))
                            indexListy = indexListy + 1
                        Else
                            x1 += (dane(i)) * listaWag(indexListy)
                            indexListy = indexListy + 1

                        End If


                    Next
                    DataGridView1.Rows(j).Cells(DataGridView1.ColumnCount - 1).Value = x1
                End If

            End If
        Next

        Wykres.Series.Add(Wykres.Series.Count)
        If PoziomZroznicowania = -1 And innesposoby = -1 Then
            tworz_wykres(TrackBar1.Value, TrackBar2.Value)
        Else
            tworz_wykres(TrackBar1.Value + 1, TrackBar2.Value)
        End If
    End Sub

    Private Sub dgv_dane_DragDrop(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DragEventArgs) _
        Handles DataGridView1.DragDrop

        If e.Data.GetDataPresent(DataFormats.FileDrop) Then
            ' If the data is a file, then get the first file from the list
            Try
                Dim strData As String()
                ' Only the first of several dropped files is read.
                strData = e.Data.GetData(DataFormats.FileDrop)

                Dim fileContents As String = My.Computer.FileSystem.ReadAllText(strData(0))

                ' The text is split on Environment.NewLine, so text whose line breaks differ from
                ' it stays one element and fails to parse as a single number.
                Dim words As String() = fileContents.Split(New String() {Environment.NewLine}, StringSplitOptions.None)
                ' dane and the bar lists are emptied first, so either loader starts from nothing.
                WyczyscDane()
                DataGridView1.Rows.Clear()
                ' Only the first line decides the format, and a colon sends the whole text to
                ' TworzTabele_MT4ZTekstu.
                If words(0).Contains(":") Then
                    TworzTabele_MT4ZTekstu(words)
                Else

                    ' Each line is converted to Double when added, so non-numeric text throws.
                    For Each linia As String In Linie(words)
                        dane.Add(linia)
                    Next

                    ' The track bars are zeroed and the chart drawn before the new maxima and the
                    ' grid are set.
                    TrackBar2.Value = 0
                    TrackBar1.Value = 0
                    tworz_wykres(0, 0)
                    TrackBar1.Maximum = dane.Count - 2
                    TrackBar2.Maximum = (dane.Count) - 1
                    DataGridView1.Rows.Clear()
                    DataGridView1.Columns.Clear()
                    generujTabele()
                    If dane.Count > 1 Then
                        GroupBox1.Enabled = True
                    Else
                        GroupBox1.Enabled = False
                    End If

                End If

            Catch ex As Exception
                MsgBox("coś poszło nie tak: " & ex.ToString())
            End Try
        Else
            Try
                'Else it is probably just text - so get the text.
                Dim str As String = e.Data.GetData("Text").ToString()

                Dim words As String() = str.Split(New String() {Environment.NewLine}, StringSplitOptions.None)
                WyczyscDane()
                DataGridView1.Rows.Clear()
                If words(0).Contains(":") Then
                    TworzTabele_MT4ZTekstu(words)
                Else

                    For Each linia As String In Linie(words)
                        dane.Add(linia)
                    Next

                    TrackBar2.Value = 0
                    TrackBar1.Value = 0
                    tworz_wykres(0, 0)
                    TrackBar1.Maximum = dane.Count - 2
                    TrackBar2.Maximum = (dane.Count) - 2
                    DataGridView1.Rows.Clear()
                    DataGridView1.Columns.Clear()
                    generujTabele()
                    If dane.Count > 1 Then
                        GroupBox1.Enabled = True
                    Else
                        GroupBox1.Enabled = False
                    End If

                End If
            Catch ex As Exception
                MsgBox("coś poszło nie tak: " & ex.ToString())
            End Try

        End If

    End Sub

    Private Sub dgv_dane_DragEnter(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DragEventArgs) _
        Handles DataGridView1.DragEnter

        ' If the data is a file then you can put it where you want.
        If e.Data.GetDataPresent(DataFormats.Text) Then
            ' Text is accepted as a copy and files with any effect; other data is refused.
            e.Effect = DragDropEffects.Copy
        ElseIf e.Data.GetDataPresent(DataFormats.FileDrop) Then
            e.Effect = DragDropEffects.All
        Else
            ' Otherwise you can't put it there.
            e.Effect = DragDropEffects.None
        End If
    End Sub

    Private Sub dgv_dane_KeyUp(ByVal sender As Object, ByVal e As KeyEventArgs) Handles DataGridView1.KeyUp

        ' The comparison with Keys.Control matches Ctrl alone, so Ctrl+Shift+C or Ctrl+Alt+V do
        ' nothing here.
        If Control.ModifierKeys = Keys.Control Then
            Select Case e.KeyCode
                Case Keys.X
                Case (Keys.C)

                    ' Copying happens only when at least one cell is selected.
                    If DataGridView1.GetCellCount(DataGridViewElementStates.Selected) > 0 Then
                        Try
                            ' Add the selection to the clipboard.
                            Clipboard.SetDataObject(DataGridView1.GetClipboardContent)

                        Catch ex As ExternalException
                            ' The Clipboard could not be accessed.
                            MsgBox("The Clipboard could not be accessed. Please try again.")
                        End Try
                    End If

                Case Keys.V

                    If Clipboard.ContainsText Then
                        Try
                            Dim clipboardtext As String = Clipboard.GetText()
                            ' An empty answer splits the clipboard at line breaks; any other text
                            ' is used as the separator string, so "1;2;3" with ";" gives three
                            ' values.
                            Dim separator As String =
                                    InputBox("Wprowadź znak separatora. (pozostawienie pustego pola oznacza użycie tabulatora)")
                            Dim words As String()
                            If separator = "" Then
                                words = clipboardtext.Split(New String() {Environment.NewLine}, StringSplitOptions.None)
                            Else
                                words = clipboardtext.Split(New String() {separator}, StringSplitOptions.None)
                            End If

                            WyczyscDane()
                            DataGridView1.Rows.Clear()
                            ' The first piece decides the format; with a custom separator each
                            ' piece goes to the quote parser as one bar.
                            If words(0).Contains(":") Then
                                TworzTabele_MT4ZTekstu(words)
                            Else
                                For Each linia As String In Linie(words)
                                    dane.Add(linia)
                                Next

                                TrackBar2.Value = 0
                                TrackBar1.Value = 0
                                tworz_wykres(0, 0)
                                TrackBar1.Maximum = dane.Count - 2
                                TrackBar2.Maximum = dane.Count - 2
                                DataGridView1.Rows.Clear()
                                DataGridView1.Columns.Clear()
                                generujTabele()
                                If dane.Count > 1 Then
                                    GroupBox1.Enabled = True
                                Else
                                    GroupBox1.Enabled = False
                                End If
                            End If
                        Catch ex As Exception
                            MsgBox("coś poszło nie tak: " & ex.ToString())
                        End Try


                    End If
            End Select
        End If
    End Sub

    ''' <summary>
    ''' Appends one forecast row and fills it for every average column; nothing happens when there
    ''' are no averages.
    ''' </summary>
    Private Sub Button3_Click(sender As Object, e As EventArgs) Handles Button3.Click
        If mojalista.Count > 0 Then

            ' The new row becomes the last one, and its yt cell stays empty.
            DataGridView1.Rows.Add()
            For j = 0 To mojalista.Count - 1
                If mojalista(j).Item1 = 0 Then

                    Dim x As Double = 0
                    ' The window is the Item2 rows just before the new row. Example: 10 values and
                    ' a 3-value average take dane(7) to dane(9) on the first click; on the second,
                    ' row 11 takes dane(8), dane(9) and the forecast in row 10.
                    For i = (DataGridView1.Rows.Count - 1) - mojalista(j).Item2 To (DataGridView1.Rows.Count - 2)
                        If (dane.Count - 1) < i Then
                            x += DataGridView1.Rows(i).Cells(mojalista(j).Item3).Value
                        Else
                            x += dane(i)
                        End If
                    Next
                    DataGridView1.Rows(DataGridView1.Rows.Count - 1).Cells(mojalista(j).Item3).Value =
                        (x / mojalista(j).Item2)

                Else

                    Dim x As Double = 0

                    Dim nrListawag As Integer = 0
                    For i = (DataGridView1.Rows.Count - 1) - mojalista(j).Item2 To (DataGridView1.Rows.Count - 2)
                        If (dane.Count - 1) < i Then
                            x += DataGridView1.Rows(i).Cells(mojalista(j).Item3).Value *
                                 (mojalista(j).Item5(nrListawag))
                            nrListawag = nrListawag + 1
                        Else
                            ' Weights are applied in list order, oldest row first, as when the
                            ' column was made.
                            x += dane(i) * (mojalista(j).Item5(nrListawag))
                            nrListawag += 1
                        End If

                    Next

                    DataGridView1.Rows(DataGridView1.Rows.Count - 1).Cells(mojalista(j).Item3).Value =
                        x

                End If
            Next

            ' The redraw picks up the new row, since tworz_wykres reads averages from the grid up
            ' to its last row.
            tworz_wykres(TrackBar1.Value, TrackBar2.Value)
        End If
    End Sub

    Private Sub Button5_Click(sender As Object, e As EventArgs) Handles Button5.Click

        ' More grid rows than values means forecast rows exist.
        If DataGridView1.Rows.Count > dane.Count Then
            Form3.Show()
        Else
            MsgBox("Nie dodano prognoz.")
        End If
    End Sub

    Private Sub Button4_Click(sender As Object, e As EventArgs) Handles Button4.Click
        If DataGridView1.Rows.Count > dane.Count Then
            ' Only forecast rows can be removed; the guard stops at the data rows.
            DataGridView1.Rows.RemoveAt(DataGridView1.Rows.Count - 1)
            tworz_wykres(TrackBar1.Value, TrackBar2.Value)
        End If
    End Sub

    Private Sub Button6_Click(sender As Object, e As EventArgs) Handles Button6.Click
        ' Restarting the application discards the series, the averages and any transform.
        Application.Restart()
    End Sub

    Private Sub checkboxHeader_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)
        tworz_wykres(TrackBar1.Value, TrackBar2.Value)
    End Sub

    Private Sub CheckBox1_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) _
        Handles CheckBox1.CheckedChanged
        tworz_wykres(TrackBar1.Value, TrackBar2.Value)
    End Sub

    Private Sub DataGridView1_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) _
        Handles DataGridView1.MouseUp
        ' Only handle MouseUp events from the right-mouse button.
        If e.Button <> System.Windows.Forms.MouseButtons.Right Then Return

        ' Create a new ContextMenuStrip control.
        Dim CustomMenu As New ContextMenuStrip

        ' Add two menu items to our context menu.
        Dim item1 As ToolStripItem = CustomMenu.Items.Add("Wklej")
        Dim item2 As ToolStripItem = CustomMenu.Items.Add("Kopiuj")

        ' The tags, not the texts, tell menuChoice which item was picked.
        item1.Tag = 1
        item2.Tag = 2


        ' Hook the Click event for the menu items.
        AddHandler item1.Click, AddressOf menuChoice
        AddHandler item2.Click, AddressOf menuChoice

        ' A new menu is built on every right click.
        CustomMenu.Show(DataGridView1, e.Location)

    End Sub

    Private Sub menuChoice(ByVal sender As Object, ByVal e As System.EventArgs)
        ' A mneu choice has been made.  Find out which item was chosen.

        Dim pozycja As ToolStripMenuItem = sender
        ' Tag 1 pastes and tag 2 copies.
        Dim wybor As Integer = pozycja.Tag

        If wybor = 1 Then
            ' The paste path matches Ctrl+V in dgv_dane_KeyUp.
            If Clipboard.ContainsText Then
                Try
                    Dim clipboardtext As String = Clipboard.GetText()
                    Dim separator As String =
                            InputBox("Wprowadź znak separatora. (pozostawienie pustego pola oznacza użycie tabulatora)")
                    Dim words As String()
                    If separator = "" Then
                        words = clipboardtext.Split(New String() {Environment.NewLine}, StringSplitOptions.None)
                    Else
                        words = clipboardtext.Split(New String() {separator}, StringSplitOptions.None)
                    End If

                    WyczyscDane()
                    DataGridView1.Rows.Clear()
                    If words(0).Contains(":") Then
                        TworzTabele_MT4ZTekstu(words)
                    Else


                        For Each linia As String In Linie(words)
                            dane.Add(linia)
                        Next

                        TrackBar2.Value = 0
                        TrackBar1.Value = 0
                        tworz_wykres(0, 0)


                        TrackBar1.Maximum = dane.Count - 2
                        TrackBar2.Maximum = dane.Count - 2
                        DataGridView1.Rows.Clear()
                        DataGridView1.Columns.Clear()
                        generujTabele()
                        If dane.Count > 1 Then
                            GroupBox1.Enabled = True
                        Else
                            GroupBox1.Enabled = False
                        End If
                    End If
                Catch ex As Exception
                    MsgBox("coś poszło nie tak: " & ex.ToString())
                End Try
            End If
        ElseIf wybor = 2 Then

            Try
                ' Add the selection to the clipboard.
                Clipboard.SetDataObject(DataGridView1.GetClipboardContent)

            Catch ex As ExternalException
                ' The Clipboard could not be accessed.
                MsgBox("The Clipboard could not be accessed. Please try again.")
            End Try

        End If
    End Sub

    Private Sub Button7_Click(sender As Object, e As EventArgs) Handles Button7.Click

        Dim czyWinteger As Boolean = False
        ' The previous level is restored if the input loop ends without a valid level.
        Dim poprzedniPoziom As Integer = PoziomZroznicowania
        Do
            Try
                ' Assigning the InputBox text to an Integer throws on non-numeric or empty input,
                ' which leaves the loop without differencing and with the level as it was. Zero,
                ' negative values, values above 10 and levels that leave fewer than two values
                ' ask again.
                PoziomZroznicowania = InputBox("Wprowadź poziom różnicowania.", "Poziom różnicowania")
                ' Accepted levels run from 1 to 10 and at most dane.Count-2, so at least two
                ' values remain. Example: 6 values allow levels up to 4.
                If IsNumeric(PoziomZroznicowania) And PoziomZroznicowania > 0 Then
                    If PoziomZroznicowania > 10 Then
                        MsgBox("Maksymalny dostępny poziom różnicowania to 10.")
                    ElseIf PoziomZroznicowania > dane.Count - 2 Then
                        MsgBox("Za mało danych dla tego poziomu różnicowania.")
                    Else
                        czyWinteger = True
                        Exit Do
                    End If


                End If
            Catch ex As Exception
                Exit Do
            End Try
        Loop
        If Not czyWinteger Then PoziomZroznicowania = poprzedniPoziom


        If czyWinteger = True Then
            ' The averages and their checkboxes are dropped, since they were computed from the
            ' series being replaced.
            mojalista.Clear()
            ' The header checkboxes are taken off the grid's controls before they are disposed.
            DataGridView1.Controls.Clear()

            For i = 0 To listaCheckboxow.Count - 1
                listaCheckboxow.Item(i).Dispose()
            Next
            listaCheckboxow.Clear()


            ' The backup holds the series as it is now, so after an earlier transform it is
            ' already transformed.
            danePrzedRozniocowaniem.Clear()
            For i = 0 To dane.Count - 1
                danePrzedRozniocowaniem.Add(dane(i))
            Next

            ' Each pass replaces dane by its first differences and shortens it by one. Example: 5,
            ' 7, 10, 14 give 2, 3, 4 at level 1 and 1, 1 at level 2.
            For j = 0 To (PoziomZroznicowania - 1)

                Dim noweDane As New List(Of Double)

                For i = 1 To dane.Count - 1
                    Dim ciag As Double = dane(i) - dane(i - 1)
                    noweDane.Add(ciag)
                Next
                dane.Clear()
                For i = 0 To noweDane.Count - 1
                    dane.Add(noweDane(i))
                Next
            Next
            ' The grid is rebuilt by hand as in generujTabele, without average columns.
            DataGridView1.Rows.Clear()
            DataGridView1.Columns.Clear()

            DataGridView1.ColumnCount = 2

            DataGridView1.Columns(0).Name = "t"
            DataGridView1.Columns(0).Width = 50

            DataGridView1.Columns(1).Name = "yt"


            For i = 0 To dane.Count - 1
                DataGridView1.Rows.Add()

                DataGridView1.Rows(i).Cells(0).Value = (i + 1)

                DataGridView1.Rows(i).Cells(1).Value = dane(i)
            Next


            ' Row 0 is coloured red, and the chart below starts at index 1, so that row is listed
            ' but not drawn.
            DataGridView1.Rows(0).Cells(1).Style.BackColor = Color.Red

            TrackBar1.Maximum = dane.Count() - 2
            TrackBar2.Maximum = dane.Count() - 2

            TrackBar1.Value = 0
            TrackBar2.Value = 0
            tworz_wykres(TrackBar1.Value + 1, TrackBar2.Value)
        End If
    End Sub

    ''' <summary>
    ''' Replaces dane with relative changes between neighbours, (y(i) - y(i-1)) / y(i-1). Example:
    ''' 100 then 110 give 0.1. The series shortens by one value.
    ''' </summary>
    Private Sub Button8_Click(sender As Object, e As EventArgs) Handles Button8.Click

        mojalista.Clear()
        DataGridView1.Controls.Clear()

        For i = 0 To listaCheckboxow.Count - 1
            listaCheckboxow.Item(i).Dispose()
        Next
        listaCheckboxow.Clear()

        danePrzedRozniocowaniem.Clear()
        For i = 0 To dane.Count - 1
            danePrzedRozniocowaniem.Add(dane(i))
        Next

        Dim noweDane As New List(Of Double)

        For i = 1 To dane.Count - 1
            ' Double division does not throw: a previous value of 0 gives an infinity, or NaN when
            ' both values are 0.
            Dim ciag As Double = (dane(i) - dane(i - 1)) / dane(i - 1)
            noweDane.Add(ciag)
        Next
        dane.Clear()
        For i = 0 To noweDane.Count - 1
            dane.Add(noweDane(i))
        Next
        DataGridView1.Rows.Clear()
        DataGridView1.Columns.Clear()

        DataGridView1.ColumnCount = 2

        DataGridView1.Columns(0).Name = "t"
        DataGridView1.Columns(0).Width = 50

        DataGridView1.Columns(1).Name = "yt"


        For i = 0 To dane.Count - 1
            DataGridView1.Rows.Add()

            DataGridView1.Rows(i).Cells(0).Value = (i + 1)

            DataGridView1.Rows(i).Cells(1).Value = dane(i)
        Next


        ' As with differencing, row 0 is marked red and the redraw starts at index 1.
        DataGridView1.Rows(0).Cells(1).Style.BackColor = Color.Red

        TrackBar1.Maximum = dane.Count() - 2
        TrackBar2.Maximum = dane.Count() - 2

        TrackBar1.Value = 0
        TrackBar2.Value = 0
        ' The flag keeps later draws and averages in transformed mode.
        innesposoby = 1
        tworz_wykres(TrackBar1.Value + 1, TrackBar2.Value)

    End Sub

    ''' <summary>
    ''' Replaces dane with log changes ln(y(i)/y(i-1)). Example: 100 then 110 give ln 1.1, about
    ''' 0.0953. The series shortens by one value.
    ''' </summary>
    Private Sub Button10_Click(sender As Object, e As EventArgs) Handles Button10.Click

        mojalista.Clear()
        DataGridView1.Controls.Clear()

        For i = 0 To listaCheckboxow.Count - 1
            listaCheckboxow.Item(i).Dispose()
        Next
        listaCheckboxow.Clear()

        danePrzedRozniocowaniem.Clear()
        For i = 0 To dane.Count - 1
            danePrzedRozniocowaniem.Add(dane(i))
        Next

        Dim noweDane As New List(Of Double)

        For i = 1 To dane.Count - 1
            ' A zero ratio gives negative infinity and a negative ratio gives NaN from Math.Log,
            ' without throwing.
            Dim ciag As Double = Math.Log(dane(i) / dane(i - 1))
            noweDane.Add(ciag)
        Next
        dane.Clear()
        For i = 0 To noweDane.Count - 1
            dane.Add(noweDane(i))
        Next
        DataGridView1.Rows.Clear()
        DataGridView1.Columns.Clear()

        DataGridView1.ColumnCount = 2

        DataGridView1.Columns(0).Name = "t"
        DataGridView1.Columns(0).Width = 50

        DataGridView1.Columns(1).Name = "yt"


        For i = 0 To dane.Count - 1
            DataGridView1.Rows.Add()

            DataGridView1.Rows(i).Cells(0).Value = (i + 1)

            DataGridView1.Rows(i).Cells(1).Value = dane(i)
        Next


        DataGridView1.Rows(0).Cells(1).Style.BackColor = Color.Red

        TrackBar1.Maximum = dane.Count() - 2
        TrackBar2.Maximum = dane.Count() - 2

        TrackBar1.Value = 0
        TrackBar2.Value = 0
        innesposoby = 1
        tworz_wykres(TrackBar1.Value + 1, TrackBar2.Value)
    End Sub
End Class
