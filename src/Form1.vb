Imports System.Data.SqlServerCe

Public Class Form1
    Public crayon As New Pen(Color.Black)
    Dim DrawSelection As New Pen(Color.Red)
    Public DateDebut As Date = Today
    Public DateChoisie As Date = DateDebut
    Public ecriture As String
    Public longueur As Integer
    ''' <summary>
    ''' True between a press and its release in either writing area.
    ''' </summary>
    Dim FlagEcriture As Boolean     'signifie que l'on est en train d'écrire ou non
    Dim FlagNouvelleNote As Boolean
    Dim drawFont As New Font("arial", 12, FontStyle.Regular)        'pour afficher du texte en page d'accueil
    Dim drawBrush As New SolidBrush(Color.Black)                    'couleur texte
    Dim drawMiniFont As New Font("arial", 8, FontStyle.Italic)      'pour afficher du texte dans les jours en page d'accueil
    Dim Tracé As String
    Dim LongueurTracé As Integer
    Dim xm As Integer                   'pour savoir d'ou on part au debut d'une ligne
    Dim ym As Integer                   'idem
    Dim DatePresente As AgendaDataSet.EmploiDuTempsRow
    Dim Saisie As Graphics              'en page principale champ de saisie
    Dim Note As Graphics
    ''' <summary>
    ''' One Graphics per day box, indexed by the box's Tag. Each draws on the bitmap set as that
    ''' box's Image in Form1_Load, and the box shows the result after Refresh.
    ''' </summary>
    Dim jour(9) As Graphics             'en page principale pour chaqun des 10 jours visibles
    Dim remplissage As Integer = 0      'type de remplissage

    ''' <summary>
    ''' Indexes into ListeFondJour. Each is paired with its selected image at index + 1.
    ''' </summary>
    Dim FondDimanche As Integer = 4     'type de remplissage retenu pour les dimanches
    Dim FondSamedi As Integer = 2       'idem
    Dim Fondsemaine As Integer = 0      'idem

    Dim NouvelleDate As Date
    Dim PictureBoxSelectionnée As PictureBox
    Dim PBTemp As PictureBox            'sert pour le menu contextuel

    Dim DateTemp As Date                'pour contretrôles en page principale
    Dim EcritureCopiée As String = ""
    Dim LongueurEcritureCopiée As Integer
    Dim NouvelleLigne As AgendaDataSet.EmploiDuTempsRow

    Dim NombreDeNotes As Integer
    ''' <summary>
    ''' Notes share the day table, at dates counted from this one.
    ''' </summary>
    Dim DebutNotes As Date = #1/1/1800#
    Dim NoteChoisie As Date = #1/1/1800#
    Dim PointeurNote As Integer = 0     'sert pour savoir quelle note est affichée
    Dim LongueurTotaleNote = 0

    Private Sub Form1_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.EmploiDuTempsTableAdapter.Fill(Me.AgendaDataSet.EmploiDuTemps)
        Dim PictureBox1Image As New Bitmap(Me.PictureBox1.Width, Me.PictureBox1.Height)
        Dim PB_EcritureNoteImage As New Bitmap(Me.PB_EcritureNote.Width, Me.PB_EcritureNote.Height)
        Saisie = Graphics.FromImage(PictureBox1Image) 'pour le tracé
        PictureBox1.Image = PictureBox1Image
        Note = Graphics.FromImage(PB_EcritureNoteImage) 'pour le tracé
        PB_EcritureNote.Image = PB_EcritureNoteImage

        Dim PictureBox2Image As New Bitmap(Me.PictureBox2.Width, Me.PictureBox2.Height)     ' création de l'image
        jour(0) = Graphics.FromImage(PictureBox2Image)                                      ' à la bonne taille
        Dim PictureBox3Image As New Bitmap(Me.PictureBox3.Width, Me.PictureBox3.Height)
        jour(1) = Graphics.FromImage(PictureBox3Image)
        Dim PictureBox4Image As New Bitmap(Me.PictureBox4.Width, Me.PictureBox4.Height)
        jour(2) = Graphics.FromImage(PictureBox4Image)
        Dim PictureBox5Image As New Bitmap(Me.PictureBox5.Width, Me.PictureBox5.Height)
        jour(3) = Graphics.FromImage(PictureBox5Image)
        Dim PictureBox6Image As New Bitmap(Me.PictureBox6.Width, Me.PictureBox6.Height)
        jour(4) = Graphics.FromImage(PictureBox6Image)
        Dim PictureBox7Image As New Bitmap(Me.PictureBox7.Width, Me.PictureBox7.Height)
        jour(5) = Graphics.FromImage(PictureBox7Image)
        Dim PictureBox8Image As New Bitmap(Me.PictureBox8.Width, Me.PictureBox8.Height)
        jour(6) = Graphics.FromImage(PictureBox8Image)
        Dim PictureBox9Image As New Bitmap(Me.PictureBox9.Width, Me.PictureBox9.Height)
        jour(7) = Graphics.FromImage(PictureBox9Image)
        Dim PictureBox10Image As New Bitmap(Me.PictureBox10.Width, Me.PictureBox10.Height)
        jour(8) = Graphics.FromImage(PictureBox10Image)
        Dim PictureBox11Image As New Bitmap(Me.PictureBox11.Width, Me.PictureBox11.Height)
        jour(9) = Graphics.FromImage(PictureBox11Image)

        PictureBox2.Image = PictureBox2Image    'affichage données
        PictureBox3.Image = PictureBox3Image
        PictureBox4.Image = PictureBox4Image
        PictureBox5.Image = PictureBox5Image
        PictureBox6.Image = PictureBox6Image
        PictureBox7.Image = PictureBox7Image
        PictureBox8.Image = PictureBox8Image
        PictureBox9.Image = PictureBox9Image
        PictureBox10.Image = PictureBox10Image
        PictureBox11.Image = PictureBox11Image
        ' Must agree with DateChoisie = DateDebut, which is the first box.
        PictureBoxSelectionnée = PictureBox2            'On initialise par le premier jour
        DrawSelection.Width = 4

        DessinePage()           'routine de dessin de la page principale

        'on charge les notes affichées en page principale
        NombreDeNotes = 0
        ' Notes are rows of the same table, dated DebutNotes plus 0, 1, 2 and so on. Counting
        ' stops at the first missing date, so note dates must stay contiguous. At most 100 notes
        ' are loaded.
        Do
            DatePresente = AgendaDataSet.EmploiDuTemps.FindByjour(DebutNotes.AddDays(NombreDeNotes))
            If DatePresente Is Nothing Then Exit Do
            Dim item1 As ListViewItem = New ListViewItem()
            ' ImageIndex 1 marks the note on display and 0 all the others.
            item1.ImageIndex = 0
            ' One list item per note, in date order, so item i is note i.
            Me.ListeNotes.Items.Add(item1)
            NombreDeNotes += 1
            If NombreDeNotes > 99 Then Exit Do
        Loop

        FlagEcriture = False
        FlagNouvelleNote = False
    End Sub

    Private Sub MenuItem2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem2.Click
        'en page d'acceuil on fait avancer la date de 10 jours
        DateDebut = DateDebut.AddDays(10)
        ' The selection goes back to the first box so it matches DateChoisie.
        DateChoisie = DateDebut
        PictureBoxSelectionnée = PictureBox2            'on modifie l'image selectionnée pour revenir
        DessinePage()           'routine de dessin de la page principale
    End Sub

    Private Sub MenuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem1.Click
        'en page d'acceuil on fait reculer la date de 10 jours
        DateDebut = DateDebut.AddDays(-10)
        DateChoisie = DateDebut
        PictureBoxSelectionnée = PictureBox2            'on modifie l'image selectionnée pour revenir
        DessinePage()           'routine de dessin de la page principale
    End Sub
    Private Sub DessineSaisie()
        'cette routine sert à dessiner la saisie dans le rectangle image de page principale
        'avec une présentation différente en cas de lecture ou d'écriture
        'de plus on affiche sur un fond pourpre les zones d'écriture

        DatePresente = AgendaDataSet.EmploiDuTemps.FindByjour(DateChoisie)
        ' The background is two images side by side, the second starting one pixel left of the
        ' middle.
        Saisie.DrawImage(ListeFondSaisie.Images(0), 0, 0)
        Saisie.DrawImage(ListeFondSaisie.Images(1), PictureBox1.Width \ 2 - 1, 0)

        LongueurTracé = 0

        If DatePresente IsNot Nothing Then 'On saute cette étape s'il n'y a rien à lire
            Tracé = DatePresente.ecriture
            LongueurTracé = DatePresente.longueur
            Dim i As Integer
            Dim Couleurencours As Color = crayon.Color
            Dim xm As Integer, ym As Integer, x As Integer, y As Integer
            crayon.Width = 4
            ' A stroke is stored as a marker char from 252 to 255 for its color, then two chars
            ' for the start point, then one pair of chars per move. The loop steps 2 over move
            ' pairs. After a marker it skips 3 more chars, so the same pass reads the first pair.
            For i = 0 To LongueurTracé - 1 Step 2
                ' Move chars are clamped to 32..249 when written, so any char above 249 can only
                ' be a color marker that starts a new stroke.
                If Asc(Tracé(i)) > 249 Then
                    Select Case Asc(Tracé(i))
                        Case 255
                            crayon.Color = Button5.BackColor
                        Case 254
                            crayon.Color = Button4.BackColor
                        Case 253
                            crayon.Color = Button3.BackColor
                        Case 252
                            crayon.Color = Button2.BackColor
                    End Select
                    ' Start x was stored divided by 3 and y as is, both plus 32. Example: a press
                    ' at (100, 40) is stored as 65 and 72 and read back as (99, 40).
                    xm = (Asc(Tracé(i + 1)) - 32) * 3
                    ym = Asc(Tracé(i + 2)) - 32
                    i = i + 3
                End If
                ' Moves are stored plus 160. Example: 165 and 157 mean dx = 5 and dy = -3.
                x = xm + Asc(Tracé(i)) - 160
                y = ym + Asc(Tracé(i + 1)) - 160
                Saisie.DrawLine(crayon, xm, ym, x, y)
                xm = x : ym = y
            Next
            crayon.Color = Couleurencours
        End If
        Saisie.DrawString(Format(DateChoisie, "dddd dd/MM/yy"), drawFont, drawBrush, PictureBox1.Width / 20, 1) 'écriture date
        PictureBox1.Refresh()
    End Sub

    Private Sub DessineJour(ByVal PB As PictureBox, ByVal Reduc As Integer)
        'routine qui s'occupe de dessiner chaque jour en page d'acceuil
        Dim Numero As Integer = PB.Tag
        remplissage = Fondsemaine
        ' The box's Tag ("0" to "9") is its day offset from DateDebut and also its index in
        ' jour().
        Select Case DateDebut.AddDays(Numero).DayOfWeek
            Case DayOfWeek.Sunday
                remplissage = FondDimanche
            Case DayOfWeek.Saturday
                remplissage = FondSamedi
        End Select
        ' ListeFondJour holds pairs of backgrounds: even index for normal, odd for selected. Index
        ' 0 is weekday, 2 Saturday and 4 Sunday, which uses all six images.
        If PB Is PictureBoxSelectionnée Then remplissage += 1 'la 1er et 2ème case ne sont pas sélectonnables

        jour(Numero).DrawImage(ListeFondJour.Images(remplissage), 0, 0) 'affiche le fond correspondant à la config choisie

        'le script ci-dessous traite l'image et la tracé déjà écritent en tenant compte de la réduction offerte en page d'acceuil
        DatePresente = AgendaDataSet.EmploiDuTemps.FindByjour(DateDebut.AddDays(Numero))
        If DatePresente IsNot Nothing Then            'Si la ligne existe on dessine

            crayon.Width = 2
            Tracé = DatePresente.ecriture
            LongueurTracé = DatePresente.longueur
            Dim i As Integer = 0
            ' Stroke markers change crayon.Color while decoding. The user's color is restored at
            ' the end.
            Dim Couleurencours As Color = crayon.Color
            ' These locals hide the fields of the same name, so redrawing never moves the live pen
            ' position that the mouse handlers keep.
            Dim xm As Integer, ym As Integer, x As Integer, y As Integer

            ' This While loop advances 2 per pair itself, unlike the For loops in the other
            ' decoders.
            While i < LongueurTracé                                     ' Recupère la chaine de caractere
                If Asc(Tracé(i)) > 249 Then
                    Select Case Asc(Tracé(i))
                        Case 255
                            crayon.Color = Button5.BackColor
                        Case 254
                            crayon.Color = Button4.BackColor
                        Case 253
                            crayon.Color = Button3.BackColor
                        Case 252
                            crayon.Color = Button2.BackColor
                    End Select
                    ' Same decoding as DessineSaisie, with start and moves divided by Reduc to fit
                    ' the thumbnail. Example with Reduc 2: a start char of 65 gives x = 99 / 2,
                    ' rounded to 50.
                    xm = (Asc(Tracé(i + 1)) - 32) * 3 / Reduc
                    ym = (Asc(Tracé(i + 2)) - 32) / Reduc
                    i = i + 3
                End If
                x = xm + (Asc(Tracé(i)) - 160) / Reduc
                y = ym + (Asc(Tracé(i + 1)) - 160) / Reduc
                jour(Numero).DrawLine(crayon, xm, ym, x, y)
                xm = x : ym = y
                i = i + 2
            End While
            crayon.Color = Couleurencours
        End If

        jour(Numero).DrawString(Format(DateDebut.AddDays(Numero), "dd/MM"), drawMiniFont, drawBrush, PB.Width / 10, 1)            'écriture date
        PB.Refresh()
    End Sub

    Private Sub DessinePage()
        'dessine la page principale
        DessineJour(PictureBox2, 2) 'on réduit l'image de 2
        DessineJour(PictureBox3, 2)
        DessineJour(PictureBox4, 2)
        DessineJour(PictureBox5, 2)
        DessineJour(PictureBox6, 2)
        DessineJour(PictureBox7, 2)
        DessineJour(PictureBox8, 2)
        DessineJour(PictureBox9, 2)
        DessineJour(PictureBox10, 2)
        DessineJour(PictureBox11, 2)

        ' Drawn last so that LongueurTracé ends up holding the selected day's length, which
        ' PictureBox1_MouseMove checks against 1990.
        DessineSaisie()     'routine pour dessin de la zone de saisie en page principale
    End Sub

    Private Sub PictureBox1_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles PictureBox1.MouseDown
        'Début de saisie en page principale
        'On procède à l'initialisation des données à stocker
        xm = e.X : ym = e.Y                             'on premet le tracé à partir du point de départ
        crayon.Width = 4
        ' Only the marker is stored, not the color. Decoders map it back through the same hidden
        ' buttons' BackColor, so changing a button color changes every stroke already saved with
        ' that marker.
        Select Case crayon.Color
            Case Button5.BackColor : ecriture = Chr(255)        'si crayon couleur noir : ecriture = 255
            Case Button4.BackColor : ecriture = Chr(254)        'si crayon couleur bleu : ecriture = 254
            Case Button3.BackColor : ecriture = Chr(253)
            Case Button2.BackColor : ecriture = Chr(252)
        End Select

        longueur = 1                                    ' longueur intermédiaire à...
        ' Dividing x by 3 lets the 472-pixel width fit in one char (at most 157 + 32). y up to 117
        ' only needs the offset. VB rounds the Double passed to Chr, so the start x is kept in
        ' 3-pixel steps.
        ecriture = ecriture + Chr(e.X / 3 + 32) + Chr(e.Y + 32)
        longueur = 3                                    '...3
        FlagEcriture = True
    End Sub

    Private Sub PictureBox1_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles PictureBox1.MouseMove
        ' Si pas d'écriture mode 0 = 255, Bleu = 254, etc... 1 = 161, 1
        If FlagEcriture Then
            Saisie.DrawLine(crayon, xm, ym, e.X, e.Y)           ' Ecrit le déplacement

            ' The offset 160 and the clamp below keep each move inside 32..249, which is -128..+89
            ' per axis. A larger jump between two mouse events is stored clamped, while the live
            ' line uses the real point.
            Dim x As Integer = e.X - xm + 160                   ' Enregistre le déplacement  (+160 pour les chaines)
            xm = e.X
            Dim y As Integer = e.Y - ym + 160
            ym = e.Y
            If x > 249 Then x = 249
            If x < 32 Then x = 32
            If y > 249 Then y = 249
            If y < 32 Then y = 32
            ecriture = ecriture + Chr(x) + Chr(y)
            longueur += 2

            ' Ends the stroke once the day's stored length plus the current stroke passes 1990
            ' chars. FlagEcriture is then False, so further moves are ignored until the next
            ' press.
            If LongueurTracé + longueur > 1990 Then
                PictureBox1_MouseUp(sender, e)
            End If

            PictureBox1.Refresh()
        End If
    End Sub

    Private Sub PictureBox1_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles PictureBox1.MouseUp
        'en page principal, arrête le dessin et stocke le tracé dans la base
        If FlagEcriture Then
            If LongueurTracé < 1991 Then
                ' A tap with no movement has only the 3-char header. The move (1, 1), encoded as
                ' 161 161, gives the decoders the pair they always read after a header, and it
                ' draws a dot.
                If longueur = 3 Then
                    ecriture = ecriture + Chr(161) + Chr(161)
                    longueur = 5
                End If
                NouvelleLigne = AgendaDataSet.EmploiDuTemps.FindByjour(DateChoisie)
                If NouvelleLigne Is Nothing Then
                    NouvelleLigne = AgendaDataSet.EmploiDuTemps.NewRow
                    NouvelleLigne.jour = DateChoisie
                    NouvelleLigne.ecriture = ecriture
                    NouvelleLigne.longueur = longueur
                    AgendaDataSet.EmploiDuTemps.Rows.Add(NouvelleLigne)
                Else
                    ' Strokes are appended, so a day row holds every stroke written on it, in
                    ' order.
                    NouvelleLigne.ecriture = NouvelleLigne.ecriture + ecriture
                    NouvelleLigne.longueur += longueur
                End If
                ' Keeps the length that the 1990 check counts from in step with the saved row.
                LongueurTracé = NouvelleLigne.longueur
                Me.EmploiDuTempsTableAdapter.Update(Me.AgendaDataSet.EmploiDuTemps)
            End If
            FlagEcriture = False
            DessineJour(PictureBoxSelectionnée, 2)
        End If
    End Sub


    Private Sub PictureBox2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox2.Click
        PictureJour_click(PictureBox2)
    End Sub

    Private Sub PictureBox3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox3.Click
        PictureJour_click(PictureBox3)
    End Sub

    Private Sub PictureBox4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox4.Click
        PictureJour_click(PictureBox4)
    End Sub

    Private Sub PictureBox5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox5.Click
        PictureJour_click(PictureBox5)
    End Sub

    Private Sub PictureBox6_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox6.Click
        PictureJour_click(PictureBox6)
    End Sub

    Private Sub PictureBox7_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox7.Click
        PictureJour_click(PictureBox7)
    End Sub

    Private Sub PictureBox8_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox8.Click
        PictureJour_click(PictureBox8)
    End Sub

    Private Sub PictureBox9_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox9.Click
        PictureJour_click(PictureBox9)
    End Sub

    Private Sub PictureBox10_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox10.Click
        PictureJour_click(PictureBox10)
    End Sub

    Private Sub PictureBox11_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox11.Click
        PictureJour_click(PictureBox11)
    End Sub

    Private Sub PictureJour_click(ByVal PictureBoxChoisie As PictureBox)
        'gestion du double rendu en cas de click sur les differentes images en page d'acceuil
        'on entre sur la page principale si 2 clicks consécutifs sur la même image
        'ou un click sur une autre image (déselectionne la première et met en par défaut la page principale)
        Dim PictureBoxTemp As PictureBox

        ' A click on the day already selected changes nothing.
        If DateChoisie <> DateDebut.AddDays(PictureBoxChoisie.Tag) Then
            'SI (2ème click positif sur la même picture box) OU (click sur une autre que la supposée selectionnée)
            DateChoisie = DateDebut.AddDays(PictureBoxChoisie.Tag)
            PictureBoxTemp = PictureBoxSelectionnée
            PictureBoxSelectionnée = PictureBoxChoisie

            DessineJour(PictureBoxTemp, 2)                  'déssine l'ancienne case selectionnée page de saisie
            DessineJour(PictureBoxChoisie, 2)               'idem page principale
            ' Called after the two thumbnails so that LongueurTracé is left at the newly selected
            ' day's length.
            DessineSaisie()

        End If
    End Sub

    ''' <summary>
    ''' SourceControl tells which day box was pressed. DateTemp and NouvelleLigne set here are what
    ''' the Copy, Paste and Erase handlers act on.
    ''' </summary>
    Private Sub MenuContextuel_Popup(ByVal sender As Object, ByVal e As System.EventArgs) Handles MenuContextuel.Popup
        'selon les cas on active les fonctions du menu contextuel en page d'acceuil
        MenuItem3.Enabled = True
        MenuItem4.Enabled = True
        MenuItem5.Enabled = True
        PBTemp = MenuContextuel.SourceControl
        DateTemp = DateDebut.AddDays(PBTemp.Tag)
        NouvelleLigne = AgendaDataSet.EmploiDuTemps.FindByjour(DateTemp)
        ' Paste is offered only after a copy. Copy and Erase are offered only on a day that has a
        ' row.
        If EcritureCopiée = "" Then MenuItem5.Enabled = False
        If NouvelleLigne Is Nothing Then
            MenuItem3.Enabled = False
            MenuItem4.Enabled = False
        End If
    End Sub

    Private Sub MenuItem4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem4.Click
        'gestion de la suppression dans menu contextuel
        If MessageBox.Show("Effacer le " & Format(DateTemp, "dd/MM/yy") & " ?", "ATTENTION", MessageBoxButtons.OKCancel, MessageBoxIcon.Exclamation, MessageBoxDefaultButton.Button2) = DialogResult.OK Then
            NouvelleLigne.Delete()
            Me.EmploiDuTempsTableAdapter.Update(Me.AgendaDataSet.EmploiDuTemps)

            ' The writing area shows this day only when the pressed box is the selected one.
            If PBTemp Is PictureBoxSelectionnée Then DessineSaisie()
            DessineJour(PBTemp, 2)
        End If
    End Sub

    Private Sub MenuItem3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem3.Click
        'gestion de la copie dans menu contextuel
        EcritureCopiée = NouvelleLigne.ecriture
        LongueurEcritureCopiée = NouvelleLigne.longueur
    End Sub

    Private Sub MenuItem5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem5.Click
        'gestion du collage dans menu contextuel
        If NouvelleLigne Is Nothing Then
            NouvelleLigne = AgendaDataSet.EmploiDuTemps.NewRow
            NouvelleLigne.jour = DateTemp
            NouvelleLigne.ecriture = EcritureCopiée
            NouvelleLigne.longueur = LongueurEcritureCopiée
            AgendaDataSet.EmploiDuTemps.Rows.Add(NouvelleLigne)
        Else
            NouvelleLigne.ecriture = EcritureCopiée
            NouvelleLigne.longueur = LongueurEcritureCopiée
        End If
        Me.EmploiDuTempsTableAdapter.Update(Me.AgendaDataSet.EmploiDuTemps)

        DessineJour(PBTemp, 2)
        ' Drawn last so that LongueurTracé is left at the selected day's length, not the pasted one's.
        DessineSaisie()
    End Sub

    Private Sub BoutonBleu_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BoutonBleu.Click
        'ces 4 boutons changent la couleur du stylo et le pot de couleur
        crayon.Color = Button4.BackColor
        PBox_Pot_Couleur.Image = ListeCouleur.Images(1)
    End Sub

    Private Sub BoutonVert_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BoutonVert.Click
        crayon.Color = Button3.BackColor
        PBox_Pot_Couleur.Image = ListeCouleur.Images(3)
    End Sub

    Private Sub BoutonNoir_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BoutonNoir.Click
        crayon.Color = Button5.BackColor
        PBox_Pot_Couleur.Image = ListeCouleur.Images(0)
    End Sub

    Private Sub BoutonRouge_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BoutonRouge.Click
        crayon.Color = Button2.BackColor
        PBox_Pot_Couleur.Image = ListeCouleur.Images(2)
    End Sub

    Private Sub PB_Calendrier_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PB_Calendrier.Click
        'affichage ou non du calendrier si le jour est changé alors il revient en page principale
        If calendrier.Visible Then 'le calendrier est visible : la date choisie devient la date de début et retour en page principale
            ' The first click shows the calendar. The next click applies the selected date as the
            ' first of the ten days.
            DateDebut = calendrier.SelectionStart
            DateChoisie = DateDebut
            calendrier.Visible = False
            PB_Calendrier.Image = BoutonCalendrier.Images(0)
            PictureBoxSelectionnée = PictureBox2            'on modifie l'image selectionnée pour revenir
            DessinePage()           'routine de dessin de la page principale

        ElseIf calendrier.Visible = False Then 'on affiche le calendrier
            PB_Calendrier.Image = BoutonCalendrier.Images(1)
            calendrier.Visible = True
        End If
    End Sub

    Private Sub PB_Notes_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PB_Notes.Click
        PB_FondBlocNote.Visible = True
        PB_EcritureNote.Visible = True
        ListeNotes.Visible = True
        PB_Calendrier.Visible = False
        PB_Agenda.Visible = True

        MenuItem1.Text = ""
        MenuItem2.Text = ""
        MenuItem1.Enabled = False
        MenuItem2.Enabled = False

        EffaceNote()

        If NombreDeNotes > 0 Then
            NoteChoisie = DebutNotes.AddDays(NombreDeNotes - 1)
            dessinenote()
            PointeurNote = NombreDeNotes - 1
            PB_Poubelle.Visible = True
            FlagNouvelleNote = False

            PB_NouvelleNote.Visible = True
            Dim i As Integer
            ' After this loop VB leaves i at NombreDeNotes - 1, so the next line marks the last
            ' note. Example: with 3 notes the loop runs 0 to 1 and i ends at 2.
            For i = 0 To NombreDeNotes - 2
                ListeNotes.Items(i).ImageIndex = 0
            Next
            ListeNotes.Items(i).ImageIndex = 1
        Else
            PointeurNote = 0
            FlagNouvelleNote = True
            PB_NouvelleNote.Visible = False
            PB_Poubelle.Visible = False
        End If

    End Sub
    Private Sub dessinenote()
        ' Precondition: a row exists for NoteChoisie.
        DatePresente = AgendaDataSet.EmploiDuTemps.FindByjour(NoteChoisie)
        Dim i As Integer
        Dim Couleurencours As Color = crayon.Color
        Tracé = DatePresente.ecriture
        LongueurTracé = DatePresente.longueur
        crayon.Width = 4
        Dim xm As Integer, ym As Integer, x As Integer, y As Integer
        For i = 0 To LongueurTracé - 1 Step 2
            If Asc(Tracé(i)) > 249 Then
                Select Case Asc(Tracé(i))
                    Case 255
                        crayon.Color = Button5.BackColor
                    Case 254
                        crayon.Color = Button4.BackColor
                    Case 253
                        crayon.Color = Button3.BackColor
                    Case 252
                        crayon.Color = Button2.BackColor
                End Select
                xm = (Asc(Tracé(i + 1)) - 32) * 2
                ym = (Asc(Tracé(i + 2)) - 32) * 2
                i = i + 3
            End If

            x = xm + Asc(Tracé(i)) - 160
            y = ym + Asc(Tracé(i + 1)) - 160
            Note.DrawLine(crayon, xm, ym, x, y)
            xm = x : ym = y
        Next
        ' Sets the stored length that the 1990 check in PB_EcritureNote_MouseMove counts from.
        LongueurTotaleNote = LongueurTracé
        crayon.Color = Couleurencours
        PB_EcritureNote.Refresh()
    End Sub

    Private Sub PB_Agenda_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PB_Agenda.Click
        ' A new note has no row until its first stroke, but NombreDeNotes was already raised for
        ' it. Leaving before writing gives the slot back.
        If FlagNouvelleNote AndAlso NombreDeNotes > 0 Then NombreDeNotes -= 1 'si c'était une nouvelle note on décrémente si on sort

        FlagNouvelleNote = False
        PB_FondBlocNote.Visible = False
        PB_EcritureNote.Visible = False
        ListeNotes.Visible = False
        PB_NouvelleNote.Visible = False
        PB_Poubelle.Visible = False
        PB_Calendrier.Visible = True
        PB_Agenda.Visible = False
        MenuItem1.Text = "- 10 jours"
        MenuItem2.Text = "+ 10 jours"
        MenuItem1.Enabled = True
        MenuItem2.Enabled = True
        ' dessinenote left LongueurTracé at the note's length: the selected day's is read again.
        DessineSaisie()
    End Sub

    Private Sub PB_EcritureNote_MouseDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles PB_EcritureNote.MouseDown
        xm = e.X : ym = e.Y
        crayon.Width = 4
        Select Case crayon.Color
            Case Button5.BackColor : ecriture = Chr(255)
            Case Button4.BackColor : ecriture = Chr(254)
            Case Button3.BackColor : ecriture = Chr(253)
            Case Button2.BackColor : ecriture = Chr(252)
        End Select

        longueur = 1
        ' Notes store the start point at half scale on both axes, and dessinenote multiplies by 2.
        ' The 267 by 321 box stays under 250 chars.
        ecriture = ecriture + Chr(e.X / 2 + 32) + Chr(e.Y / 2 + 32)
        longueur = 3
        FlagEcriture = True
    End Sub

    Private Sub PB_EcritureNote_MouseMove(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles PB_EcritureNote.MouseMove
        If FlagEcriture Then
            Dim x As Integer = e.X - xm + 160
            Dim y As Integer = e.Y - ym + 160
            If x > 249 Then x = 249
            If x < 32 Then x = 32
            If y > 249 Then y = 249
            If y < 32 Then y = 32
            Note.DrawLine(crayon, xm, ym, e.X, e.Y)
            xm = e.X
            ym = e.Y
            ecriture = ecriture + Chr(x) + Chr(y)
            longueur = longueur + 2

            ' Same 1990 limit as the day writing area, counted against the note's stored length.
            If LongueurTotaleNote + longueur > 1990 Then
                PB_EcritureNote_MouseUp(sender, e)
            End If
            PB_EcritureNote.Refresh()
        End If
    End Sub

    Private Sub PB_EcritureNote_MouseUp(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles PB_EcritureNote.MouseUp
        If FlagEcriture Then
            If LongueurTotaleNote < 1991 Then
                If longueur = 3 Then
                    ecriture = ecriture + Chr(161) + Chr(161)
                    longueur = 5
                End If

                ' FlagNouvelleNote means the note has no row yet, so the first stroke adds one and
                ' later strokes append to it.
                If FlagNouvelleNote Then
                    NouvelleLigne = AgendaDataSet.EmploiDuTemps.NewRow
                    NouvelleLigne.jour = NoteChoisie
                    NouvelleLigne.ecriture = ecriture
                    NouvelleLigne.longueur = longueur
                    AgendaDataSet.EmploiDuTemps.Rows.Add(NouvelleLigne)
                    Dim item1 As ListViewItem = New ListViewItem()
                    ListeNotes.Items.Add(item1)

                    If NombreDeNotes = 0 Then
                        NombreDeNotes = 1
                        ListeNotes.Items(0).ImageIndex = 1
                    Else
                        Dim i As Integer
                        ' NombreDeNotes already counts this note, since it was raised in
                        ' CréationNouvelleNote, so i ends at the note's index and marks it.
                        For i = 0 To NombreDeNotes - 2
                            ListeNotes.Items(i).ImageIndex = 0
                        Next
                        ListeNotes.Items(i).ImageIndex = 1
                    End If
                Else
                    NouvelleLigne = AgendaDataSet.EmploiDuTemps.FindByjour(NoteChoisie)
                    NouvelleLigne.ecriture = NouvelleLigne.ecriture + ecriture
                    NouvelleLigne.longueur += longueur
                End If

                Me.EmploiDuTempsTableAdapter.Update(Me.AgendaDataSet.EmploiDuTemps)
                LongueurTotaleNote = NouvelleLigne.longueur
            End If

            FlagEcriture = False
            FlagNouvelleNote = False
            PB_Poubelle.Visible = True
            PB_NouvelleNote.Visible = True
        End If
    End Sub
    ''' <summary>
    ''' Reserves the next note date without creating a row. The row is added by the first stroke in
    ''' PB_EcritureNote_MouseUp.
    ''' </summary>
    Private Sub CréationNouvelleNote()
        For i As Integer = 0 To NombreDeNotes - 1
            ListeNotes.Items(i).ImageIndex = 0
        Next
        NombreDeNotes += 1
        NoteChoisie = DebutNotes.AddDays(NombreDeNotes - 1)
        EffaceNote()
        PB_EcritureNote.Refresh()

        FlagNouvelleNote = True
        PointeurNote = NombreDeNotes - 1
        PB_Poubelle.Visible = False
        PB_NouvelleNote.Visible = False
    End Sub
    
    Private Sub ListeNotes_ItemActivate(ByVal sender As Object, ByVal e As System.EventArgs) Handles ListeNotes.ItemActivate
        If NombreDeNotes > 0 Then
            ' A new note left blank has no list item: it gives its place back, as in PB_Agenda_Click.
            If FlagNouvelleNote Then NombreDeNotes -= 1 : FlagNouvelleNote = False
            EffaceNote()
            ' The list index is both the note index and the day offset from DebutNotes.
            PointeurNote = ListeNotes.SelectedIndices(0)
            NoteChoisie = DebutNotes.AddDays(PointeurNote)
            dessinenote()
            For i As Integer = 0 To NombreDeNotes - 1
                ListeNotes.Items(i).ImageIndex = 0
            Next
            ListeNotes.Items(PointeurNote).ImageIndex = 1
        End If

    End Sub
    Private Sub EffaceNote()
        Note.Clear(Color.Beige)
        ' A blank page counts as zero stored length for that limit.
        LongueurTotaleNote = 0
    End Sub


    Private Sub PB_NouvelleNote_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PB_NouvelleNote.Click
        CréationNouvelleNote()
    End Sub

    Private Sub PB_Poubelle_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PB_Poubelle.Click
        Dim NouvelleLigne, NouvelleLigne2 As AgendaDataSet.EmploiDuTempsRow
        If MessageBox.Show("Effacer cette note ?", "ATTENTION", MessageBoxButtons.OKCancel, MessageBoxIcon.Exclamation, MessageBoxDefaultButton.Button2) = DialogResult.OK Then
            EffaceNote()
            ListeNotes.Items.RemoveAt(PointeurNote)
            If PointeurNote < NombreDeNotes - 1 Then
                ' Every note after the deleted one moves back one date by copying its strokes
                ' down, then the last row is deleted. This keeps dates contiguous for the count at
                ' load. Example: with 5 notes, deleting note 1 copies 2 to 1, 3 to 2 and 4 to 3,
                ' then deletes 4.
                For i As Integer = 0 To NombreDeNotes - PointeurNote - 2
                    NouvelleLigne = AgendaDataSet.EmploiDuTemps.FindByjour(NoteChoisie.AddDays(i))
                    NouvelleLigne2 = AgendaDataSet.EmploiDuTemps.FindByjour(NoteChoisie.AddDays(i + 1))
                    NouvelleLigne.longueur = NouvelleLigne2.longueur
                    NouvelleLigne.ecriture = NouvelleLigne2.ecriture
                Next
                NouvelleLigne2.Delete()
            Else
                NouvelleLigne = AgendaDataSet.EmploiDuTemps.FindByjour(NoteChoisie)
                NouvelleLigne.Delete()
                ' Deleting the last note moves the display to the note before it.
                PointeurNote -= 1
            End If
            Me.EmploiDuTempsTableAdapter.Update(Me.AgendaDataSet.EmploiDuTemps)

            NombreDeNotes -= 1

            If NombreDeNotes > 0 Then
                NoteChoisie = DebutNotes.AddDays(PointeurNote)
                dessinenote()

                For i As Integer = 0 To NombreDeNotes - 1
                    ListeNotes.Items(i).ImageIndex = 0
                Next
                ListeNotes.Items(PointeurNote).ImageIndex = 1
            Else
                PB_NouvelleNote.Visible = False
                PB_Poubelle.Visible = False
                PointeurNote = 0
                FlagNouvelleNote = True
            End If
            PB_EcritureNote.Refresh()


        End If

    End Sub

End Class
