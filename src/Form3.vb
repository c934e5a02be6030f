' Shows, for the method picked in DataGridView1, how its forecasts from Form1 compare with the
' data, its error statistics and a widening band around its future forecasts. Form3_Load lists the
' methods and caps the window spinner. DataGridView1_SelectionChanged fills the window lists, the
' weights grid, the error labels and DataGridView3, then calls tworz_wykres to draw them.
' NumericUpDown1_ValueChanged only refills the window lists and redraws, reusing rmse and
' DataGridView3 from the last selection, so a selection must run first, which wystartowal records.
' When PoziomZroznicowania is not -1, forecasts are turned back to the level of
' danePrzedRozniocowaniem by undoing repeated differencing.
Imports System.Windows.Forms.DataVisualization.Charting
Imports System.Drawing.Drawing2D

Public Class Form3

    ''' <summary>
    ''' Window of the observed series that is plotted. It holds the last NumericUpDown1.Value points
    ''' of Form1.dane, or of Form1.danePrzedRozniocowaniem when PoziomZroznicowania is not -1.
    ''' </summary>
    Dim danewejsciowe As New List(Of Double)
    ''' <summary>
    ''' Holds forecast values, one per point of danewejsciowe and in the same order. They are read
    ''' from the selected method's column of Form1.DataGridView1, or rebuilt to the undifferenced
    ''' level.
    ''' </summary>
    Dim bladwejsciowy As New List(Of Double)
    ''' <summary>
    ''' Quote windows aligned with danewejsciowe by position. They are filled only for
    ''' undifferenced, untransformed data, so they are either empty or as long as danewejsciowe.
    ''' </summary>
    Dim low1 As New List(Of Double)
    Dim close1 As New List(Of Double)
    Dim open1 As New List(Of Double)
    Dim high1 As New List(Of Double)
    ''' <summary>
    ''' Root mean squared in-sample error of the selected method, set in
    ''' DataGridView1_SelectionChanged. It is reused by the percentage column of DataGridView3 and
    ''' by tworz_wykres for the widening band.
    ''' </summary>
    Dim rmse As Double
    ''' <summary>
    ''' Becomes True after the first chart is drawn. Until then NumericUpDown1_ValueChanged does
    ''' nothing, because the window lists and the current row of DataGridView1 have not been set up
    ''' by a selection.
    ''' </summary>
    Dim wystartowal As Boolean = False
    ''' <summary>
    ''' Lists one row per entry of Form1.mojalista, labelled with its Item4, and caps the window
    ''' length. Form1.mojalista must hold at least one entry, since entry 0 seeds the running
    ''' maximum.
    ''' </summary>
    Private Sub Form3_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load

        'Pobranie najmniejszego najlepszego M w liście średnich i zakodowanie go zmiennej pomocniczo znaczniku
        Dim znacznik As Integer = Form1.mojalista(0).Item2

        'wczytanie średnich z formy 1 RMSE i nazwy poziomu na którym dana średnia jest zdefiniowana 

        For wz = 0 To Form1.mojalista.Count - 1
            DataGridView1.Rows.Add()
            ' Row k of DataGridView1 stands for Form1.mojalista(k). Every later handler relies on
            ' this when it looks entries up with DataGridView1.CurrentRow.Index.
            DataGridView1.Rows(DataGridView1.Rows.Count - 1).Cells(0).Value = Form1.mojalista(wz).Item4
            ' znacznik ends as the largest Item2 over all entries, and the spinner maximum becomes
            ' dane.Count minus it. For example, 100 points with Item2 values 3, 12 and 7 give a
            ' maximum of 88. A window therefore never starts before index Item2 of any entry,
            ' which is the first index used for residuals below.
            If Form1.mojalista(wz).Item2 > znacznik Then
                znacznik = Form1.mojalista(wz).Item2
            End If
        Next

        ''okreslenie przydatnych wartości dla wizualyzacji przydatnych danych 
        NumericUpDown1.Maximum = Form1.dane.Count - znacznik

    End Sub

    ''' <summary>
    ''' Rebuilds everything for the method now selected: window lists, weights grid, error labels,
    ''' future-forecast grid, then the chart. The entry Form1.mojalista(CurrentRow.Index) supplies
    ''' Item2 (the first index with residuals), Item3 (the forecast column in Form1.DataGridView1)
    ''' and Item5 (the weights).
    ''' </summary>
    Private Sub DataGridView1_SelectionChanged(sender As System.Object, e As System.EventArgs) Handles DataGridView1.SelectionChanged
        'zresetowanie/wyczyszczenie list pomocniczych


        danewejsciowe.Clear()
        ' Lists are cleared first because every fill below only appends. Points left from an
        ' earlier selection would otherwise shift the x positions on the chart.
        bladwejsciowy.Clear()
        low1.Clear()
        close1.Clear()
        open1.Clear()
        high1.Clear()


        ''odrzujemy część danych z przed rozniocowaniem wstecz - i danych przed rozniocowaniem i dla nich nie mamy założenia błędu wejściowego 

        'uzyskane dane średniej/ średniej ważonej jest już rozniocowane 
        'dlatego przy nakładaniu na siebie trzeba ogarnąć przy zerowaniu średnich oprócz poziomu -1 
        Dim prognozaBezRoznicowania As Double

        ' Level -1 means no differencing, so data and forecasts are read at the same indices of
        ' Form1.dane and Form1.DataGridView1.
        If Form1.PoziomZroznicowania = -1 Then
            'pobieramy dane zauważyłem że potencjalną wadą zadania jest to że dla poziomu rozniocowania 
            'mamy błąd prognozy w pierwszym outpucie z 'czasu przed rozniocowanymi' brak

            For im As Integer = Form1.dane.Count - NumericUpDown1.Value To Form1.dane.Count - 1
                ' The window is the last NumericUpDown1.Value points. With 50 points and Value 5
                ' it covers indices 45 to 49.
                danewejsciowe.Add(Form1.dane(im))
            Next

            'tak samo jak dane wejsciowe pobierana jest wartosc błędu prognozy wejściowej
            For i As Integer = Form1.dane.Count - NumericUpDown1.Value To Form1.dane.Count - 1
                ' The forecast in the same row is read from column Item3 of the selected entry, so
                ' bladwejsciowy(k) lines up with danewejsciowe(k).
                bladwejsciowy.Add(Form1.DataGridView1.Rows(i).Cells(Form1.mojalista(DataGridView1.CurrentRow.Index).Item3).Value)
            Next

        Else

            'pobieramy dane nierozniocowane
            For im As Integer = Form1.danePrzedRozniocowaniem.Count - NumericUpDown1.Value To Form1.danePrzedRozniocowaniem.Count - 1
                ' For differenced data the plotted observations come from the undifferenced
                ' series, counted back from its own end.
                danewejsciowe.Add(Form1.danePrzedRozniocowaniem(im))
            Next

            'a) jedziemy do wsteczu 
            'musimy wyznaczyć dla poziomu z odjeciem wstecz dla -1 do 0'a

            '-1 np gdy mamy 5 i - 1 to odjac od konca trzeba 4 w tym celu odejmujemy od (-1) 1 i to jest odstep od konca 
            For im As Integer = NumericUpDown1.Value - 1 To 0 Step -1

                'oraz dla zero wstecz czyli aktualnego błędu
                prognozaBezRoznicowania = 0
                ' im runs from Value-1 down to 0, so points are rebuilt oldest first and appended
                ' in time order. The differenced forecast at row dane.Count-1-im becomes a level
                ' by adding the true preceding levels weighted with the alternating binomial
                ' coefficients of level d: x = f + C(d,1)x[-1] - C(d,2)x[-2] + and so on. Only
                ' levels 1 to 10 are handled; any other value leaves 0.
                Select Case Form1.PoziomZroznicowania
                    Case 1
                        ' Level 1 example: a differenced forecast of 0.5 with the preceding actual
                        ' level 20 gives 20.5.
                        prognozaBezRoznicowania = Form1.DataGridView1.Rows(Form1.dane.Count - 1 - im).Cells(Form1.mojalista(DataGridView1.CurrentRow.Index).Item3).Value + Form1.danePrzedRozniocowaniem(Form1.danePrzedRozniocowaniem.Count - 2 - im)
                    Case 2
                        ' Level 2 example: forecast 0.5 with preceding levels 20 and then 18 gives
                        ' 0.5 + 2*20 - 18 = 22.5.
                        prognozaBezRoznicowania = Form1.DataGridView1.Rows(Form1.dane.Count - 1 - im).Cells(Form1.mojalista(DataGridView1.CurrentRow.Index).Item3).Value + (+2 * Form1.danePrzedRozniocowaniem(Form1.danePrzedRozniocowaniem.Count - 2 - im)) - Form1.danePrzedRozniocowaniem(Form1.danePrzedRozniocowaniem.Count - 3 - im)
                    Case 3
                        prognozaBezRoznicowania = Form1.DataGridView1.Rows(Form1.dane.Count - 1 - im).Cells(Form1.mojalista(DataGridView1.CurrentRow.Index).Item3).Value + (+3 * Form1.danePrzedRozniocowaniem(Form1.danePrzedRozniocowaniem.Count - 2 - im)) - (+3 * Form1.danePrzedRozniocowaniem(Form1.danePrzedRozniocowaniem.Count - 3 - im)) + Form1.danePrzedRozniocowaniem(Form1.danePrzedRozniocowaniem.Count - 4 - im)
                    Case 4
                        prognozaBezRoznicowania = Form1.DataGridView1.Rows(Form1.dane.Count - 1 - im).Cells(Form1.mojalista(DataGridView1.CurrentRow.Index).Item3).Value + (+4 * Form1.danePrzedRozniocowaniem(Form1.danePrzedRozniocowaniem.Count - 2 - im)) - (+6 * Form1.danePrzedRozniocowaniem(Form1.danePrzedRozniocowaniem.Count - 3 - im)) + (+4 * Form1.danePrzedRozniocowaniem(Form1.danePrzedRozniocowaniem.Count - 4 - im)) - Form1.danePrzedRozniocowaniem(Form1.danePrzedRozniocowaniem.Count - 5 - im)
                    Case 5
                        prognozaBezRoznicowania = Form1.DataGridView1.Rows(Form1.dane.Count - 1 - im).Cells(Form1.mojalista(DataGridView1.CurrentRow.Index).Item3).Value + (+5 * Form1.danePrzedRozniocowaniem(Form1.danePrzedRozniocowaniem.Count - 2 - im)) - (+10 * Form1.danePrzedRozniocowaniem(Form1.danePrzedRozniocowaniem.Count - 3 - im)) + (+10 * Form1.danePrzedRozniocowaniem(Form1.danePrzedRozniocowaniem.Count - 4 - im)) - (+5 * Form1.danePrzedRozniocowaniem(Form1.danePrzedRozniocowaniem.Count - 5 - im)) + Form1.danePrzedRozniocowaniem(Form1.danePrzedRozniocowaniem.Count - 6 - im)
                    Case 6
                        prognozaBezRoznicowania = Form1.DataGridView1.Rows(Form1.dane.Count - 1 - im).Cells(Form1.mojalista(DataGridView1.CurrentRow.Index).Item3).Value + (+6 * Form1.danePrzedRozniocowaniem(Form1.danePrzedRozniocowaniem.Count - 2 - im)) - (+15 * Form1.danePrzedRozniocowaniem(Form1.danePrzedRozniocowaniem.Count - 3 - im)) + (+20 * Form1.danePrzedRozniocowaniem(Form1.danePrzedRozniocowaniem.Count - 4 - im)) - (+15 * Form1.danePrzedRozniocowaniem(Form1.danePrzedRozniocowaniem.Count - 5 - im)) + (+6 * Form1.danePrzedRozniocowaniem(Form1.danePrzedRozniocowaniem.Count - 6 - im)) - Form1.danePrzedRozniocowaniem(Form1.danePrzedRozniocowaniem.Count - 7 - im)
                    Case 7
                        prognozaBezRoznicowania = Form1.DataGridView1.Rows(Form1.dane.Count - 1 - im).Cells(Form1.mojalista(DataGridView1.CurrentRow.Index).Item3).Value + (+7 * Form1.danePrzedRozniocowaniem(Form1.danePrzedRozniocowaniem.Count - 2 - im)) - (+21 * Form1.danePrzedRozniocowaniem(Form1.danePrzedRozniocowaniem.Count - 3 - im)) + (+35 * Form1.danePrzedRozniocowaniem(Form1.danePrzedRozniocowaniem.Count - 4 - im)) - (+35 * Form1.danePrzedRozniocowaniem(Form1.danePrzedRozniocowaniem.Count - 5 - im)) + (+21 * Form1.danePrzedRozniocowaniem(Form1.danePrzedRozniocowaniem.Count - 6 - im)) - (+7 * Form1.danePrzedRozniocowaniem(Form1.danePrzedRozniocowaniem.Count - 7 - im)) + Form1.danePrzedRozniocowaniem(Form1.danePrzedRozniocowaniem.Count - 8 - im)
                    Case 8
                        prognozaBezRoznicowania = Form1.DataGridView1.Rows(Form1.dane.Count - 1 - im).Cells(Form1.mojalista(DataGridView1.CurrentRow.Index).Item3).Value + (+8 * Form1.danePrzedRozniocowaniem(Form1.danePrzedRozniocowaniem.Count - 2 - im)) - (+28 * Form1.danePrzedRozniocowaniem(Form1.danePrzedRozniocowaniem.Count - 3 - im)) + (+56 * Form1.danePrzedRozniocowaniem(Form1.danePrzedRozniocowaniem.Count - 4 - im)) - (+70 * Form1.danePrzedRozniocowaniem(Form1.danePrzedRozniocowaniem.Count - 5 - im)) + (+56 * Form1.danePrzedRozniocowaniem(Form1.danePrzedRozniocowaniem.Count - 6 - im)) - (+28 * Form1.danePrzedRozniocowaniem(Form1.danePrzedRozniocowaniem.Count - 7 - im)) + (+8 * Form1.danePrzedRozniocowaniem(Form1.danePrzedRozniocowaniem.Count - 8 - im)) - Form1.danePrzedRozniocowaniem(Form1.danePrzedRozniocowaniem.Count - 9 - im)
                    Case 9
                        prognozaBezRoznicowania = Form1.DataGridView1.Rows(Form1.dane.Count - 1 - im).Cells(Form1.mojalista(DataGridView1.CurrentRow.Index).Item3).Value + (+9 * Form1.danePrzedRozniocowaniem(Form1.danePrzedRozniocowaniem.Count - 2 - im)) - (+36 * Form1.danePrzedRozniocowaniem(Form1.danePrzedRozniocowaniem.Count - 3 - im)) + (+84 * Form1.danePrzedRozniocowaniem(Form1.danePrzedRozniocowaniem.Count - 4 - im)) - (+126 * Form1.danePrzedRozniocowaniem(Form1.danePrzedRozniocowaniem.Count - 5 - im)) + (+126 * Form1.danePrzedRozniocowaniem(Form1.danePrzedRozniocowaniem.Count - 6 - im)) - (+84 * Form1.danePrzedRozniocowaniem(Form1.danePrzedRozniocowaniem.Count - 7 - im)) + (+36 * Form1.danePrzedRozniocowaniem(Form1.danePrzedRozniocowaniem.Count - 8 - im)) - (+9 * Form1.danePrzedRozniocowaniem(Form1.danePrzedRozniocowaniem.Count - 9 - im)) + Form1.danePrzedRozniocowaniem(Form1.danePrzedRozniocowaniem.Count - 10 - im)
                    Case 10
                        ' The deepest lag here is Count-11-im. With im at Value-1 the index
                        ' becomes Count-10-Value, so for level d danePrzedRozniocowaniem needs at
                        ' least Value+d entries; here that is Value+10.
                        prognozaBezRoznicowania = Form1.DataGridView1.Rows(Form1.dane.Count - 1 - im).Cells(Form1.mojalista(DataGridView1.CurrentRow.Index).Item3).Value + (+10 * Form1.danePrzedRozniocowaniem(Form1.danePrzedRozniocowaniem.Count - 2 - im)) - (+45 * Form1.danePrzedRozniocowaniem(Form1.danePrzedRozniocowaniem.Count - 3 - im)) + (+120 * Form1.danePrzedRozniocowaniem(Form1.danePrzedRozniocowaniem.Count - 4 - im)) - (+210 * Form1.danePrzedRozniocowaniem(Form1.danePrzedRozniocowaniem.Count - 5 - im)) + (+252 * Form1.danePrzedRozniocowaniem(Form1.danePrzedRozniocowaniem.Count - 6 - im)) - (+210 * Form1.danePrzedRozniocowaniem(Form1.danePrzedRozniocowaniem.Count - 7 - im)) + (+120 * Form1.danePrzedRozniocowaniem(Form1.danePrzedRozniocowaniem.Count - 8 - im)) - (+45 * Form1.danePrzedRozniocowaniem(Form1.danePrzedRozniocowaniem.Count - 9 - im)) + (+10 * Form1.danePrzedRozniocowaniem(Form1.danePrzedRozniocowaniem.Count - 10 - im)) - Form1.danePrzedRozniocowaniem(Form1.danePrzedRozniocowaniem.Count - 11 - im)
                End Select

                ' One rebuilt forecast is added per pass, so bladwejsciowy ends the same length as
                ' danewejsciowe.
                bladwejsciowy.Add(prognozaBezRoznicowania)
            Next

        End If

            'można dodać danych giełdowyhc że nie można czytać 
            Dim im_bis As Integer

        ' Form1's quotes match dane by index only while the data is untransformed, as in Form1.
        If Form1.low1.Count > 0 And Form1.PoziomZroznicowania = -1 And Form1.innesposoby = -1 Then
            'można dodać danych czytelnych że nie trzeba czytać 
            For im_bis = Form1.dane.Count - NumericUpDown1.Value To Form1.dane.Count - 1
                ' These use the same index range as the dane window above, so quotes, data and
                ' forecasts share positions.
                low1.Add(Form1.low1(im_bis))
                close1.Add(Form1.close1(im_bis))
                open1.Add(Form1.open1(im_bis))
                high1.Add(Form1.high1(im_bis))
            Next

        End If

        'Wyczyszczanie występujących dla każdej średniej/średniej ważonej 

        DataGridView2.Rows.Clear()
        ' Columns are rebuilt for every selection because methods can carry different numbers of
        ' weights.
        DataGridView2.Columns.Clear()

        ' A method with an empty Item5 leaves DataGridView2 with neither columns nor rows.
        If Form1.mojalista(DataGridView1.CurrentRow.Index).Item5.Count > 0 Then

            'uzupełnianie nagłówków kolumn policzba kolumn zgodna z liczbą wag 

            For li = 0 To Form1.mojalista(DataGridView1.CurrentRow.Index).Item5.Count - 1
                Dim kolumna As New DataGridViewTextBoxColumn()
                With kolumna
                    ' Headers w_0, w_1 and so on follow the order of Item5.
                    .HeaderText = "w_" & li.ToString
                    .Width = 50
                    .DefaultCellStyle.Format = "F11"
                End With
                DataGridView2.Columns.Add(kolumna)

            Next

        End If

        'tablica z Wagami dla danej średniej 
        If Form1.mojalista(DataGridView1.CurrentRow.Index).Item5.Count > 0 Then
            ' A single row holds all weights, with cell li taking weight li as text.
            DataGridView2.Rows.Add()
            For li = 0 To Form1.mojalista(DataGridView1.CurrentRow.Index).Item5.Count - 1
                DataGridView2.Rows(0).Cells(li).Value = Form1.mojalista(DataGridView1.CurrentRow.Index).Item5(li).ToString
            Next

        End If

        'WYZNACZANIE PRECYZYJNOŚCI

        ''estymator błędu Car

        'Tablica ze średniego błędu prognozy do wyznaczenia estymatora jako E(n-m).... 

        'wartoszi które trzeba odjąć od danych 
        Dim estymacja As New List(Of Double)
        ' Residuals run from index Item2 to the last data point, and earlier rows are skipped.
        ' Each residual is actual minus forecast, so a positive value means the forecast was too
        ' low.
        For ie = Form1.mojalista(DataGridView1.CurrentRow.Index).Item2 To Form1.dane.Count - 1
            ' The forecast is read from the same row as the observation, so Form1.DataGridView1
            ' must have at least dane.Count rows.
            estymacja.Add(Form1.dane(ie) - Form1.DataGridView1.Rows(ie).Cells(Form1.mojalista(DataGridView1.CurrentRow.Index).Item3).Value)
        Next


        Dim suma As Double = 0
        For i = 0 To estymacja.Count - 1
            suma = suma + estymacja(i)
        Next

        ' Label5 shows the plain sum of residuals, where errors of opposite sign cancel.
        Label5.Text = suma.ToString

        ' Label6 shows the mean error. The divisor dane.Count - Item2 equals the number of
        ' residuals; if Item2 equals dane.Count, there are none and Double division 0/0 gives NaN.
        Label6.Text = suma / (Form1.dane.Count - Form1.mojalista(DataGridView1.CurrentRow.Index).Item2)

        'mse 
        Dim sumamse As Double = 0
        For i = 0 To estymacja.Count - 1
            ' Squaring removes the sign, so opposite errors no longer cancel as they do in the
            ' mean.
            sumamse = sumamse + estymacja(i) ^ 2
        Next

        ' Label7 shows the mean squared error. For example, residuals 1, -2 and 1 give sum 0, mean
        ' 0, MSE 6/3 = 2 and RMSE about 1.414.
        Label7.Text = sumamse / (Form1.dane.Count - Form1.mojalista(DataGridView1.CurrentRow.Index).Item2)

        ' Label8 shows the square root of the MSE, which is in the units of the data.
        Label8.Text = Math.Sqrt(sumamse / (Form1.dane.Count - Form1.mojalista(DataGridView1.CurrentRow.Index).Item2))

        ' rmse is kept in the field because the percentage column below and tworz_wykres need it
        ' after this method ends.
        rmse = Math.Sqrt(sumamse / (Form1.dane.Count - Form1.mojalista(DataGridView1.CurrentRow.Index).Item2))

        'estymator prognozy 
        DataGridView3.Rows.Clear()


        'Jest sens bo indeks prognozowanie jest za indeksem dla danych oryginalnych  



        If Form1.PoziomZroznicowania = -1 Then

            ' Rows of Form1.DataGridView1 past dane.Count hold forecasts with no observation.
            ' DataGridView3 is filled and the chart drawn only when such rows exist.
            If Form1.DataGridView1.Rows.Count - Form1.dane.Count > 0 Then

                'uzupełnianie DataGridPrognozy
                'od czasu gdy mamy tylko prognoze 
                For ig = Form1.dane.Count To Form1.DataGridView1.Rows.Count - 1

                    DataGridView3.Rows.Add()
                    ' Column 0 gets the raw future forecast of the selected method.
                    DataGridView3.Rows(DataGridView3.Rows.Count - 1).Cells(0).Value = Form1.DataGridView1.Rows(ig).Cells(Form1.mojalista(DataGridView1.CurrentRow.Index).Item3).Value

                Next

                'rozniocowanie 

                Dim predpoprzedni As Double = 0
                ' Column 1 accumulates rmse divided by each forecast; with rmse 2, forecasts 100
                ' and 50 give 0.02, then 0.02 + 0.04 = 0.06. The next loop rewrites each value as
                ' a percentage string rounded to two places, so 0.06 becomes "6 %".
                For png = 0 To DataGridView3.Rows.Count - 1

                    'gdzie w.pop to wirtualny poprzedni dla danego 
                    DataGridView3.Rows(png).Cells(1).Value = (rmse / DataGridView3.Rows(png).Cells(0).Value) + predpoprzedni
                    'wirtualnysystem przyjmuje wartości wirtualne
                    predpoprzedni = DataGridView3.Rows(png).Cells(1).Value

                Next
                'ROZIONACOWANIE %
                For pngg = 0 To DataGridView3.Rows.Count - 1

                    'gdzie w.pop to wirtualny poprzedni dla danego 
                    DataGridView3.Rows(pngg).Cells(1).Value = ((Math.Round(DataGridView3.Rows(pngg).Cells(1).Value * 100, 2)).ToString & " %")
                    'wirtualnysystem przyjmuje wartości wirtualne

                Next

                ' Drawn only when future forecasts exist; otherwise the previous chart stays as it
                ' was.
                tworz_wykres()
            End If
        Else
            'WYZNACZENIE PRECYZJI JEST DŁUUUŻSZE 
            'a) dla poziomu 2 i wyzej

            'kopiujemy dane do przeniocowania i piszemy wynikowos kolejno wstecz od konca sie na siebie nakladje w DataGridView2 i "powstającóm"

            'UWAGA 1 uwaga uzupełniony prognozami wartości z konca nie bedq czaico rozniocowane 


            '' Prognoza Rozniocowania dla poziumu 1 i wyzej działa w innyuy sposób. 

            'wszystko pobieramy z danchPrzedRozniocoanbiem
            'reasumujac pobieramy ZE ZMIENNEJ (Form1.danePrzedRozniocowaniem) ktora zawiera wszystkie dane nierniocowane - jesli roznicowanie jest 10 to danePrzedRozniocowaniem(x-10) - a po rozniocoaniu powstaje Xt
            Dim kopiaprzedrozniocowanie As New List(Of Double)
            ' Working copy of the undifferenced series. Each rebuilt future level is appended to
            ' it, so Form1.danePrzedRozniocowaniem itself is not extended.
            For id = 0 To Form1.danePrzedRozniocowaniem.Count - 1
                kopiaprzedrozniocowanie.Add(Form1.danePrzedRozniocowaniem(id))
            Next

            ' The condition is the same as for level -1: future rows exist only past dane.Count.
            If Form1.DataGridView1.Rows.Count - Form1.dane.Count > 0 Then

                'większa petla wstecz zawsze o jeden raz większa od mniejszej 
                'Wstecz mamy zawsze o jeden więcej (C) kopia+prognoza - więcej

                'uzupełnianie DataGridPrognozy
                'od czasu gdy mamy tylko prognoze 
                For ig = Form1.DataGridView1.Rows.Count - Form1.dane.Count - 1 To 0 Step -1

                    ' ig counts down, so row Rows.Count-1-ig walks the future rows upward from
                    ' dane.Count, oldest first. With 3 future rows, ig values 2, 1 and 0 read rows
                    ' dane.Count, dane.Count+1 and dane.Count+2.
                    DataGridView3.Rows.Add()

                    prognozaBezRoznicowania = 0
                    ' This is the same binomial inversion as for the window, but the lags come
                    ' from the end of the copy. After the first pass, the copy already holds
                    ' earlier rebuilt forecasts, so multi-step levels build on one another.
                    Select Case Form1.PoziomZroznicowania
                        Case 1
                            ' Level 1 example: last level 30 with differenced forecasts 1 and then
                            ' 2 gives 31, then 31 + 2 = 33.
                            prognozaBezRoznicowania = Form1.DataGridView1.Rows(Form1.DataGridView1.Rows.Count - 1 - ig).Cells(Form1.mojalista(DataGridView1.CurrentRow.Index).Item3).Value + kopiaprzedrozniocowanie.Item(kopiaprzedrozniocowanie.Count - 1)
                            'poza pierwsza lista kopia wypizanmy od konca K(N-1) bo potrzebujemy N do jej wyznaczenia 
                        Case 2
                            ' Level 2 example: last level 30, level 28 before it and forecast 1
                            ' give 1 + 2*30 - 28 = 33, which becomes the newest lag for the next
                            ' step.
                            prognozaBezRoznicowania = Form1.DataGridView1.Rows(Form1.DataGridView1.Rows.Count - 1 - ig).Cells(Form1.mojalista(DataGridView1.CurrentRow.Index).Item3).Value + (+2 * kopiaprzedrozniocowanie.Item(kopiaprzedrozniocowanie.Count - 1)) - kopiaprzedrozniocowanie.Item(kopiaprzedrozniocowanie.Count - 2)
                        Case 3
                            prognozaBezRoznicowania = Form1.DataGridView1.Rows(Form1.DataGridView1.Rows.Count - 1 - ig).Cells(Form1.mojalista(DataGridView1.CurrentRow.Index).Item3).Value + (+3 * kopiaprzedrozniocowanie.Item(kopiaprzedrozniocowanie.Count - 1)) - (+3 * kopiaprzedrozniocowanie.Item(kopiaprzedrozniocowanie.Count - 2)) + kopiaprzedrozniocowanie.Item(kopiaprzedrozniocowanie.Count - 3)
                        Case 4
                            prognozaBezRoznicowania = Form1.DataGridView1.Rows(Form1.DataGridView1.Rows.Count - 1 - ig).Cells(Form1.mojalista(DataGridView1.CurrentRow.Index).Item3).Value + (+4 * kopiaprzedrozniocowanie.Item(kopiaprzedrozniocowanie.Count - 1)) - (+6 * kopiaprzedrozniocowanie.Item(kopiaprzedrozniocowanie.Count - 2)) + (+4 * kopiaprzedrozniocowanie.Item(kopiaprzedrozniocowanie.Count - 3)) - kopiaprzedrozniocowanie.Item(kopiaprzedrozniocowanie.Count - 4)
                        Case 5
                            prognozaBezRoznicowania = Form1.DataGridView1.Rows(Form1.DataGridView1.Rows.Count - 1 - ig).Cells(Form1.mojalista(DataGridView1.CurrentRow.Index).Item3).Value + (+5 * kopiaprzedrozniocowanie.Item(kopiaprzedrozniocowanie.Count - 1)) - (+10 * kopiaprzedrozniocowanie.Item(kopiaprzedrozniocowanie.Count - 2)) + (+10 * kopiaprzedrozniocowanie.Item(kopiaprzedrozniocowanie.Count - 3)) - (+5 * kopiaprzedrozniocowanie.Item(kopiaprzedrozniocowanie.Count - 4)) + kopiaprzedrozniocowanie.Item(kopiaprzedrozniocowanie.Count - 5)
                        Case 6
                            prognozaBezRoznicowania = Form1.DataGridView1.Rows(Form1.DataGridView1.Rows.Count - 1 - ig).Cells(Form1.mojalista(DataGridView1.CurrentRow.Index).Item3).Value + (+6 * kopiaprzedrozniocowanie.Item(kopiaprzedrozniocowanie.Count - 1)) - (+15 * kopiaprzedrozniocowanie.Item(kopiaprzedrozniocowanie.Count - 2)) + (+20 * kopiaprzedrozniocowanie.Item(kopiaprzedrozniocowanie.Count - 3)) - (+15 * kopiaprzedrozniocowanie.Item(kopiaprzedrozniocowanie.Count - 4)) + (+6 * kopiaprzedrozniocowanie.Item(kopiaprzedrozniocowanie.Count - 5)) - kopiaprzedrozniocowanie.Item(kopiaprzedrozniocowanie.Count - 6)
                        Case 7
                            prognozaBezRoznicowania = Form1.DataGridView1.Rows(Form1.DataGridView1.Rows.Count - 1 - ig).Cells(Form1.mojalista(DataGridView1.CurrentRow.Index).Item3).Value + (+7 * kopiaprzedrozniocowanie.Item(kopiaprzedrozniocowanie.Count - 1)) - (+21 * kopiaprzedrozniocowanie.Item(kopiaprzedrozniocowanie.Count - 2)) + (+35 * kopiaprzedrozniocowanie.Item(kopiaprzedrozniocowanie.Count - 3)) - (+35 * kopiaprzedrozniocowanie.Item(kopiaprzedrozniocowanie.Count - 4)) + (+21 * kopiaprzedrozniocowanie.Item(kopiaprzedrozniocowanie.Count - 5)) - (+7 * kopiaprzedrozniocowanie.Item(kopiaprzedrozniocowanie.Count - 6)) + kopiaprzedrozniocowanie.Item(kopiaprzedrozniocowanie.Count - 7)
                        Case 8
                            prognozaBezRoznicowania = Form1.DataGridView1.Rows(Form1.DataGridView1.Rows.Count - 1 - ig).Cells(Form1.mojalista(DataGridView1.CurrentRow.Index).Item3).Value + (+8 * kopiaprzedrozniocowanie.Item(kopiaprzedrozniocowanie.Count - 1)) - (+28 * kopiaprzedrozniocowanie.Item(kopiaprzedrozniocowanie.Count - 2)) + (+56 * kopiaprzedrozniocowanie.Item(kopiaprzedrozniocowanie.Count - 3)) - (+70 * kopiaprzedrozniocowanie.Item(kopiaprzedrozniocowanie.Count - 4)) + (+56 * kopiaprzedrozniocowanie.Item(kopiaprzedrozniocowanie.Count - 5)) - (+28 * kopiaprzedrozniocowanie.Item(kopiaprzedrozniocowanie.Count - 6)) + (+8 * kopiaprzedrozniocowanie.Item(kopiaprzedrozniocowanie.Count - 7)) - kopiaprzedrozniocowanie.Item(kopiaprzedrozniocowanie.Count - 8)
                        Case 9
                            prognozaBezRoznicowania = Form1.DataGridView1.Rows(Form1.DataGridView1.Rows.Count - 1 - ig).Cells(Form1.mojalista(DataGridView1.CurrentRow.Index).Item3).Value + (+9 * kopiaprzedrozniocowanie.Item(kopiaprzedrozniocowanie.Count - 1)) - (+36 * kopiaprzedrozniocowanie.Item(kopiaprzedrozniocowanie.Count - 2)) + (+84 * kopiaprzedrozniocowanie.Item(kopiaprzedrozniocowanie.Count - 3)) - (+126 * kopiaprzedrozniocowanie.Item(kopiaprzedrozniocowanie.Count - 4)) + (+126 * kopiaprzedrozniocowanie.Item(kopiaprzedrozniocowanie.Count - 5)) - (+84 * kopiaprzedrozniocowanie.Item(kopiaprzedrozniocowanie.Count - 6)) + (+36 * kopiaprzedrozniocowanie.Item(kopiaprzedrozniocowanie.Count - 7)) - (+9 * kopiaprzedrozniocowanie.Item(kopiaprzedrozniocowanie.Count - 8)) + kopiaprzedrozniocowanie.Item(kopiaprzedrozniocowanie.Count - 9)
                        Case 10
                            ' Any level other than 1 to 10 leaves 0, both in DataGridView3 and in
                            ' the copy that later steps build on.
                            prognozaBezRoznicowania = Form1.DataGridView1.Rows(Form1.DataGridView1.Rows.Count - 1 - ig).Cells(Form1.mojalista(DataGridView1.CurrentRow.Index).Item3).Value + (+10 * kopiaprzedrozniocowanie.Item(kopiaprzedrozniocowanie.Count - 1)) - (+45 * kopiaprzedrozniocowanie.Item(kopiaprzedrozniocowanie.Count - 2)) + (+120 * kopiaprzedrozniocowanie.Item(kopiaprzedrozniocowanie.Count - 3)) - (+210 * kopiaprzedrozniocowanie.Item(kopiaprzedrozniocowanie.Count - 4)) + (+252 * kopiaprzedrozniocowanie.Item(kopiaprzedrozniocowanie.Count - 5)) - (+210 * kopiaprzedrozniocowanie.Item(kopiaprzedrozniocowanie.Count - 6)) + (+120 * kopiaprzedrozniocowanie.Item(kopiaprzedrozniocowanie.Count - 7)) - (+45 * kopiaprzedrozniocowanie.Item(kopiaprzedrozniocowanie.Count - 8)) + (+10 * kopiaprzedrozniocowanie.Item(kopiaprzedrozniocowanie.Count - 9)) - kopiaprzedrozniocowanie.Item(kopiaprzedrozniocowanie.Count - 10)
                    End Select


                    ' - UWAGA WYKRES
                    'Tablice z prztworozniocowania Xt aby mozna bylo przesuwac daels
                    '  UWAGA!! DANE WYSWIETLANE NA WYKRESIE 
                    kopiaprzedrozniocowanie.Add(prognozaBezRoznicowania)

                    ' Unlike the level -1 branch, column 0 here holds the rebuilt level, not the
                    ' differenced forecast.
                    DataGridView3.Rows(DataGridView3.Rows.Count - 1).Cells(0).Value = prognozaBezRoznicowania

                Next

                'Rozniocaewanie prognoz 

                Dim predpoprzedni As Double = 0
                ' Same cumulative ratio and percentage formatting as for level -1. Here rmse is
                ' divided by the rebuilt levels, so each ratio is relative to the level of the
                ' undifferenced series.
                For png = 0 To DataGridView3.Rows.Count - 1

                    'gdzie w.pop to wirtualny poprzedni dla danego 
                    DataGridView3.Rows(png).Cells(1).Value = (rmse / DataGridView3.Rows(png).Cells(0).Value) + predpoprzedni
                    'wirtualnysystem przyjmuje wartości wirtualne
                    predpoprzedni = DataGridView3.Rows(png).Cells(1).Value

                Next
                'ROZIONACOWANIE %
                For pngg = 0 To DataGridView3.Rows.Count - 1

                    'gdzie w.pop to wirtualny poprzedni dla danego 
                    DataGridView3.Rows(pngg).Cells(1).Value = ((Math.Round(DataGridView3.Rows(pngg).Cells(1).Value * 100, 2)).ToString & " %")
                    'wirtualnysystem przyjmuje wartości wirtualne

                Next
                ' Drawn only when there are future rows.
                tworz_wykres()
            End If
        End If

    End Sub

    ''' <summary>
    ''' Draws the window, the quote bars, the in-sample and future forecasts and the error band. The
    ''' Y axis is widened step by step to cover every plotted value. danewejsciowe must not be
    ''' empty, since reading element 0 of an empty list raises an index error.
    ''' </summary>
    Private Sub tworz_wykres()


        'stosowanie formatowania
        Wykres.ChartAreas(0).AxisY.LabelStyle.Format = "N2"

        'zmienne pomocnicze 


        Dim min As Double = danewejsciowe(0)
        ' min and max start at the first point and are stretched by each later series, so the
        ' final axis fits all of them.
        Dim max As Double = danewejsciowe(0)

        'wyznaczenie max i min dla osi y. i wyzerowanie 

        For i = 0 To danewejsciowe.Count - 1
            If danewejsciowe(i) < min Then
                min = danewejsciowe(i)
            End If
        Next
        For i = 0 To danewejsciowe.Count - 1
            If danewejsciowe(i) > max Then
                max = danewejsciowe(i)
            End If
        Next

        ' Provisional bounds, which are overwritten below if quotes or forecasts reach further.
        Wykres.ChartAreas(0).AxisY.Minimum = min
        Wykres.ChartAreas(0).AxisY.Maximum = max


        ' Value labels and square markers are shown only for windows of up to 23 points, where
        ' Count-3 is at most 20. Longer windows draw a plain line.
        If Not danewejsciowe.Count - 3 > 20 Then
            Wykres.Series(1).IsValueShownAsLabel = True
            Wykres.Series(1).LabelFormat = "N4"
            Wykres.Series(1).MarkerStyle = DataVisualization.Charting.MarkerStyle.Square
            Wykres.Series(1).MarkerSize = 5

        Else
            Wykres.Series(1).IsValueShownAsLabel = False
            Wykres.Series(1).MarkerStyle = DataVisualization.Charting.MarkerStyle.None
        End If

        Wykres.Series(1).BorderWidth = 3
        Wykres.Series(1).ChartType = DataVisualization.Charting.SeriesChartType.Line
        ''podstawienie danych wejściowych w pierwszej kolejności 
        Wykres.Series(1).Points.Clear()
        Wykres.Series(1).Name = "yt"
        ' This second BorderWidth assignment is the one in effect, so the line is drawn 2 wide.
        Wykres.Series(1).BorderWidth = 2

        ' x is the position in the window, from 0 to Count-1, not the index in Form1.dane. The
        ' forecast and band series use the same x scale.
        For i = 0 To danewejsciowe.Count - 1
            'NOWY WYKRES
            Wykres.Series(1).Points.AddXY(i, danewejsciowe(i))
        Next
        ' The quote lists are non-empty only under the conditions checked by the callers, and then
        ' they match danewejsciowe in length.
        If low1.Count > 0 Then

            Wykres.Series(2).Name = "danewejsciowe giełdowe"
            Wykres.Series(2).Color = Color.Black
            Wykres.Series(2).BorderWidth = 2
            Wykres.Series(2).ChartType = DataVisualization.Charting.SeriesChartType.Stock
            Wykres.Series(2).Points.Clear()

            'znajdywanie ekstremów dla wykresu giełdowych 
            For i = 0 To low1.Count - 1
                ' Each of low, open, close and high is checked against both bounds, so no bar is
                ' clipped by the axis.
                If low1(i) < min Then
                    min = low1(i)
                End If
            Next
            For i = 0 To low1.Count - 1
                If low1(i) > max Then
                    max = low1(i)
                End If
            Next
            For i = 0 To open1.Count - 1
                If open1(i) < min Then
                    min = open1(i)
                End If
            Next
            For i = 0 To open1.Count - 1
                If open1(i) > max Then
                    max = open1(i)
                End If
            Next
            For i = 0 To close1.Count - 1
                If close1(i) < min Then
                    min = close1(i)
                End If
            Next
            For i = 0 To close1.Count - 1
                If close1(i) > max Then
                    max = close1(i)
                End If
            Next
            For i = 0 To high1.Count - 1
                If high1(i) < min Then
                    min = high1(i)
                End If
            Next
            For i = 0 To high1.Count - 1
                If high1(i) > max Then
                    max = high1(i)
                End If
            Next


            ' These bounds now cover both the observed window and every quote value.
            Wykres.ChartAreas(0).AxisY.Minimum = min
            Wykres.ChartAreas(0).AxisY.Maximum = max


            For i = 0 To danewejsciowe.Count - 1
                ' Stock points take their Y values in the order high, low, open, close. The loop
                ' bound danewejsciowe.Count relies on the quote lists having that same length.
                Wykres.Series(2).Points.AddXY(i, high1(i), low1(i), open1(i), close1(i))
            Next

        Else
            ' Without quotes, the stock series is only hidden from the legend.
            Wykres.Series(2).IsVisibleInLegend = False
        End If

        '***************************************************************************************************


        If DataGridView3.Rows.Count > 0 Then

            'podawwane wartosci niech prezentuja sie w czytelnej postaci 
            If Not danewejsciowe.Count - 3 > 20 Then
                ' Same 23-point threshold for labels and markers as on the observed series.
                Wykres.Series(3).IsValueShownAsLabel = True
                Wykres.Series(3).LabelFormat = "N4"
                Wykres.Series(3).MarkerStyle = DataVisualization.Charting.MarkerStyle.Square
                Wykres.Series(3).MarkerSize = 5

            Else
                Wykres.Series(3).IsValueShownAsLabel = False
                Wykres.Series(3).MarkerStyle = DataVisualization.Charting.MarkerStyle.None
            End If

            Wykres.Series(3).BorderWidth = 3
            Wykres.Series(3).Name = "Prognoza"
            Wykres.Series(3).Points.Clear()

            ' Each point of series 0 gets two Y values, a lower and an upper bound.
            Wykres.Series(0).LabelFormat = "N4"
            Wykres.Series(0).Name = "Błąd prognozy"
            Wykres.Series(0).Points.Clear()


            'PRZEPISYWANIE BLEDU Z listv
            For przep = 0 To bladwejsciowy.Count - 1
                ' In-sample forecasts sit at the x of their observation, so the forecast line
                ' overlays the data.
                Wykres.Series(3).Points.AddXY(przep, bladwejsciowy(przep))
                ' Both Y values are the forecast itself, so the band has zero width over the
                ' observed window.
                Wykres.Series(0).Points.AddXY(przep, bladwejsciowy(przep), bladwejsciowy(przep))
                'znajdywanei min 
                If bladwejsciowy(przep) < min Then
                    min = bladwejsciowy(przep)
                End If

                If bladwejsciowy(przep) > max Then
                    max = bladwejsciowy(przep)
                End If
                'tak tylko najlatwiej bo to i tak niedokladne  przybliezenie 
            Next

            ' poziom counts future steps, so the band half-width is rmse*(poziom+1). With rmse 2,
            ' the first three future points get ±2, ±4 and ±6.
            Dim poziom As Integer = 0
            For i = danewejsciowe.Count To danewejsciowe.Count + DataGridView3.Rows.Count - 1

                ' Future forecasts continue right after the window, starting at x =
                ' danewejsciowe.Count, with row i - Count of DataGridView3 supplying the value.
                Wykres.Series(3).Points.AddXY(i, DataGridView3.Rows(i - danewejsciowe.Count).Cells(0).Value)
                'BLAD POWSTAJE NA BAZIE PROGNOZY 

                Dim prognoza As Double = DataGridView3.Rows(i - danewejsciowe.Count).Cells(0).Value
                Dim plus As Double = prognoza + (rmse + rmse * poziom)
                Dim minus As Double = prognoza - (rmse + rmse * poziom)
                poziom = poziom + 1

                Wykres.Series(0).Points.AddXY(i, minus, plus)

                ' WYZNACZAMY:
                'Tworzenie min i mxa dla y  (pobranh z prognozy i jej bledu )
                'definiowanie początkowe sdla KONCA OSI Y
                If DataGridView3.Rows(i - danewejsciowe.Count).Cells(0).Value < min And Trim(DataGridView3.Rows(i - danewejsciowe.Count).Cells(0).Value) <> "" Then
                    ' Reached for a non-blank cell below the current minimum. The same blank-cell
                    ' test guards the maximum and both band ends that follow.
                    min = DataGridView3.Rows(i - danewejsciowe.Count).Cells(0).Value
                End If

                If DataGridView3.Rows(i - danewejsciowe.Count).Cells(0).Value > max And Trim(DataGridView3.Rows(i - danewejsciowe.Count).Cells(0).Value) <> "" Then
                    max = DataGridView3.Rows(i - danewejsciowe.Count).Cells(0).Value
                End If

                If minus < min And Trim(DataGridView3.Rows(i - danewejsciowe.Count).Cells(0).Value) <> "" Then
                    min = minus
                End If
                If plus > max And Trim(DataGridView3.Rows(i - danewejsciowe.Count).Cells(0).Value) <> "" Then
                    max = plus
                End If
            Next

            ' The final bounds cover the window, quotes, in-sample forecasts, future forecasts and
            ' the band.
            Wykres.ChartAreas(0).AxisY.Minimum = min
            Wykres.ChartAreas(0).AxisY.Maximum = max
        End If

        ' From here on, spinner changes redraw the chart.
        wystartowal = True
    End Sub

    ''' <summary>
    ''' Redraws for a new window length without recomputing errors or future rows, since rmse and
    ''' DataGridView3 keep the values from the last selection. The window lists are rebuilt as in
    ''' DataGridView1_SelectionChanged, with quotes filled before forecasts.
    ''' </summary>
    Private Sub NumericUpDown1_ValueChanged(sender As System.Object, e As System.EventArgs) Handles NumericUpDown1.ValueChanged


        If wystartowal Then


            ' Acts only while the window is shorter than the whole of Form1.dane. A value equal to
            ' dane.Count is ignored, and the old chart stays.
            If Form1.dane.Count - NumericUpDown1.Value > 0 Then

                ' All six lists are emptied because the fills below only append.
                danewejsciowe.Clear()
                bladwejsciowy.Clear()
                low1.Clear()
                close1.Clear()
                open1.Clear()
                high1.Clear()


                ''odrzujemy część danych z przed rozniocowania wstecz - i danych przed rozniocowaniem i dla nich nie mamy założenia błędu wejściowego 

                'uzyskane dane średniej/ średniej ważonej jest już rozniocowane 
                'dlatego przy nakładaniu na siebie trzeba ogarnąć przy zerowaniu średnich oprócz poziomu -1 
                If Form1.PoziomZroznicowania = -1 Then
                    'pobieramy dane zauważyłem że potencjalną wadą zadania jest to że dla poziomu rozniocowania 
                    'mamy błąd prognozy w pierwszym outpucie z 'czasu przed rozniocowanymi' brak

                    For im As Integer = Form1.dane.Count - NumericUpDown1.Value To Form1.dane.Count - 1
                        danewejsciowe.Add(Form1.dane(im))
                    Next
                Else

                    'pobieramy dane nierozniocowane
                    For im As Integer = Form1.danePrzedRozniocowaniem.Count - NumericUpDown1.Value To Form1.danePrzedRozniocowaniem.Count - 1
                        ' For differenced data, the window is cut from the undifferenced series to
                        ' match the forecasts rebuilt below.
                        danewejsciowe.Add(Form1.danePrzedRozniocowaniem(im))
                    Next
                End If


                'można dodać danych giełdowyhc że nie można czytać 
                If Form1.low1.Count > 0 And Form1.PoziomZroznicowania = -1 And Form1.innesposoby = -1 Then
                    'można dodać danych czytelnych że nie trzeba czytać 
                    For im As Integer = Form1.dane.Count - NumericUpDown1.Value To Form1.dane.Count - 1
                        ' These quote indices match the window only because this code runs solely
                        ' for level -1, where the window comes from Form1.dane.
                        low1.Add(Form1.low1(im))
                        close1.Add(Form1.close1(im))
                        open1.Add(Form1.open1(im))
                        high1.Add(Form1.high1(im))
                    Next

                End If


                'tablica z błedami wejściowymi
                If Form1.PoziomZroznicowania = -1 Then

                    ' For level -1, forecasts are read straight from the selected column, row for
                    ' row with the window.
                    For iblad As Integer = Form1.dane.Count - NumericUpDown1.Value To Form1.dane.Count - 1
                        bladwejsciowy.Add(Form1.DataGridView1.Rows(iblad).Cells(Form1.mojalista(DataGridView1.CurrentRow.Index).Item3).Value)
                    Next

                Else
                    'pobieramy to co odrzucilismy 

                    'pobieramy dane nierozniocowane
                    For im As Integer = NumericUpDown1.Value - 1 To 0 Step -1
                        'dodajemy teraz wstecz do rozniocowania 

                        Dim prognozaBezRoznicowania As Double = 0
                        ' Same inversion as in DataGridView1_SelectionChanged: the differenced
                        ' forecast plus binomially weighted true lagged levels, oldest window
                        ' point first.
                        Select Case Form1.PoziomZroznicowania
                            Case 1
                                prognozaBezRoznicowania = Form1.DataGridView1.Rows(Form1.dane.Count - 1 - im).Cells(Form1.mojalista(DataGridView1.CurrentRow.Index).Item3).Value + Form1.danePrzedRozniocowaniem(Form1.danePrzedRozniocowaniem.Count - 2 - im)
                            Case 2
                                prognozaBezRoznicowania = Form1.DataGridView1.Rows(Form1.dane.Count - 1 - im).Cells(Form1.mojalista(DataGridView1.CurrentRow.Index).Item3).Value + (+2 * Form1.danePrzedRozniocowaniem(Form1.danePrzedRozniocowaniem.Count - 2 - im)) - Form1.danePrzedRozniocowaniem(Form1.danePrzedRozniocowaniem.Count - 3 - im)
                            Case 3
                                prognozaBezRoznicowania = Form1.DataGridView1.Rows(Form1.dane.Count - 1 - im).Cells(Form1.mojalista(DataGridView1.CurrentRow.Index).Item3).Value + (+3 * Form1.danePrzedRozniocowaniem(Form1.danePrzedRozniocowaniem.Count - 2 - im)) - (+3 * Form1.danePrzedRozniocowaniem(Form1.danePrzedRozniocowaniem.Count - 3 - im)) + Form1.danePrzedRozniocowaniem(Form1.danePrzedRozniocowaniem.Count - 4 - im)
                            Case 4
                                prognozaBezRoznicowania = Form1.DataGridView1.Rows(Form1.dane.Count - 1 - im).Cells(Form1.mojalista(DataGridView1.CurrentRow.Index).Item3).Value + (+4 * Form1.danePrzedRozniocowaniem(Form1.danePrzedRozniocowaniem.Count - 2 - im)) - (+6 * Form1.danePrzedRozniocowaniem(Form1.danePrzedRozniocowaniem.Count - 3 - im)) + (+4 * Form1.danePrzedRozniocowaniem(Form1.danePrzedRozniocowaniem.Count - 4 - im)) - Form1.danePrzedRozniocowaniem(Form1.danePrzedRozniocowaniem.Count - 5 - im)
                            Case 5
                                prognozaBezRoznicowania = Form1.DataGridView1.Rows(Form1.dane.Count - 1 - im).Cells(Form1.mojalista(DataGridView1.CurrentRow.Index).Item3).Value + (+5 * Form1.danePrzedRozniocowaniem(Form1.danePrzedRozniocowaniem.Count - 2 - im)) - (+10 * Form1.danePrzedRozniocowaniem(Form1.danePrzedRozniocowaniem.Count - 3 - im)) + (+10 * Form1.danePrzedRozniocowaniem(Form1.danePrzedRozniocowaniem.Count - 4 - im)) - (+5 * Form1.danePrzedRozniocowaniem(Form1.danePrzedRozniocowaniem.Count - 5 - im)) + Form1.danePrzedRozniocowaniem(Form1.danePrzedRozniocowaniem.Count - 6 - im)
                            Case 6
                                prognozaBezRoznicowania = Form1.DataGridView1.Rows(Form1.dane.Count - 1 - im).Cells(Form1.mojalista(DataGridView1.CurrentRow.Index).Item3).Value + (+6 * Form1.danePrzedRozniocowaniem(Form1.danePrzedRozniocowaniem.Count - 2 - im)) - (+15 * Form1.danePrzedRozniocowaniem(Form1.danePrzedRozniocowaniem.Count - 3 - im)) + (+20 * Form1.danePrzedRozniocowaniem(Form1.danePrzedRozniocowaniem.Count - 4 - im)) - (+15 * Form1.danePrzedRozniocowaniem(Form1.danePrzedRozniocowaniem.Count - 5 - im)) + (+6 * Form1.danePrzedRozniocowaniem(Form1.danePrzedRozniocowaniem.Count - 6 - im)) - Form1.danePrzedRozniocowaniem(Form1.danePrzedRozniocowaniem.Count - 7 - im)
                            Case 7
                                prognozaBezRoznicowania = Form1.DataGridView1.Rows(Form1.dane.Count - 1 - im).Cells(Form1.mojalista(DataGridView1.CurrentRow.Index).Item3).Value + (+7 * Form1.danePrzedRozniocowaniem(Form1.danePrzedRozniocowaniem.Count - 2 - im)) - (+21 * Form1.danePrzedRozniocowaniem(Form1.danePrzedRozniocowaniem.Count - 3 - im)) + (+35 * Form1.danePrzedRozniocowaniem(Form1.danePrzedRozniocowaniem.Count - 4 - im)) - (+35 * Form1.danePrzedRozniocowaniem(Form1.danePrzedRozniocowaniem.Count - 5 - im)) + (+21 * Form1.danePrzedRozniocowaniem(Form1.danePrzedRozniocowaniem.Count - 6 - im)) - (+7 * Form1.danePrzedRozniocowaniem(Form1.danePrzedRozniocowaniem.Count - 7 - im)) + Form1.danePrzedRozniocowaniem(Form1.danePrzedRozniocowaniem.Count - 8 - im)
                            Case 8
                                prognozaBezRoznicowania = Form1.DataGridView1.Rows(Form1.dane.Count - 1 - im).Cells(Form1.mojalista(DataGridView1.CurrentRow.Index).Item3).Value + (+8 * Form1.danePrzedRozniocowaniem(Form1.danePrzedRozniocowaniem.Count - 2 - im)) - (+28 * Form1.danePrzedRozniocowaniem(Form1.danePrzedRozniocowaniem.Count - 3 - im)) + (+56 * Form1.danePrzedRozniocowaniem(Form1.danePrzedRozniocowaniem.Count - 4 - im)) - (+70 * Form1.danePrzedRozniocowaniem(Form1.danePrzedRozniocowaniem.Count - 5 - im)) + (+56 * Form1.danePrzedRozniocowaniem(Form1.danePrzedRozniocowaniem.Count - 6 - im)) - (+28 * Form1.danePrzedRozniocowaniem(Form1.danePrzedRozniocowaniem.Count - 7 - im)) + (+8 * Form1.danePrzedRozniocowaniem(Form1.danePrzedRozniocowaniem.Count - 8 - im)) - Form1.danePrzedRozniocowaniem(Form1.danePrzedRozniocowaniem.Count - 9 - im)
                            Case 9
                                prognozaBezRoznicowania = Form1.DataGridView1.Rows(Form1.dane.Count - 1 - im).Cells(Form1.mojalista(DataGridView1.CurrentRow.Index).Item3).Value + (+9 * Form1.danePrzedRozniocowaniem(Form1.danePrzedRozniocowaniem.Count - 2 - im)) - (+36 * Form1.danePrzedRozniocowaniem(Form1.danePrzedRozniocowaniem.Count - 3 - im)) + (+84 * Form1.danePrzedRozniocowaniem(Form1.danePrzedRozniocowaniem.Count - 4 - im)) - (+126 * Form1.danePrzedRozniocowaniem(Form1.danePrzedRozniocowaniem.Count - 5 - im)) + (+126 * Form1.danePrzedRozniocowaniem(Form1.danePrzedRozniocowaniem.Count - 6 - im)) - (+84 * Form1.danePrzedRozniocowaniem(Form1.danePrzedRozniocowaniem.Count - 7 - im)) + (+36 * Form1.danePrzedRozniocowaniem(Form1.danePrzedRozniocowaniem.Count - 8 - im)) - (+9 * Form1.danePrzedRozniocowaniem(Form1.danePrzedRozniocowaniem.Count - 9 - im)) + Form1.danePrzedRozniocowaniem(Form1.danePrzedRozniocowaniem.Count - 10 - im)
                            Case 10
                                prognozaBezRoznicowania = Form1.DataGridView1.Rows(Form1.dane.Count - 1 - im).Cells(Form1.mojalista(DataGridView1.CurrentRow.Index).Item3).Value + (+10 * Form1.danePrzedRozniocowaniem(Form1.danePrzedRozniocowaniem.Count - 2 - im)) - (+45 * Form1.danePrzedRozniocowaniem(Form1.danePrzedRozniocowaniem.Count - 3 - im)) + (+120 * Form1.danePrzedRozniocowaniem(Form1.danePrzedRozniocowaniem.Count - 4 - im)) - (+210 * Form1.danePrzedRozniocowaniem(Form1.danePrzedRozniocowaniem.Count - 5 - im)) + (+252 * Form1.danePrzedRozniocowaniem(Form1.danePrzedRozniocowaniem.Count - 6 - im)) - (+210 * Form1.danePrzedRozniocowaniem(Form1.danePrzedRozniocowaniem.Count - 7 - im)) + (+120 * Form1.danePrzedRozniocowaniem(Form1.danePrzedRozniocowaniem.Count - 8 - im)) - (+45 * Form1.danePrzedRozniocowaniem(Form1.danePrzedRozniocowaniem.Count - 9 - im)) + (+10 * Form1.danePrzedRozniocowaniem(Form1.danePrzedRozniocowaniem.Count - 10 - im)) - Form1.danePrzedRozniocowaniem(Form1.danePrzedRozniocowaniem.Count - 11 - im)
                        End Select


                        ' One value per window point keeps bladwejsciowy one-to-one with
                        ' danewejsciowe.
                        bladwejsciowy.Add(prognozaBezRoznicowania)

                    Next

                End If


                ' tworz_wykres appends the DataGridView3 rows of the last selection right after
                ' the new window.
                tworz_wykres()

            End If

        End If

    End Sub

End Class
