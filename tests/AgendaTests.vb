''' <summary>
''' The agenda page: the ten days, the writing area, the colours, the calendar and the context menu.
''' </summary>
Public Class AgendaTests
    ''' <summary>
    ''' Each test gets a fresh copy of the database file in its own folder before any window opens,
    ''' so rows written by one test do not reach the next.
    ''' </summary>
    Public Sub New()
        NouvelleBase()
    End Sub

    Private Shared Function Selectionne(ByVal f As Form1, ByVal boite As PictureBox) As Boolean
        ' A day box counts as chosen when its pixel at (2, 20) matches the same pixel of the
        ' second background image in ListeFondJour.
        Return CType(boite.Image, Bitmap).GetPixel(2, 20) = CType(f.ListeFondJour.Images(1), Bitmap).GetPixel(2, 20)
    End Function

    <Fact>
    Public Sub LeDemarrageMontreDixJoursDepuisAujourdhuiAvecCeQuiEstEnBase()
        ' Two of these rows are dated in 1800, which the program takes as notes rather than days.
        Ecrit(Tuple.Create(Today, Trait(252)), Tuple.Create(#1/1/1800#, Trait(255)), Tuple.Create(#1/2/1800#, Trait(255)))
        Using f As Form1 = Ouvre()
            Dim boites() As PictureBox = {f.PictureBox2, f.PictureBox3, f.PictureBox4, f.PictureBox5, f.PictureBox6, f.PictureBox7, f.PictureBox8, f.PictureBox9, f.PictureBox10, f.PictureBox11}
            ' Tags 0 to 9 give each box its offset in days from DateDebut, so PictureBox5 with Tag
            ' 3 stands for DateDebut + 3.
            Assert.Equal(Enumerable.Range(0, 10), boites.Select(Function(b) CInt(b.Tag)))
            Assert.Equal(Today, f.DateDebut)
            Assert.Equal(Today, f.DateChoisie)
            Assert.True(Selectionne(f, f.PictureBox2))
            Assert.False(Selectionne(f, f.PictureBox3))
            ' Today is drawn both in the writing area PictureBox1 and in its own box, while
            ' tomorrow's box stays empty.
            Assert.True(Pixels(f.PictureBox1, Color.Red) > 0)
            Assert.True(Pixels(f.PictureBox2, Color.Red) > 0)
            Assert.Equal(0, Pixels(f.PictureBox3, Color.Red))
            ' The two 1800 rows appear as notes in the list.
            Assert.Equal(2, f.ListeNotes.Items.Count)
        End Using
    End Sub

    <Fact>
    Public Sub UnTraceSurUnJourEstAjouteASaLigneEtRetrouveAuProchainDemarrage()
        Using f As Form1 = Ouvre()
            Trace(f.PictureBox1, New Point(30, 20), New Point(40, 25), New Point(45, 22))
            Trace(f.PictureBox1, New Point(60, 10), New Point(61, 12))
        End Using
        Using f As Form1 = Ouvre()
            Dim ligne = f.AgendaDataSet.EmploiDuTemps.FindByjour(Today)
            ' Each stroke holds its marker 255, two chars for the start, then two per move. That
            ' gives 1 + 2 + 4 = 7 chars for the three-point stroke and 1 + 2 + 2 = 5 for the
            ' two-point one, hence longueur 12.
            Assert.Equal(Chr(255) & Chr(42) & Chr(52) & Chr(170) & Chr(165) & Chr(165) & Chr(157) &
                         Chr(255) & Chr(52) & Chr(42) & Chr(161) & Chr(162), ligne.ecriture)
            Assert.Equal(12, ligne.longueur)
        End Using
    End Sub

    <Fact>
    Public Sub UnTapStockeUnPointEtChaqueTraitGardeSaCouleurApresRedemarrage()
        Using f As Form1 = Ouvre()
            Clique(f.BoutonRouge)
            Assert.Equal(Color.Red, f.crayon.Color)
            ' Choosing red shows the third image of ListeCouleur as the pot colour.
            Assert.Equal(CType(f.ListeCouleur.Images(2), Bitmap).GetPixel(5, 5), CType(f.PBox_Pot_Couleur.Image, Bitmap).GetPixel(5, 5))
            Trace(f.PictureBox1, New Point(30, 20))
            Clique(f.BoutonBleu)
            Trace(f.PictureBox1, New Point(90, 20), New Point(100, 30))
            Assert.True(Pixels(f.PictureBox2, Color.Blue) > 0)
            Clique(f.BoutonVert)
            Assert.Equal(Color.Green, f.crayon.Color)
            Clique(f.BoutonNoir)
            Assert.Equal(Color.Black, f.crayon.Color)
        End Using
        ' The one-point tap still takes five chars, like a one-move stroke, with marker 252 for
        ' red. The blue stroke follows with marker 254, all in today's one row.
        Assert.Equal(Chr(252) & Chr(42) & Chr(52) & Chr(161) & Chr(161) & Chr(254) & Chr(62) & Chr(52) & Chr(170) & Chr(170), LigneEnBase(Today).ecriture)
        Using f As Form1 = Ouvre()
            Assert.True(Pixels(f.PictureBox1, Color.Red) > 0)
            Assert.True(Pixels(f.PictureBox1, Color.Blue) > 0)
            Assert.True(Pixels(f.PictureBox2, Color.Blue) > 0)
        End Using
    End Sub

    <Fact>
    Public Sub UnJourCesseDePrendreDesTraitsPasse1990()
        Using f As Form1 = Ouvre()
            ' The 1200 points alternate between x 20 and 21, making one stroke well over 1990
            ' chars.
            Dim points = Enumerable.Range(0, 1200).Select(Function(i) New Point(20 + i Mod 2, 20)).ToArray()
            Trace(f.PictureBox1, points)
            Assert.Equal(1991, LigneEnBase(Today).longueur)
            Trace(f.PictureBox1, New Point(30, 20), New Point(40, 25))
            ' The row stayed at 1991, and a later stroke adds nothing to it.
            Assert.Equal(1991, LigneEnBase(Today).longueur)
        End Using
    End Sub

    <Fact>
    Public Sub LaLimite1990CompteLaLongueurDuJourChoisiApresLesNotesOuUnCollage()
        ' 5 + 1986 = 1991 chars, already past the limit, stored for the first note and for
        ' tomorrow.
        Dim plein As String = Trait(255) & New String(Chr(160), 1986)
        Ecrit(Tuple.Create(#1/1/1800#, plein), Tuple.Create(Today.AddDays(1), plein))
        Using f As Form1 = Ouvre()
            Clique(f.PB_Notes)
            Clique(f.PB_Agenda)
            Trace(f.PictureBox1, New Point(30, 20))
            ' Showing the full note did not make its length count for today, so today's stroke is
            ' kept at 5 chars.
            Assert.Equal(5, LigneEnBase(Today).longueur)
            ' MenuItem3 copies tomorrow's full day and MenuItem5 pastes it on the day after. The
            ' next stroke on today still counts only today's 5 chars, giving 10.
            MenuContextuelSur(f, f.PictureBox3)
            f.MenuItem3.PerformClick()
            MenuContextuelSur(f, f.PictureBox4)
            f.MenuItem5.PerformClick()
            Trace(f.PictureBox1, New Point(30, 20))
            Assert.Equal(10, LigneEnBase(Today).longueur)
        End Using
    End Sub

    <Fact>
    Public Sub ChoisirUnJourLeMontreDansLaZoneDEcriture()
        Ecrit(Tuple.Create(Today.AddDays(3), Trait(252)))
        Using f As Form1 = Ouvre()
            Assert.Equal(0, Pixels(f.PictureBox1, Color.Red))
            Clique(f.PictureBox5)
            ' Choosing Today + 3 shows its red stroke in the writing area.
            Assert.Equal(Today.AddDays(3), f.DateChoisie)
            Assert.True(Selectionne(f, f.PictureBox5))
            Assert.False(Selectionne(f, f.PictureBox2))
            Assert.True(Pixels(f.PictureBox1, Color.Red) > 0)
        End Using
    End Sub

    <Fact>
    Public Sub MoinsEtPlusDixJoursRemettentLaSelectionSurLaPremiereCase()
        Using f As Form1 = Ouvre()
            Clique(f.PictureBox4)
            ' MenuItem2 moves the ten days forward by ten, and the chosen day goes back to the
            ' first box whichever box was chosen before.
            f.MenuItem2.PerformClick()
            Assert.Equal(Today.AddDays(10), f.DateDebut)
            Assert.Equal(f.DateDebut, f.DateChoisie)
            Assert.True(Selectionne(f, f.PictureBox2))
            Assert.False(Selectionne(f, f.PictureBox4))
            Clique(f.PictureBox4)
            ' MenuItem1 moves back by ten, again resetting the choice to the first box.
            f.MenuItem1.PerformClick()
            Assert.Equal(Today, f.DateDebut)
            Assert.Equal(Today, f.DateChoisie)
            Assert.True(Selectionne(f, f.PictureBox2))
        End Using
    End Sub

    <Fact>
    Public Sub LeCalendrierFaitDeLaDateChoisieLePremierDesDixJours()
        Using f As Form1 = Ouvre()
            Clique(f.PictureBox6)
            Clique(f.PB_Calendrier)
            Assert.True(f.calendrier.Visible)
            ' The first click opens the calendar; the second closes it and takes its date as the
            ' first of the ten days.
            f.calendrier.SetDate(#3/14/2027#)
            Clique(f.PB_Calendrier)
            Assert.False(f.calendrier.Visible)
            Assert.Equal(#3/14/2027#, f.DateDebut)
            Assert.Equal(#3/14/2027#, f.DateChoisie)
            Assert.True(Selectionne(f, f.PictureBox2))
            Assert.False(Selectionne(f, f.PictureBox6))
        End Using
    End Sub

    <Fact>
    Public Sub CopierPuisCollerUnJourSelonLeMenuContextuel()
        Ecrit(Tuple.Create(Today.AddDays(1), Trait(252)), Tuple.Create(Today.AddDays(2), Trait(254)))
        Using f As Form1 = Ouvre()
            MenuContextuelSur(f, f.PictureBox2)
            ' Today is empty and nothing is copied yet, so copy, erase and paste are all disabled.
            Assert.False(f.MenuItem3.Enabled)
            Assert.False(f.MenuItem4.Enabled)
            Assert.False(f.MenuItem5.Enabled)
            MenuContextuelSur(f, f.PictureBox3)
            ' Tomorrow holds a stroke, which enables copy and erase; paste stays off until
            ' something is copied.
            Assert.True(f.MenuItem3.Enabled)
            Assert.True(f.MenuItem4.Enabled)
            Assert.False(f.MenuItem5.Enabled)
            f.MenuItem3.PerformClick()
            MenuContextuelSur(f, f.PictureBox2)
            Assert.True(f.MenuItem5.Enabled)
            ' Pasting on today, the chosen day, redraws the writing area with the copied red
            ' stroke.
            f.MenuItem5.PerformClick()
            Assert.True(Pixels(f.PictureBox1, Color.Red) > 0)
            MenuContextuelSur(f, f.PictureBox4)
            ' Pasting on Today + 2 replaces its blue stroke, so the database then holds Trait(252)
            ' with length 5 there.
            f.MenuItem5.PerformClick()
            Assert.True(Pixels(f.PictureBox4, Color.Red) > 0)
        End Using
        Assert.Equal(Trait(252), LigneEnBase(Today).ecriture)
        Assert.Equal(Trait(252), LigneEnBase(Today.AddDays(2)).ecriture)
        Assert.Equal(5, LigneEnBase(Today.AddDays(2)).longueur)
    End Sub

    <Fact>
    Public Sub EffacerUnJourDemandeDAbord()
        Ecrit(Tuple.Create(Today, Trait(252)))
        Using f As Form1 = Ouvre()
            MenuContextuelSur(f, f.PictureBox2)
            ' The timer is armed before the click because the message box is modal and the click
            ' returns only once it is answered.
            RepondraAuMessage("Cancel")
            f.MenuItem4.PerformClick()
            Assert.NotNull(LigneEnBase(Today))
            RepondraAuMessage("OK")
            f.MenuItem4.PerformClick()
            ' Only the OK answer deletes today's row and clears the writing area.
            Assert.Null(LigneEnBase(Today))
            Assert.Equal(0, Pixels(f.PictureBox1, Color.Red))
        End Using
    End Sub
End Class
