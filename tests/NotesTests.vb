''' <summary>
''' The notes page: notes are rows dated 1 Jan 1800 plus 0, 1, 2 ...
''' </summary>
Public Class NotesTests
    ''' <summary>
    ''' Notes are rows on consecutive days from 1 Jan 1800, so their order in the list follows the
    ''' date.
    ''' </summary>
    Private Shared ReadOnly Note0 As Date = #1/1/1800#, Note1 As Date = #1/2/1800#, Note2 As Date = #1/3/1800#

    Public Sub New()
        NouvelleBase()
    End Sub

    Private Shared Sub Choisit(ByVal f As Form1, ByVal index As Integer)
        ' Selecting alone does not switch notes; raising ItemActivate makes the form show the
        ' selected one.
        f.ListeNotes.Items(index).Selected = True
        Declenche(f.ListeNotes, "ItemActivate", EventArgs.Empty)
    End Sub

    <Fact>
    Public Sub LaPageDesNotesMontreLaDerniereEtLAgendaRevient()
        Ecrit(Tuple.Create(Note0, Trait(252)), Tuple.Create(Note1, Trait(254)))
        Using f As Form1 = Ouvre()
            Clique(f.PB_Notes)
            Assert.True(f.PB_EcritureNote.Visible)
            Assert.True(f.ListeNotes.Visible)
            ' ImageIndex 1 marks the note on show, which is the last one, Note1, drawn in blue.
            Assert.Equal({0, 1}, f.ListeNotes.Items.Cast(Of ListViewItem)().Select(Function(i) i.ImageIndex))
            Assert.True(Pixels(f.PB_EcritureNote, Color.Blue) > 0)
            Assert.Equal(0, Pixels(f.PB_EcritureNote, Color.Red))
            Clique(f.PB_Agenda)
            Assert.False(f.PB_EcritureNote.Visible)
            Assert.True(f.PB_Calendrier.Visible)
            ' Returning to the agenda brings back the calendar button and the ten-day forward
            ' item.
            Assert.True(f.MenuItem2.Enabled)
        End Using
    End Sub

    <Fact>
    Public Sub LePremierTraitDUneNoteCreeSaLigne()
        Using f As Form1 = Ouvre()
            Clique(f.PB_Notes)
            ' The trash stays hidden while the note has no row; the first stroke creates both the
            ' row and its list item.
            Assert.False(f.PB_Poubelle.Visible)
            Trace(f.PB_EcritureNote, New Point(40, 80), New Point(50, 85))
            Assert.Equal(1, f.ListeNotes.Items.Count)
            Assert.True(f.PB_Poubelle.Visible)
            Trace(f.PB_EcritureNote, New Point(40, 80))
        End Using
        ' Both strokes land in Note0, each starting with marker 255, and the second is a one-point
        ' tap.
        Assert.Equal(Chr(255) & Chr(52) & Chr(72) & Chr(170) & Chr(165) & Chr(255) & Chr(52) & Chr(72) & Chr(161) & Chr(161), LigneEnBase(Note0).ecriture)
    End Sub

    <Fact>
    Public Sub UneNouvelleNoteVientApresLaDerniereEtRendSaPlaceSiElleResteBlanche()
        Ecrit(Tuple.Create(Note0, Trait(252)))
        Using f As Form1 = Ouvre()
            Clique(f.PB_Notes)
            ' A blank new note leaves no row, so after leaving and coming back the next new note
            ' still takes Note1, and Note2 stays empty.
            Clique(f.PB_NouvelleNote)
            Assert.Equal(0, Pixels(f.PB_EcritureNote, Color.Red))
            Clique(f.PB_Agenda)
            Clique(f.PB_Notes)
            Clique(f.PB_NouvelleNote)
            Trace(f.PB_EcritureNote, New Point(40, 80), New Point(50, 85))
            Assert.Equal({0, 1}, f.ListeNotes.Items.Cast(Of ListViewItem)().Select(Function(i) i.ImageIndex))
        End Using
        Assert.Equal(Chr(255) & Chr(52) & Chr(72) & Chr(170) & Chr(165), LigneEnBase(Note1).ecriture)
        Assert.Null(LigneEnBase(Note2))
    End Sub

    <Fact>
    Public Sub ChoisirUneNoteLaMontre()
        Ecrit(Tuple.Create(Note0, Trait(252)), Tuple.Create(Note1, Trait(254)))
        Using f As Form1 = Ouvre()
            Clique(f.PB_Notes)
            Clique(f.PB_NouvelleNote)
            Choisit(f, 0)
            Assert.True(Pixels(f.PB_EcritureNote, Color.Red) > 0)
            Assert.Equal(0, Pixels(f.PB_EcritureNote, Color.Blue))
            ' Picking note 0 drops the blank new note and moves the marker image to the first
            ' item.
            Assert.Equal({1, 0}, f.ListeNotes.Items.Cast(Of ListViewItem)().Select(Function(i) i.ImageIndex))
            Trace(f.PB_EcritureNote, New Point(40, 80))
        End Using
        ' 5 chars of Trait(252) plus the 5 of the tap.
        Assert.Equal(10, LigneEnBase(Note0).longueur)
        Assert.Null(LigneEnBase(Note2))
    End Sub

    <Fact>
    Public Sub SupprimerUneNoteDemandeDAbordEtRamèneLesSuivantes()
        Ecrit(Tuple.Create(Note0, Trait(252)), Tuple.Create(Note1, Trait(254)), Tuple.Create(Note2, Trait(253)))
        Using f As Form1 = Ouvre()
            Clique(f.PB_Notes)
            Choisit(f, 0)
            RepondraAuMessage("Cancel")
            ' Cancel keeps all three notes.
            Clique(f.PB_Poubelle)
            Assert.Equal(3, f.ListeNotes.Items.Count)
            RepondraAuMessage("OK")
            ' OK deletes Note0 and shifts the later rows one day back, so Note1's blue stroke now
            ' shows as Note0.
            Clique(f.PB_Poubelle)
            Assert.True(Pixels(f.PB_EcritureNote, Color.Blue) > 0)
        End Using
        Assert.Equal(Trait(254), LigneEnBase(Note0).ecriture)
        Assert.Equal(Trait(253), LigneEnBase(Note1).ecriture)
        Assert.Null(LigneEnBase(Note2))
        Using f As Form1 = Ouvre()
            ' A new start finds only the two remaining notes.
            Assert.Equal(2, f.ListeNotes.Items.Count)
        End Using
    End Sub

    <Fact>
    Public Sub CeQuiEstEcritSeRetrouveAuDemarrageSuivant()
        Using f As Form1 = Ouvre()
            Clique(f.BoutonRouge)
            ' A red day stroke and a red note stroke are both found by a new window once the first
            ' is disposed.
            Trace(f.PictureBox1, New Point(30, 20), New Point(40, 25))
            Clique(f.PB_Notes)
            Trace(f.PB_EcritureNote, New Point(40, 80), New Point(50, 85))
        End Using
        Using f As Form1 = Ouvre()
            Assert.True(Pixels(f.PictureBox1, Color.Red) > 0)
            Assert.Equal(1, f.ListeNotes.Items.Count)
            Clique(f.PB_Notes)
            Assert.True(Pixels(f.PB_EcritureNote, Color.Red) > 0)
        End Using
    End Sub
End Class
