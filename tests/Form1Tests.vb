Imports System.Reflection

''' <summary>
''' Drives the real Form1 as a player does: keys through OnKeyDown, the mouse through the board's own
''' OnMouseMove and OnMouseClick, and reads the colours that the form draws at the cells' centres.
''' </summary>
Public Class Form1Tests

    Private Class Gra
        Inherits Form1

        ' MsgBox waits for the player, so a timer closes every dialog that is shown and keeps it here.
        ReadOnly Komunikaty As New List(Of Form)
        WithEvents Zegar As New Timer With {.Interval = 50, .Enabled = True}

        Private Sub Zegar_Tick() Handles Zegar.Tick
            For Each f As Form In Application.OpenForms.Cast(Of Form).ToList()
                If f IsNot Me AndAlso f.Visible Then
                    If Not Komunikaty.Contains(f) Then Komunikaty.Add(f)
                    f.Close()
                End If
            Next
        End Sub

        Protected Overrides Sub Dispose(disposing As Boolean)
            Zegar.Dispose()
            MyBase.Dispose(disposing)
        End Sub

        ' Presses a key and returns how many messages it brought up.
        Function Klawisz(klucz As Keys) As Integer
            Dim przed As Integer = Komunikaty.Count
            OnKeyDown(New KeyEventArgs(klucz))
            Return Komunikaty.Count - przed
        End Function

        Function Pole(nazwa As String) As Object
            Return GetType(Form1).GetField(nazwa, BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(Me)
        End Function

        ' Sends a mouse event to the board at the centre of a cell, or at its top-left corner.
        Sub Mysz(zdarzenie As String, komorka As Point, Optional wRogu As Boolean = False)
            Dim krok As Integer = Pole("WielkoscPola")
            Dim odstep As Integer = If(wRogu, 0, krok \ 2)
            Dim e As New MouseEventArgs(MouseButtons.Left, 1, 10 + krok * komorka.X + odstep, 10 + krok * komorka.Y + odstep, 0)
            GetType(Control).GetMethod(zdarzenie, BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(PlanszaGlowna, {e})
        End Sub

        ' Colour indexes of the tiles in the board's centre, in the order of the pattern list.
        Function Srodek() As List(Of Integer)
            Dim wynik As New List(Of Integer)
            For x As Integer = 1 To 3
                For y As Integer = 1 To 3
                    For Each klocek In CType(Pole("kolekcjapol"), IList)
                        If klocek.x = x And klocek.y = y Then wynik.Add(klocek.kolor)
                    Next
                Next
            Next
            Return wynik
        End Function

        Function KoloryPlanszy() As Color(,)
            Return Kolory(PlanszaGlowna.Image, 5, 10, Pole("WielkoscPola"))
        End Function

        Function KoloryWzoru() As Color(,)
            Return Kolory(wzor.Image, 3, 5, Pole("WielkoscPolaWzor"))
        End Function
    End Class

    Private Shared Function Kolory(obraz As Bitmap, n As Integer, poczatek As Integer, krok As Integer) As Color(,)
        Dim wynik(n - 1, n - 1) As Color
        For x As Integer = 0 To n - 1
            For y As Integer = 0 To n - 1
                wynik(x, y) = obraz.GetPixel(poczatek + krok * x + krok \ 2, poczatek + krok * y + krok \ 2)
            Next
        Next
        Return wynik
    End Function

    ' Moves the tile at komorka into the gap on the expected board; komorka is the gap afterwards.
    Private Shared Sub Przesun(plansza As Color(,), ByRef przerwa As Point, komorka As Point)
        Dim t As Color = plansza(przerwa.X, przerwa.Y)
        plansza(przerwa.X, przerwa.Y) = plansza(komorka.X, komorka.Y)
        plansza(komorka.X, komorka.Y) = t
        przerwa = komorka
    End Sub

    ' Lets the window manager's answers to a resize or a minimize reach the form.
    Private Shared Sub Pompuj()
        For i As Integer = 1 To 15
            Application.DoEvents()
            Threading.Thread.Sleep(20)
        Next
    End Sub

    <Fact>
    Sub StartRysujeWzorIPlanszeZPrzerwaWRogu()
        Using gra As New Gra()
            gra.Show()
            Dim plansza As Color(,) = gra.KoloryPlanszy()
            Dim przerwa As Color = plansza(4, 4)
            Dim klocki = plansza.Cast(Of Color).Where(Function(c) c <> przerwa).GroupBy(Function(c) c).ToList()
            Assert.Equal(6, klocki.Count)
            Assert.All(klocki, Sub(g) Assert.Equal(4, g.Count()))
            Dim wzor = gra.KoloryWzoru().Cast(Of Color).GroupBy(Function(c) c).ToList()
            Assert.All(wzor, Sub(g) Assert.Contains(klocki, Function(k) k.Key = g.Key))
            Assert.All(wzor, Sub(g) Assert.InRange(g.Count(), 1, 4))
        End Using
    End Sub

    <Fact>
    Sub StrzalkaWsuwaKlocekZaPrzerwaIPomijaPustaKrawedz()
        Using gra As New Gra()
            gra.Show()
            Dim oczekiwana As Color(,) = gra.KoloryPlanszy()
            gra.Klawisz(Keys.Up)
            gra.Klawisz(Keys.Left)
            Assert.Equal(oczekiwana, gra.KoloryPlanszy())
            Dim przerwa As New Point(4, 4)
            For Each ruch In {(Keys.Down, New Point(4, 3)), (Keys.Right, New Point(3, 3)), (Keys.Up, New Point(3, 4)), (Keys.Left, New Point(4, 4))}
                gra.Klawisz(ruch.Item1)
                Przesun(oczekiwana, przerwa, ruch.Item2)
                Assert.Equal(oczekiwana, gra.KoloryPlanszy())
            Next
        End Using
    End Sub

    <Fact>
    Sub KlikniecieWsuwaTylkoKlocekObokPrzerwy()
        Using gra As New Gra()
            gra.Show()
            Dim oczekiwana As Color(,) = gra.KoloryPlanszy()
            gra.Mysz("OnMouseClick", New Point(0, 0))
            Assert.Equal(oczekiwana, gra.KoloryPlanszy())
            Dim przerwa As New Point(4, 4)
            For Each klocek In {New Point(4, 3), New Point(3, 3), New Point(4, 3), New Point(4, 4)}
                gra.Mysz("OnMouseClick", klocek)
                Przesun(oczekiwana, przerwa, klocek)
                Assert.Equal(oczekiwana, gra.KoloryPlanszy())
            Next
            ' The gap's top-left corner lies in the hit areas of the tiles left of and above it;
            ' only one of them moves in, and one gap is left.
            gra.Mysz("OnMouseClick", przerwa, True)
            Dim plansza As Color(,) = gra.KoloryPlanszy()
            Assert.NotEqual(oczekiwana(4, 4), plansza(4, 4))
            Assert.Single(plansza.Cast(Of Color).Where(Function(c) c = oczekiwana(4, 4)))
        End Using
    End Sub

    <Fact>
    Sub KursorJestRekaNadKlockiemKtoryMozeSieRuszyc()
        Using gra As New Gra()
            gra.Show()
            gra.Mysz("OnMouseMove", New Point(3, 4))
            Assert.Equal(Cursors.Hand, gra.Cursor)
            gra.Mysz("OnMouseMove", New Point(0, 0))
            Assert.Equal(Cursors.Arrow, gra.Cursor)
            gra.Mysz("OnMouseMove", New Point(4, 3))
            Assert.Equal(Cursors.Hand, gra.Cursor)
        End Using
    End Sub

    <Fact>
    Sub ZmianaRozmiaruOknaRysujePlanszeOdNowa()
        Using gra As New Gra()
            gra.Show()
            Dim plansza As Color(,) = gra.KoloryPlanszy()
            Dim wzor As Color(,) = gra.KoloryWzoru()
            For Each bok As Integer In {900, 500}
                Dim szerokosc As Integer = gra.PlanszaGlowna.Width
                gra.Size = New Size(bok, bok)
                Assert.NotEqual(szerokosc, gra.PlanszaGlowna.Width)
                Assert.Equal(gra.PlanszaGlowna.Width, gra.PlanszaGlowna.Image.Width)
                Assert.Equal(plansza, gra.KoloryPlanszy())
                Assert.Equal(wzor, gra.KoloryWzoru())
            Next
            ' A window too small for the board keeps the last drawing.
            gra.Size = New Size(230, 230)
            Assert.Equal(plansza, gra.KoloryPlanszy())
            Pompuj()
            Dim obraz As Image = gra.PlanszaGlowna.Image
            gra.WindowState = FormWindowState.Minimized
            Pompuj()
            Assert.Equal(FormWindowState.Minimized, gra.WindowState)
            Assert.Same(obraz, gra.PlanszaGlowna.Image)
        End Using
    End Sub

    <Fact>
    Sub ZgodnySrodekWylaczaPlanszeIPokazujeKomunikat()
        Using gra As New Gra()
            gra.Show()
            Dim koniec As List(Of Integer) = gra.Pole("listaKoncaGry")
            ' With the gap in the centre only 8 colours lie there, so the 9 of the pattern never match.
            gra.Klawisz(Keys.Down)
            gra.Klawisz(Keys.Right)
            koniec.Clear()
            koniec.AddRange(gra.Srodek())
            koniec.Add(-1)
            Assert.Equal(0, gra.Klawisz(Keys.Space))

            gra.Klawisz(Keys.Left)
            Dim srodek As List(Of Integer) = gra.Srodek()
            koniec.Clear()
            koniec.AddRange(srodek)
            koniec(8) = (srodek(8) + 1) Mod 6
            Assert.Equal(0, gra.Klawisz(Keys.Space))
            Assert.True(gra.PlanszaGlowna.Enabled)

            koniec(8) = srodek(8)
            Assert.Equal(1, gra.Klawisz(Keys.Space))
            Assert.False(gra.PlanszaGlowna.Enabled)
            Dim plansza As Color(,) = gra.KoloryPlanszy()
            gra.Klawisz(Keys.Down)
            Assert.Equal(plansza, gra.KoloryPlanszy())
        End Using
    End Sub

    <Fact>
    Sub ZmienRozmiarZachowujeProporcjeNaZyczenie()
        Using obrazek As New Bitmap(200, 100)
            Assert.Equal(New Size(50, 25), Form1.ZmienRozmiar(obrazek, New Size(50, 50), True).Size)
            Assert.Equal(New Size(50, 50), Form1.ZmienRozmiar(obrazek, New Size(50, 50), False).Size)
        End Using
    End Sub

End Class
