Public Class Form1
    Dim polaWzoru(3, 3) As Rectangle
    ''' <summary>
    ''' These numbers are upper bounds, so polaGlowne is 5×5 with indexes 0 to 4. Only indexes 0 to
    ''' 2 of polaWzoru are used.
    ''' </summary>
    Dim polaGlowne(4, 4) As Rectangle
    ''' <summary>
    ''' True marks the one empty slot; the handlers find it by scanning for the only True cell.
    ''' </summary>
    Dim polaGlowneBool(4, 4) As Boolean
    Dim GlownaMapa As Bitmap
    Dim WzorMapa As Bitmap
    Dim WielkoscPolaWzor As Integer
    Dim WielkoscPola As Integer
    Dim poczatek As Boolean = False
    ''' <summary>
    ''' Colour indexes of the pattern cells, with x outer and y inner. KoniecGry reads the board
    ''' centre in the same order.
    ''' </summary>
    Dim listaKoncaGry As New List(Of Integer)()
    Dim listaKolorow As New List(Of Image)()
    Dim kolekcjaWzor As New Collection()
    ''' <summary>
    ''' The 24 tiles. x and y are the grid cell, rect the screen rectangle, and kolor the index into
    ''' listaKolorow.
    ''' </summary>
    Dim kolekcjapol As New List(Of polaGryS)()
    Private ran As New Random()

    ''' <summary>
    ''' Struktura przechowujaca informacje ktore pozycja zajmuje jaki kolor i gdzie sa wzorowy do obliczenia konca gry
    ''' </summary>
    Private Structure polaWzoruS
        Dim kolor As Integer
        Dim x As Integer
        Dim y As Integer
        Dim img As Image
    End Structure

    ''' <summary>
    ''' Struktura do tablicy przechowujacej wszystkie kwadraciki ktore wyswietlaja sie na ekranie.
    ''' Bedzia przedstawialy one kolory w jakich wyswietlana jest patern oraz sluzyla do znajdowania pustej pozycji
    ''' na ekranie i sprawdzania stanu ukladanki
    ''' </summary>
    Private Structure polaGryS
        Dim kolor As Integer
        Dim rect As Rectangle
        Dim x As Integer
        Dim y As Integer
        Dim img As Image
    End Structure

    ''' <summary>
    ''' Definujemy liste obrazkow ktore zostana wykorzystane do określania kolorow. Lista bedzie
    ''' wykorzystana przy generowaniu wzoru, gdyby problem z samymi ramkami nie wystepowal rowniez moznaby
    ''' skorzystac z tej listy do sprawdzania czy wylosowannane juz kwadraciki 
    ''' </summary>
    Private Sub wybierzKolory()

        listaKolorow.Add(My.Resources.czerwony2)
        listaKolorow.Add(My.Resources.bialy2)
        listaKolorow.Add(My.Resources.niebieski)
        listaKolorow.Add(My.Resources.pomarancz)
        listaKolorow.Add(My.Resources.zielony)
        listaKolorow.Add(My.Resources.zolty)

    End Sub


    ''' <summary>
    ''' wybierzKolory must run before ZmianaRozmiaru because generujWzor indexes listaKolorow.
    ''' poczatek is still False here, so the first layout creates a new pattern and board. Setting
    ''' it afterwards makes later layouts only reposition and redraw.
    ''' </summary>
    Private Sub Form1_Load(sender As Object, e As EventArgs) Handles Me.Load

        wybierzKolory()
        ZmianaRozmiaru()

        poczatek = True

    End Sub

    ''' <summary>
    ''' Procedura przesuwajaca i zmieniajaca rozmiary elementow ukladanki.
    ''' </summary>
    Private Sub ZmianaRozmiaru()

        ' Wzor
        wzor.Size = New Size((Splitter1.Height - 10), (Splitter1.Height - 10))
        ' Centres the pattern horizontally in the splitter strip. Its side is the strip height
        ' minus 10, leaving 5 pixels above and below.
        wzor.Location = New Point((Splitter1.Width - wzor.Width) / 2, 5)

        'plansza glowna
        If (Me.Width > (Me.Height - Splitter1.Height)) Then
            PlanszaGlowna.Size = New Size((Me.Height - Splitter1.Height - 60), (Me.Height - Splitter1.Height - 60))
        Else
            PlanszaGlowna.Size = New Size((Me.Width - 20), (Me.Width - 20))
        End If
        PlanszaGlowna.Location = New Point((Me.Width - PlanszaGlowna.Width) / 2, Splitter1.Height + 10)

        'aktualizacja koloru i pozycji naszych pol
        ' Below 30 pixels a tile (a fifth of the board less 5) would have no size, which the Bitmap
        ' constructors reject, so a window that small keeps the last drawing.
        If PlanszaGlowna.Width >= 30 Then GeneratorPol()

    End Sub

    Private Sub Form1_Resize(sender As Object, e As EventArgs) Handles Me.Resize

        ' Resize can fire before Load has filled the lists, and poczatek blocks that. When
        ' minimized, the form size would give zero or negative sizes, which the Bitmap
        ' constructors reject.
        If poczatek AndAlso Me.WindowState <> FormWindowState.Minimized Then

            ZmianaRozmiaru()

        End If

    End Sub

    ''' <summary>
    ''' Rysuje nam poszczegolne pola i przechowuje w tablicy
    ''' </summary>
    Private Sub GeneratorPol()

        'Dla "nowego?" wzoru
        Dim glownaB As Bitmap = New Bitmap(PlanszaGlowna.Width, PlanszaGlowna.Height)
        Dim wzorB As Bitmap = New Bitmap(wzor.Width, wzor.Height)

        'graphics testowe sluza do okreslania wielkosci naszych pol
        Dim Gg As Graphics = Graphics.FromImage(glownaB)
        Dim Wg As Graphics = Graphics.FromImage(wzorB)

        'pamietamy o odstepach
        WielkoscPolaWzor = (wzor.Width / 3) - 3
        ' For a 500-pixel board: 500 / 5 - 5 = 95, and the fifth tile ends at 10 + 4*95 + 94 =
        ' 484, inside the board.
        WielkoscPola = (PlanszaGlowna.Width / 5) - 5

        'W przypadku pierwszego wywolania
        If Not poczatek Then
            Dim biale As New SolidBrush(Color.FromArgb(60, 240, 240, 240))

            For i As Integer = 0 To 4

                For j As Integer = 0 To 4

                    ' Each cell is one pixel narrower than the step, leaving a 1-pixel gap between
                    ' tiles.
                    polaGlowne(i, j) = New Rectangle(10 + WielkoscPola * i, 10 + WielkoscPola * j, WielkoscPola - 1, WielkoscPola - 1)
                    Gg.FillRectangle(biale, polaGlowne(i, j))

                    If j <= 2 Then
                        If i <= 2 Then
                            polaWzoru(i, j) = New Rectangle(5 + WielkoscPolaWzor * i, 5 + WielkoscPolaWzor * j, WielkoscPolaWzor - 1, WielkoscPolaWzor - 1)
                            Wg.FillRectangle(biale, polaWzoru(i, j))

                        End If
                    End If

                    ' The empty slot always starts in the bottom-right corner.
                    If i = 4 And j = 4 Then
                        polaGlowneBool(i, j) = True
                    Else
                        polaGlowneBool(i, j) = False
                    End If

                Next
            Next
            biale.Dispose()
            '========================================================================================================================
        Else
            Dim biale As New SolidBrush(Color.FromArgb(60, 240, 240, 240))

            For i As Integer = 0 To 4

                For j As Integer = 0 To 4

                    polaGlowne(i, j) = New Rectangle(10 + WielkoscPola * i, 10 + WielkoscPola * j, WielkoscPola - 1, WielkoscPola - 1)
                    Gg.FillRectangle(biale, polaGlowne(i, j))

                    ' On later layouts the tiles keep their colours and grid cells. Only their
                    ' screen rectangles are recomputed for the new size.
                    For k As Integer = 0 To kolekcjapol.Count - 1
                        If i = kolekcjapol(k).x And j = kolekcjapol(k).y Then
                            ' polaGryS is a Structure, so the list indexer returns a copy. The
                            ' change is made on tmp and written back; otherwise it would be lost.
                            Dim tmp As polaGryS = kolekcjapol(k)
                            tmp.rect = polaGlowne(i, j)
                            kolekcjapol(k) = tmp
                        End If
                    Next
                Next
            Next
            biale.Dispose()
        End If


        ' These hold only the background with empty cells. Every redraw draws the tiles on a clone
        ' of them, so old tile positions leave no trace.
        If GlownaMapa IsNot Nothing Then GlownaMapa.Dispose()
        If WzorMapa IsNot Nothing Then WzorMapa.Dispose()
        GlownaMapa = glownaB.Clone()
        WzorMapa = wzorB.Clone()


        'Pamintac o tym ze trzeba zwinc naszego grafika po operacji
        Gg.Dispose()
        Wg.Dispose()
        glownaB.Dispose()
        wzorB.Dispose()

        'Teraz pola są dla nas rozlożone i musimy przypisac kolory. Robimy to w funkcji
        'generujWzor(). Losujemy kolor ktory nam ma sie pokazac. Przy tym
        'bedziemy musieli pamietac ktory kolor nam piszemy..
        If Not poczatek Then
            ' Only the first layout generates, so listaKoncaGry and kolekcjapol are filled once
            ' and later layouts redraw them.
            generujWzor()
        Else
            UzupelnijWzor()
        End If

    End Sub
    Private Sub generujWzor()
        'definiujemy potrzebne rzeczy i robimy kopie naszej
        'planszy głównej. W niej bedziemy przechowywac obrazy
        Dim wzorB As Bitmap = WzorMapa.Clone()
        Dim glownaB As Bitmap = GlownaMapa.Clone()


        Dim Wg As Graphics = Graphics.FromImage(wzorB)
        Dim Gg As Graphics = Graphics.FromImage(glownaB)


        Dim poleWzoru As New polaWzoruS()
        Dim poleGry As New polaGryS()

        Dim kolory(5) As Integer 'Ile razy wylosowalismy dany kolor

        For i As Integer = 0 To 2
            For j As Integer = 0 To 2
                Dim nrKoloru As Integer
                While True
                    nrKoloru = ran.Next(0, 6)
                    ' A colour may appear at most 4 times in the pattern, because the board holds
                    ' exactly 4 of each. With more, the centre could never match.
                    If kolory(nrKoloru) + 1 <= 4 Then
                        Exit While
                    End If
                End While
                'ten koniec pozwala nam na wylosowanie koloru ktory nam starczy
                'w przypodku gdy kolor nam nie wystarczy, cofamy sie i losujemy kolor na nowo. Pelni to dla nas role funkcji do-while
                'Teraz zajmiemy sie przechowywaniem i rysowaniem naszego pola


                poleWzoru.x = i
                poleWzoru.y = j
                poleWzoru.kolor = nrKoloru 'nr_koloru na naszej liscie kolorow
                poleWzoru.img = ZmienRozmiar(listaKolorow(nrKoloru), New Size(WielkoscPolaWzor, WielkoscPolaWzor), True)

                'Dzieki tej tablicy sprawdzimy jak wyglada nasz koniec gry. Mamy w niej po kolei jakie kolory nasze pola przybralo
                listaKoncaGry.Add(nrKoloru)
                kolory(nrKoloru) += 1 'zwieksz ilosc uzytych razy.


                ' The image is drawn one pixel smaller to match the cell rectangle, which is one
                ' pixel smaller than the tile size.
                Wg.DrawImage(poleWzoru.img, polaWzoru(i, j).Location.X, polaWzoru(i, j).Location.Y, poleWzoru.img.Width - 1, poleWzoru.img.Height - 1)
                ' Add stores a boxed copy of the structure, so reusing poleWzoru on the next pass
                ' leaves the stored items unchanged.
                kolekcjaWzor.Add(poleWzoru)
            Next
        Next

        ReDim kolory(5)
        For i As Integer = 0 To 4
            For j As Integer = 0 To 4
                If polaGlowneBool(i, j) Then
                    'Nie rob nic bo mamy pozycje na ktora nie możemy nic nakladac.
                Else
                    'nadajemy kolor i rysujemy
                    Dim nrKoloru As Integer

                    While True
                        nrKoloru = ran.Next(0, 6)
                        ' ReDim above reset the counts. 24 tiles with at most 4 of each of 6
                        ' colours means every colour is used exactly 4 times. The loop always
                        ' finds a colour with room left, though it retries more as colours fill
                        ' up.
                        If kolory(nrKoloru) + 1 <= 4 Then
                            'dostalismy kolor
                            Exit While
                        End If
                    End While

                    poleGry.rect = polaGlowne(i, j)
                    poleGry.x = i
                    poleGry.y = j
                    poleGry.kolor = nrKoloru
                    poleGry.img = ZmienRozmiar(listaKolorow(nrKoloru), New Size(WielkoscPola, WielkoscPola), True)

                    kolory(nrKoloru) += 1


                    'Przypisujemy też wartosc grafice:
                    Gg.DrawImage(poleGry.img, polaGlowne(i, j).Location.X, polaGlowne(i, j).Location.Y, poleGry.img.Width - 1, poleGry.img.Height - 1)
                    kolekcjapol.Add(poleGry)
                End If
            Next
        Next
        wzor.Image = wzorB
        PlanszaGlowna.Image = glownaB
    End Sub

    Private Sub UzupelnijWzor()

        'definiujemy potrzebne rzeczy i robimy kopie naszej
        'planszy głównej. W niej bedziemy przechowywac obrazy
        Dim wzorB As Bitmap = WzorMapa.Clone()
        Dim glownaB As Bitmap = GlownaMapa.Clone()


        Dim Wg As Graphics = Graphics.FromImage(wzorB)
        Dim Gg As Graphics = Graphics.FromImage(glownaB)

        For x As Integer = 0 To 2

            For y As Integer = 0 To 2
                ' Collection is 1-based, so the index runs from 1 to Count.
                For i As Integer = 1 To kolekcjaWzor.Count
                    If x = kolekcjaWzor.Item(i).x And y = kolekcjaWzor.Item(i).y Then


                        ' The stored images keep the size from the first layout; each redraw
                        ' scales them to the current cell size.
                        Dim t As Image = ZmienRozmiar(kolekcjaWzor.Item(i).img, New Size(WielkoscPolaWzor, WielkoscPolaWzor), True)
                        Wg.DrawImage(t, polaWzoru(x, y).Location.X, polaWzoru(x, y).Location.Y, t.Width - 1, t.Height - 1)
                        t.Dispose()

                    End If
                Next

            Next

        Next
        Wg.Dispose()
        Dim staryWzor As Image = wzor.Image
        wzor.Image = wzorB
        staryWzor.Dispose()


        For i As Integer = 0 To 4

            For j As Integer = 0 To 4

                If Not polaGlowneBool(i, j) Then
                    'Jesli pole nie jest puste, to poszukujemy obrazu opisujacego nam dany kolor..
                    For k As Integer = 0 To kolekcjapol.Count - 1
                        If i = kolekcjapol(k).x And j = kolekcjapol(k).y Then

                            Dim t As Image = ZmienRozmiar(kolekcjapol(k).img, New Size(WielkoscPola, WielkoscPola), True)


                            Gg.DrawImage(t, kolekcjapol(k).rect.Location.X, kolekcjapol(k).rect.Location.Y, t.Width - 1, t.Height - 1)
                            t.Dispose()


                        End If
                    Next
                End If
            Next
        Next

        Gg.Dispose()
        Dim staraPlansza As Image = PlanszaGlowna.Image
        PlanszaGlowna.Image = glownaB
        staraPlansza.Dispose()

        ' Every redraw of a board that still takes moves ends with the win check, so a move is
        ' checked right after it is drawn, and a solved board doesn't show the message again.
        If PlanszaGlowna.Enabled Then KoniecGry()

    End Sub
    ''' <summary>
    ''' Compares the board's centre with the pattern. On a match the board is disabled and a message
    ''' is shown.
    ''' </summary>
    Private Sub KoniecGry()

        Dim wygrana As Boolean = True
        Dim lista As New List(Of Integer)
        'Pobieramy dane z planszy

        For i As Integer = 1 To 3
            For j As Integer = 1 To 3
                For k As Integer = 0 To kolekcjapol.Count - 1
                    If kolekcjapol(k).x = i And kolekcjapol(k).y = j Then
                        lista.Add(kolekcjapol(k).kolor)
                    End If
                Next
            Next
        Next

        ' While the empty slot is inside the centre only 8 colours are collected, so the counts
        ' differ and no win is possible.
        If lista.Count = listaKoncaGry.Count Then
            For i As Integer = 0 To listaKoncaGry.Count - 1
                If Not listaKoncaGry(i) = lista(i) Then
                    wygrana = False
                    Exit For
                End If
            Next
            If wygrana = True Then
                PlanszaGlowna.Enabled = False
                MsgBox("Koniec gry, ułożyłeś układanke")
            End If
        End If


    End Sub
    ''' <summary>
    ''' Scales an image to wielkosc. With proportions kept, the smaller scale factor is used so the
    ''' result fits both sides. For example, a 200×100 image into 50×50 gives factors 0.25 and 0.5,
    ''' so the result is 50×25.
    ''' </summary>
    Public Shared Function ZmienRozmiar(obrazek As Image, wielkosc As Size, _
    Optional ZachowajProporcjeObrazu As Boolean = True) As Image


        Dim ObecnaSzerokosc As Integer
        Dim ObecnaWysokosc As Integer
        Dim ProcentyMapy As Single
        If ZachowajProporcjeObrazu Then

            Dim Szerokosc As Integer = obrazek.Width
            Dim Wysokosc As Integer = obrazek.Height

            Dim ProcentySzerokosci As Single = wielkosc.Width / CSng(Szerokosc)
            Dim ProcentyWysokosci As Single = wielkosc.Height / CSng(Wysokosc)


            If ProcentyWysokosci < ProcentySzerokosci Then
                ProcentyMapy = ProcentyWysokosci
            Else
                ProcentyMapy = ProcentySzerokosci
            End If

            ObecnaSzerokosc = CInt(Szerokosc * ProcentyMapy)
            ObecnaWysokosc = CInt(Wysokosc * ProcentyMapy)

        Else
            ObecnaSzerokosc = wielkosc.Width
            ObecnaWysokosc = wielkosc.Height
        End If


        Dim Nowamapa As Image = New Bitmap(ObecnaSzerokosc, ObecnaWysokosc)


        Using g As Graphics = Graphics.FromImage(Nowamapa)

            g.InterpolationMode = Drawing2D.InterpolationMode.HighQualityBicubic

            g.DrawImage(obrazek, 0, 0, ObecnaSzerokosc, ObecnaWysokosc)

        End Using

        Return Nowamapa

    End Function
    Private Sub Form1_KeyDown(sender As Object, e As KeyEventArgs) Handles Me.KeyDown

        Dim x, y As Integer
        ' Finds the single True cell, which is the empty slot.
        For i As Integer = 0 To 4
            For j As Integer = 0 To 4
                If polaGlowneBool(i, j) Then
                    x = i
                    y = j
                End If
            Next
        Next

        If PlanszaGlowna.Enabled = True Then
            ' An arrow moves the tile on the far side of the gap in that direction. Down pulls the
            ' tile above the gap (y - 1) into it, and the gap moves up. At the top edge there is
            ' no such tile, so nothing moves.
            If e.KeyCode = Keys.Down Then
                If Not y = 0 Then
                    For k As Integer = 0 To kolekcjapol.Count - 1
                        If x = kolekcjapol(k).x And (y - 1) = kolekcjapol(k).y Then
                            Dim tmp As polaGryS = kolekcjapol(k)
                            tmp.y = y
                            tmp.rect = polaGlowne(x, y)
                            kolekcjapol(k) = tmp
                        End If
                    Next
                    polaGlowneBool(x, y) = False
                    polaGlowneBool(x, y - 1) = True
                End If
            ElseIf e.KeyCode = Keys.Up Then
                If Not y = 4 Then
                    For k As Integer = 0 To kolekcjapol.Count - 1
                        If x = kolekcjapol(k).x And (y + 1) = kolekcjapol(k).y Then
                            Dim tmp As polaGryS = kolekcjapol(k)
                            tmp.y = y
                            tmp.rect = polaGlowne(x, y)
                            kolekcjapol(k) = tmp
                        End If
                    Next
                    polaGlowneBool(x, y) = False
                    polaGlowneBool(x, y + 1) = True
                End If
            ElseIf e.KeyCode = Keys.Right Then
                If Not x = 0 Then
                    For k As Integer = 0 To kolekcjapol.Count - 1
                        If (x - 1) = kolekcjapol(k).x And y = kolekcjapol(k).y Then
                            Dim tmp As polaGryS = kolekcjapol(k)
                            tmp.x = x
                            tmp.rect = polaGlowne(x, y)
                            kolekcjapol(k) = tmp
                        End If
                    Next
                    polaGlowneBool(x, y) = False
                    polaGlowneBool(x - 1, y) = True
                End If

            ElseIf e.KeyCode = Keys.Left Then
                If Not x = 4 Then
                    For k As Integer = 0 To kolekcjapol.Count - 1
                        If (x + 1) = kolekcjapol(k).x And y = kolekcjapol(k).y Then
                            Dim tmp As polaGryS = kolekcjapol(k)
                            tmp.x = x
                            tmp.rect = polaGlowne(x, y)
                            kolekcjapol(k) = tmp
                        End If
                    Next
                    polaGlowneBool(x, y) = False
                    polaGlowneBool(x + 1, y) = True
                End If
            End If
        End If
        UzupelnijWzor()
    End Sub

    Private Sub PlanszaGlowna_MouseMove(sender As Object, e As MouseEventArgs) Handles PlanszaGlowna.MouseMove

        'Musimy wiedziec gdzie mamy pustą pozycje
        Dim x, y As Integer
        For i As Integer = 0 To 4
            For j As Integer = 0 To 4
                If polaGlowneBool(i, j) Then
                    'Pozycja to :
                    x = i
                    y = j

                End If
            Next
        Next

        For i As Integer = 0 To kolekcjapol.Count - 1
            ' The hit test is widened by 2 pixels on each side, so the gaps between tiles still
            ' count as a hit.
            If kolekcjapol(i).rect.Location.X - 2 <= e.X And kolekcjapol(i).rect.Location.X + kolekcjapol(i).rect.Width + 2 >= e.X And kolekcjapol(i).rect.Location.Y - 2 <= e.Y And kolekcjapol(i).rect.Location.Y + kolekcjapol(i).rect.Height + 2 >= e.Y Then
                If (kolekcjapol(i).x - 1 = x Or kolekcjapol(i).x + 1 = x) And kolekcjapol(i).y = y Then
                    Me.Cursor = Cursors.Hand
                    ' Exit For keeps the Hand cursor. If the loop went on, any later tile not
                    ' under the pointer would reset it to Arrow.
                    Exit For
                End If

                If (kolekcjapol(i).y - 1 = y Or kolekcjapol(i).y + 1 = y) And kolekcjapol(i).x = x Then
                    Me.Cursor = Cursors.Hand
                    Exit For
                End If

            Else

                Me.Cursor = Cursors.Arrow

            End If
        Next

    End Sub

    Private Sub PlanszaGlowna_MouseClick(sender As Object, e As MouseEventArgs) Handles PlanszaGlowna.MouseClick

        'Musimy wiedziec gdzie mamy pustą pozycje
        Dim x, y As Integer
        For i As Integer = 0 To 4
            For j As Integer = 0 To 4
                If polaGlowneBool(i, j) Then
                    'Pozycja to :
                    x = i
                    y = j

                End If
            Next
        Next

        For i As Integer = 0 To kolekcjapol.Count - 1
            If kolekcjapol(i).rect.Location.X - 2 <= e.X And kolekcjapol(i).rect.Location.X + kolekcjapol(i).rect.Width + 2 >= e.X And kolekcjapol(i).rect.Location.Y - 2 <= e.Y And kolekcjapol(i).rect.Location.Y + kolekcjapol(i).rect.Height + 2 >= e.Y Then
                'jestesmy w granicy danego pola i mozemy dzialac.
                If (kolekcjapol(i).x + 1 = x) And kolekcjapol(i).y = y Then
                    Dim tmp As polaGryS = kolekcjapol(i)
                    tmp.x = x
                    tmp.rect = polaGlowne(x, y)
                    kolekcjapol(i) = tmp

                    'polaBool
                    polaGlowneBool(x, y) = False
                    polaGlowneBool(x - 1, y) = True
                    Exit For
                End If

                If (kolekcjapol(i).x - 1 = x) And kolekcjapol(i).y = y Then
                    Dim tmp As polaGryS = kolekcjapol(i)
                    tmp.x = x
                    tmp.rect = polaGlowne(x, y)
                    kolekcjapol(i) = tmp

                    'polaBool
                    polaGlowneBool(x, y) = False
                    polaGlowneBool(x + 1, y) = True
                    Exit For
                End If

                If (kolekcjapol(i).y - 1 = y) And kolekcjapol(i).x = x Then
                    Dim tmp As polaGryS = kolekcjapol(i)
                    tmp.y = y
                    tmp.rect = polaGlowne(x, y)
                    kolekcjapol(i) = tmp

                    'PolaBool
                    polaGlowneBool(x, y) = False
                    polaGlowneBool(x, y + 1) = True
                    Exit For
                End If

                If (kolekcjapol(i).y + 1) = y And kolekcjapol(i).x = x Then

                    Dim tmp As polaGryS = kolekcjapol(i)
                    tmp.y = y
                    tmp.rect = polaGlowne(x, y)
                    kolekcjapol(i) = tmp

                    'polaBool
                    polaGlowneBool(x, y) = False
                    polaGlowneBool(x, y - 1) = True
                    Exit For


                End If


            End If
        Next

        UzupelnijWzor()

    End Sub
End Class
