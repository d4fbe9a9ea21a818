<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Form1
    Inherits System.Windows.Forms.Form

    'Form remplace la méthode Dispose pour nettoyer la liste des composants.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Requise par le Concepteur Windows Form
    Private components As System.ComponentModel.IContainer
    Private mainMenu1 As System.Windows.Forms.MainMenu

    'REMARQUE : la procédure suivante est requise par le Concepteur Windows Form
    'Elle peut être modifiée à l'aide du Concepteur Windows Form.  
    'Ne la modifiez pas à l'aide de l'éditeur de code.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Form1))
        Me.PB_Notes = New System.Windows.Forms.PictureBox
        Me.mainMenu1 = New System.Windows.Forms.MainMenu
        Me.MenuItem1 = New System.Windows.Forms.MenuItem
        Me.MenuItem2 = New System.Windows.Forms.MenuItem
        Me.AgendaDataSet = New PocketAgenda.AgendaDataSet
        Me.EmploiDuTempsBindingSource = New System.Windows.Forms.BindingSource(Me.components)
        Me.EmploiDuTempsTableAdapter = New PocketAgenda.AgendaDataSetTableAdapters.EmploiDuTempsTableAdapter
        Me.calendrier = New System.Windows.Forms.MonthCalendar
        Me.MenuContextuel = New System.Windows.Forms.ContextMenu
        Me.MenuItem3 = New System.Windows.Forms.MenuItem
        Me.MenuItem5 = New System.Windows.Forms.MenuItem
        Me.MenuItem6 = New System.Windows.Forms.MenuItem
        Me.MenuItem4 = New System.Windows.Forms.MenuItem
        Me.PictureBox1 = New System.Windows.Forms.PictureBox
        Me.PictureBox2 = New System.Windows.Forms.PictureBox
        Me.PictureBox3 = New System.Windows.Forms.PictureBox
        Me.PictureBox4 = New System.Windows.Forms.PictureBox
        Me.PictureBox5 = New System.Windows.Forms.PictureBox
        Me.PictureBox6 = New System.Windows.Forms.PictureBox
        Me.PictureBox7 = New System.Windows.Forms.PictureBox
        Me.PictureBox8 = New System.Windows.Forms.PictureBox
        Me.PictureBox9 = New System.Windows.Forms.PictureBox
        Me.PictureBox10 = New System.Windows.Forms.PictureBox
        Me.PictureBox11 = New System.Windows.Forms.PictureBox
        Me.Button2 = New System.Windows.Forms.Button
        Me.Button3 = New System.Windows.Forms.Button
        Me.Button4 = New System.Windows.Forms.Button
        Me.Button5 = New System.Windows.Forms.Button
        Me.ListeFondSaisie = New System.Windows.Forms.ImageList
        Me.ListeFondJour = New System.Windows.Forms.ImageList
        Me.ListeCouleur = New System.Windows.Forms.ImageList
        Me.PictureBoxFond = New System.Windows.Forms.PictureBox
        Me.PBox_Pot_Couleur = New System.Windows.Forms.PictureBox
        Me.BoutonBleu = New System.Windows.Forms.PictureBox
        Me.BoutonVert = New System.Windows.Forms.PictureBox
        Me.BoutonNoir = New System.Windows.Forms.PictureBox
        Me.BoutonRouge = New System.Windows.Forms.PictureBox
        Me.PB_Calendrier = New System.Windows.Forms.PictureBox
        Me.BoutonCalendrier = New System.Windows.Forms.ImageList
        Me.PictureBox12 = New System.Windows.Forms.PictureBox
        Me.PB_FondBlocNote = New System.Windows.Forms.PictureBox
        Me.ListeDesNotes = New System.Windows.Forms.ImageList
        Me.ListeNotes = New System.Windows.Forms.ListView
        Me.PB_EcritureNote = New System.Windows.Forms.PictureBox
        Me.PB_Agenda = New System.Windows.Forms.PictureBox
        Me.ListeFondNote = New System.Windows.Forms.ImageList
        Me.PB_Poubelle = New System.Windows.Forms.PictureBox
        Me.PB_NouvelleNote = New System.Windows.Forms.PictureBox
        Me.SuspendLayout()
        '
        'PB_Notes
        '
        Me.PB_Notes.Image = CType(resources.GetObject("PB_Notes.Image"), System.Drawing.Image)
        Me.PB_Notes.Location = New System.Drawing.Point(330, 462)
        Me.PB_Notes.Name = "PB_Notes"
        Me.PB_Notes.Size = New System.Drawing.Size(58, 70)
        Me.PB_Notes.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        '
        'mainMenu1
        '
        Me.mainMenu1.MenuItems.Add(Me.MenuItem1)
        Me.mainMenu1.MenuItems.Add(Me.MenuItem2)
        '
        'MenuItem1
        '
        Me.MenuItem1.Text = "- 10 jours"
        '
        'MenuItem2
        '
        Me.MenuItem2.Text = "+ 10 jours"
        '
        'AgendaDataSet
        '
        Me.AgendaDataSet.DataSetName = "AgendaDataSet"
        Me.AgendaDataSet.Prefix = ""
        Me.AgendaDataSet.SchemaSerializationMode = System.Data.SchemaSerializationMode.IncludeSchema
        '
        'EmploiDuTempsBindingSource
        '
        Me.EmploiDuTempsBindingSource.DataMember = "EmploiDuTemps"
        Me.EmploiDuTempsBindingSource.DataSource = Me.AgendaDataSet
        '
        'EmploiDuTempsTableAdapter
        '
        Me.EmploiDuTempsTableAdapter.ClearBeforeFill = True
        '
        'calendrier
        '
        Me.calendrier.Location = New System.Drawing.Point(91, 146)
        Me.calendrier.MaxSelectionCount = 1
        Me.calendrier.Name = "calendrier"
        Me.calendrier.Size = New System.Drawing.Size(312, 298)
        Me.calendrier.TabIndex = 7
        Me.calendrier.TabStop = False
        Me.calendrier.Visible = False
        '
        'MenuContextuel
        '
        Me.MenuContextuel.MenuItems.Add(Me.MenuItem3)
        Me.MenuContextuel.MenuItems.Add(Me.MenuItem5)
        Me.MenuContextuel.MenuItems.Add(Me.MenuItem6)
        Me.MenuContextuel.MenuItems.Add(Me.MenuItem4)
        '
        'MenuItem3
        '
        Me.MenuItem3.Text = "Copier"
        '
        'MenuItem5
        '
        Me.MenuItem5.Text = "Coller"
        '
        'MenuItem6
        '
        Me.MenuItem6.Text = "-"
        '
        'MenuItem4
        '
        Me.MenuItem4.Text = "Effacer"
        '
        'PictureBox1
        '
        Me.PictureBox1.BackColor = System.Drawing.Color.Transparent
        Me.PictureBox1.Image = CType(resources.GetObject("PictureBox1.Image"), System.Drawing.Image)
        Me.PictureBox1.Location = New System.Drawing.Point(4, 6)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(472, 117)
        Me.PictureBox1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PictureBox1.Tag = "-1"
        '
        'PictureBox2
        '
        Me.PictureBox2.BackColor = System.Drawing.Color.Transparent
        Me.PictureBox2.ContextMenu = Me.MenuContextuel
        Me.PictureBox2.Image = CType(resources.GetObject("PictureBox2.Image"), System.Drawing.Image)
        Me.PictureBox2.Location = New System.Drawing.Point(7, 130)
        Me.PictureBox2.Name = "PictureBox2"
        Me.PictureBox2.Size = New System.Drawing.Size(233, 60)
        Me.PictureBox2.Tag = "0"
        '
        'PictureBox3
        '
        Me.PictureBox3.BackColor = System.Drawing.Color.Transparent
        Me.PictureBox3.ContextMenu = Me.MenuContextuel
        Me.PictureBox3.Image = CType(resources.GetObject("PictureBox3.Image"), System.Drawing.Image)
        Me.PictureBox3.Location = New System.Drawing.Point(7, 196)
        Me.PictureBox3.Name = "PictureBox3"
        Me.PictureBox3.Size = New System.Drawing.Size(233, 60)
        Me.PictureBox3.Tag = "1"
        '
        'PictureBox4
        '
        Me.PictureBox4.BackColor = System.Drawing.Color.Transparent
        Me.PictureBox4.ContextMenu = Me.MenuContextuel
        Me.PictureBox4.Image = CType(resources.GetObject("PictureBox4.Image"), System.Drawing.Image)
        Me.PictureBox4.Location = New System.Drawing.Point(7, 262)
        Me.PictureBox4.Name = "PictureBox4"
        Me.PictureBox4.Size = New System.Drawing.Size(233, 60)
        Me.PictureBox4.Tag = "2"
        '
        'PictureBox5
        '
        Me.PictureBox5.BackColor = System.Drawing.Color.Transparent
        Me.PictureBox5.ContextMenu = Me.MenuContextuel
        Me.PictureBox5.Image = CType(resources.GetObject("PictureBox5.Image"), System.Drawing.Image)
        Me.PictureBox5.Location = New System.Drawing.Point(7, 328)
        Me.PictureBox5.Name = "PictureBox5"
        Me.PictureBox5.Size = New System.Drawing.Size(233, 60)
        Me.PictureBox5.Tag = "3"
        '
        'PictureBox6
        '
        Me.PictureBox6.BackColor = System.Drawing.Color.Transparent
        Me.PictureBox6.ContextMenu = Me.MenuContextuel
        Me.PictureBox6.Image = CType(resources.GetObject("PictureBox6.Image"), System.Drawing.Image)
        Me.PictureBox6.Location = New System.Drawing.Point(7, 395)
        Me.PictureBox6.Name = "PictureBox6"
        Me.PictureBox6.Size = New System.Drawing.Size(233, 60)
        Me.PictureBox6.Tag = "4"
        '
        'PictureBox7
        '
        Me.PictureBox7.BackColor = System.Drawing.Color.Transparent
        Me.PictureBox7.ContextMenu = Me.MenuContextuel
        Me.PictureBox7.Image = CType(resources.GetObject("PictureBox7.Image"), System.Drawing.Image)
        Me.PictureBox7.Location = New System.Drawing.Point(243, 130)
        Me.PictureBox7.Name = "PictureBox7"
        Me.PictureBox7.Size = New System.Drawing.Size(233, 60)
        Me.PictureBox7.Tag = "5"
        '
        'PictureBox8
        '
        Me.PictureBox8.BackColor = System.Drawing.Color.Transparent
        Me.PictureBox8.ContextMenu = Me.MenuContextuel
        Me.PictureBox8.Image = CType(resources.GetObject("PictureBox8.Image"), System.Drawing.Image)
        Me.PictureBox8.Location = New System.Drawing.Point(243, 196)
        Me.PictureBox8.Name = "PictureBox8"
        Me.PictureBox8.Size = New System.Drawing.Size(233, 60)
        Me.PictureBox8.Tag = "6"
        '
        'PictureBox9
        '
        Me.PictureBox9.BackColor = System.Drawing.Color.Transparent
        Me.PictureBox9.ContextMenu = Me.MenuContextuel
        Me.PictureBox9.Image = CType(resources.GetObject("PictureBox9.Image"), System.Drawing.Image)
        Me.PictureBox9.Location = New System.Drawing.Point(243, 262)
        Me.PictureBox9.Name = "PictureBox9"
        Me.PictureBox9.Size = New System.Drawing.Size(233, 60)
        Me.PictureBox9.Tag = "7"
        '
        'PictureBox10
        '
        Me.PictureBox10.BackColor = System.Drawing.Color.Transparent
        Me.PictureBox10.ContextMenu = Me.MenuContextuel
        Me.PictureBox10.Image = CType(resources.GetObject("PictureBox10.Image"), System.Drawing.Image)
        Me.PictureBox10.Location = New System.Drawing.Point(243, 328)
        Me.PictureBox10.Name = "PictureBox10"
        Me.PictureBox10.Size = New System.Drawing.Size(233, 60)
        Me.PictureBox10.Tag = "8"
        '
        'PictureBox11
        '
        Me.PictureBox11.BackColor = System.Drawing.Color.Transparent
        Me.PictureBox11.ContextMenu = Me.MenuContextuel
        Me.PictureBox11.Image = CType(resources.GetObject("PictureBox11.Image"), System.Drawing.Image)
        Me.PictureBox11.Location = New System.Drawing.Point(243, 395)
        Me.PictureBox11.Name = "PictureBox11"
        Me.PictureBox11.Size = New System.Drawing.Size(233, 60)
        Me.PictureBox11.Tag = "9"
        '
        'Button2
        '
        Me.Button2.BackColor = System.Drawing.Color.Red
        Me.Button2.Location = New System.Drawing.Point(229, 496)
        Me.Button2.Name = "Button2"
        Me.Button2.Size = New System.Drawing.Size(50, 28)
        Me.Button2.TabIndex = 20
        Me.Button2.Visible = False
        '
        'Button3
        '
        Me.Button3.BackColor = System.Drawing.Color.Green
        Me.Button3.Location = New System.Drawing.Point(173, 462)
        Me.Button3.Name = "Button3"
        Me.Button3.Size = New System.Drawing.Size(50, 28)
        Me.Button3.TabIndex = 21
        Me.Button3.Visible = False
        '
        'Button4
        '
        Me.Button4.BackColor = System.Drawing.Color.Blue
        Me.Button4.Location = New System.Drawing.Point(229, 462)
        Me.Button4.Name = "Button4"
        Me.Button4.Size = New System.Drawing.Size(50, 28)
        Me.Button4.TabIndex = 22
        Me.Button4.Visible = False
        '
        'Button5
        '
        Me.Button5.BackColor = System.Drawing.Color.Black
        Me.Button5.Location = New System.Drawing.Point(173, 496)
        Me.Button5.Name = "Button5"
        Me.Button5.Size = New System.Drawing.Size(50, 28)
        Me.Button5.TabIndex = 23
        Me.Button5.Visible = False
        '
        'ListeFondSaisie
        '
        Me.ListeFondSaisie.ImageSize = New System.Drawing.Size(238, 118)
        Me.ListeFondSaisie.Images.Clear()
        Me.ListeFondSaisie.Images.Add(CType(resources.GetObject("resource"), System.Drawing.Image))
        Me.ListeFondSaisie.Images.Add(CType(resources.GetObject("resource1"), System.Drawing.Image))
        Me.ListeFondSaisie.Images.Add(CType(resources.GetObject("resource2"), System.Drawing.Image))
        '
        'ListeFondJour
        '
        Me.ListeFondJour.ImageSize = New System.Drawing.Size(233, 60)
        Me.ListeFondJour.Images.Clear()
        Me.ListeFondJour.Images.Add(CType(resources.GetObject("resource3"), System.Drawing.Image))
        Me.ListeFondJour.Images.Add(CType(resources.GetObject("resource4"), System.Drawing.Image))
        Me.ListeFondJour.Images.Add(CType(resources.GetObject("resource5"), System.Drawing.Image))
        Me.ListeFondJour.Images.Add(CType(resources.GetObject("resource6"), System.Drawing.Image))
        Me.ListeFondJour.Images.Add(CType(resources.GetObject("resource7"), System.Drawing.Image))
        Me.ListeFondJour.Images.Add(CType(resources.GetObject("resource8"), System.Drawing.Image))
        '
        'ListeCouleur
        '
        Me.ListeCouleur.ImageSize = New System.Drawing.Size(64, 76)
        Me.ListeCouleur.Images.Clear()
        Me.ListeCouleur.Images.Add(CType(resources.GetObject("resource9"), System.Drawing.Image))
        Me.ListeCouleur.Images.Add(CType(resources.GetObject("resource10"), System.Drawing.Image))
        Me.ListeCouleur.Images.Add(CType(resources.GetObject("resource11"), System.Drawing.Image))
        Me.ListeCouleur.Images.Add(CType(resources.GetObject("resource12"), System.Drawing.Image))
        '
        'PictureBoxFond
        '
        Me.PictureBoxFond.BackColor = System.Drawing.Color.MediumVioletRed
        Me.PictureBoxFond.Image = CType(resources.GetObject("PictureBoxFond.Image"), System.Drawing.Image)
        Me.PictureBoxFond.Location = New System.Drawing.Point(0, 4)
        Me.PictureBoxFond.Name = "PictureBoxFond"
        Me.PictureBoxFond.Size = New System.Drawing.Size(479, 531)
        '
        'PBox_Pot_Couleur
        '
        Me.PBox_Pot_Couleur.Image = CType(resources.GetObject("PBox_Pot_Couleur.Image"), System.Drawing.Image)
        Me.PBox_Pot_Couleur.Location = New System.Drawing.Point(5, 462)
        Me.PBox_Pot_Couleur.Name = "PBox_Pot_Couleur"
        Me.PBox_Pot_Couleur.Size = New System.Drawing.Size(64, 73)
        '
        'BoutonBleu
        '
        Me.BoutonBleu.Image = CType(resources.GetObject("BoutonBleu.Image"), System.Drawing.Image)
        Me.BoutonBleu.Location = New System.Drawing.Point(72, 464)
        Me.BoutonBleu.Name = "BoutonBleu"
        Me.BoutonBleu.Size = New System.Drawing.Size(42, 31)
        '
        'BoutonVert
        '
        Me.BoutonVert.Image = CType(resources.GetObject("BoutonVert.Image"), System.Drawing.Image)
        Me.BoutonVert.Location = New System.Drawing.Point(121, 464)
        Me.BoutonVert.Name = "BoutonVert"
        Me.BoutonVert.Size = New System.Drawing.Size(42, 31)
        '
        'BoutonNoir
        '
        Me.BoutonNoir.Image = CType(resources.GetObject("BoutonNoir.Image"), System.Drawing.Image)
        Me.BoutonNoir.Location = New System.Drawing.Point(72, 501)
        Me.BoutonNoir.Name = "BoutonNoir"
        Me.BoutonNoir.Size = New System.Drawing.Size(42, 31)
        '
        'BoutonRouge
        '
        Me.BoutonRouge.Image = CType(resources.GetObject("BoutonRouge.Image"), System.Drawing.Image)
        Me.BoutonRouge.Location = New System.Drawing.Point(122, 501)
        Me.BoutonRouge.Name = "BoutonRouge"
        Me.BoutonRouge.Size = New System.Drawing.Size(42, 31)
        '
        'PB_Calendrier
        '
        Me.PB_Calendrier.Image = CType(resources.GetObject("PB_Calendrier.Image"), System.Drawing.Image)
        Me.PB_Calendrier.Location = New System.Drawing.Point(169, 464)
        Me.PB_Calendrier.Name = "PB_Calendrier"
        Me.PB_Calendrier.Size = New System.Drawing.Size(138, 34)
        '
        'BoutonCalendrier
        '
        Me.BoutonCalendrier.ImageSize = New System.Drawing.Size(138, 34)
        Me.BoutonCalendrier.Images.Clear()
        Me.BoutonCalendrier.Images.Add(CType(resources.GetObject("resource13"), System.Drawing.Image))
        Me.BoutonCalendrier.Images.Add(CType(resources.GetObject("resource14"), System.Drawing.Image))
        '
        'PictureBox12
        '
        Me.PictureBox12.Image = CType(resources.GetObject("PictureBox12.Image"), System.Drawing.Image)
        Me.PictureBox12.Location = New System.Drawing.Point(166, 514)
        Me.PictureBox12.Name = "PictureBox12"
        Me.PictureBox12.Size = New System.Drawing.Size(141, 18)
        '
        'PB_FondBlocNote
        '
        Me.PB_FondBlocNote.BackColor = System.Drawing.Color.SlateGray
        Me.PB_FondBlocNote.Image = CType(resources.GetObject("PB_FondBlocNote.Image"), System.Drawing.Image)
        Me.PB_FondBlocNote.Location = New System.Drawing.Point(0, 3)
        Me.PB_FondBlocNote.Name = "PB_FondBlocNote"
        Me.PB_FondBlocNote.Size = New System.Drawing.Size(480, 459)
        Me.PB_FondBlocNote.Visible = False
        '
        'ListeDesNotes
        '
        Me.ListeDesNotes.ImageSize = New System.Drawing.Size(40, 50)
        Me.ListeDesNotes.Images.Clear()
        Me.ListeDesNotes.Images.Add(CType(resources.GetObject("resource15"), System.Drawing.Image))
        Me.ListeDesNotes.Images.Add(CType(resources.GetObject("resource16"), System.Drawing.Image))
        '
        'ListeNotes
        '
        Me.ListeNotes.Activation = System.Windows.Forms.ItemActivation.OneClick
        Me.ListeNotes.BackColor = System.Drawing.Color.Yellow
        Me.ListeNotes.HeaderStyle = System.Windows.Forms.ColumnHeaderStyle.None
        Me.ListeNotes.Location = New System.Drawing.Point(324, 97)
        Me.ListeNotes.Name = "ListeNotes"
        Me.ListeNotes.Size = New System.Drawing.Size(79, 291)
        Me.ListeNotes.SmallImageList = Me.ListeDesNotes
        Me.ListeNotes.TabIndex = 28
        Me.ListeNotes.View = System.Windows.Forms.View.SmallIcon
        Me.ListeNotes.Visible = False
        '
        'PB_EcritureNote
        '
        Me.PB_EcritureNote.BackColor = System.Drawing.Color.SlateGray
        Me.PB_EcritureNote.Location = New System.Drawing.Point(25, 123)
        Me.PB_EcritureNote.Name = "PB_EcritureNote"
        Me.PB_EcritureNote.Size = New System.Drawing.Size(267, 321)
        Me.PB_EcritureNote.Visible = False
        '
        'PB_Agenda
        '
        Me.PB_Agenda.Image = CType(resources.GetObject("PB_Agenda.Image"), System.Drawing.Image)
        Me.PB_Agenda.Location = New System.Drawing.Point(324, 461)
        Me.PB_Agenda.Name = "PB_Agenda"
        Me.PB_Agenda.Size = New System.Drawing.Size(79, 71)
        Me.PB_Agenda.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PB_Agenda.Visible = False
        '
        'ListeFondNote
        '
        Me.ListeFondNote.ImageSize = New System.Drawing.Size(132, 27)
        Me.ListeFondNote.Images.Clear()
        Me.ListeFondNote.Images.Add(CType(resources.GetObject("resource17"), System.Drawing.Image))
        '
        'PB_Poubelle
        '
        Me.PB_Poubelle.BackColor = System.Drawing.Color.Yellow
        Me.PB_Poubelle.Image = CType(resources.GetObject("PB_Poubelle.Image"), System.Drawing.Image)
        Me.PB_Poubelle.Location = New System.Drawing.Point(345, 393)
        Me.PB_Poubelle.Name = "PB_Poubelle"
        Me.PB_Poubelle.Size = New System.Drawing.Size(41, 50)
        Me.PB_Poubelle.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PB_Poubelle.Visible = False
        '
        'PB_NouvelleNote
        '
        Me.PB_NouvelleNote.Image = CType(resources.GetObject("PB_NouvelleNote.Image"), System.Drawing.Image)
        Me.PB_NouvelleNote.Location = New System.Drawing.Point(338, 26)
        Me.PB_NouvelleNote.Name = "PB_NouvelleNote"
        Me.PB_NouvelleNote.Size = New System.Drawing.Size(54, 62)
        Me.PB_NouvelleNote.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PB_NouvelleNote.Visible = False
        '
        'Form1
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(192.0!, 192.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Dpi
        Me.AutoScroll = True
        Me.BackColor = System.Drawing.Color.DodgerBlue
        Me.ClientSize = New System.Drawing.Size(480, 536)
        Me.Controls.Add(Me.PB_NouvelleNote)
        Me.Controls.Add(Me.PB_Poubelle)
        Me.Controls.Add(Me.PB_EcritureNote)
        Me.Controls.Add(Me.ListeNotes)
        Me.Controls.Add(Me.PB_FondBlocNote)
        Me.Controls.Add(Me.PB_Agenda)
        Me.Controls.Add(Me.PictureBox12)
        Me.Controls.Add(Me.PB_Notes)
        Me.Controls.Add(Me.calendrier)
        Me.Controls.Add(Me.BoutonRouge)
        Me.Controls.Add(Me.BoutonNoir)
        Me.Controls.Add(Me.BoutonVert)
        Me.Controls.Add(Me.BoutonBleu)
        Me.Controls.Add(Me.PBox_Pot_Couleur)
        Me.Controls.Add(Me.PictureBox7)
        Me.Controls.Add(Me.PictureBox11)
        Me.Controls.Add(Me.PictureBox10)
        Me.Controls.Add(Me.PictureBox8)
        Me.Controls.Add(Me.PictureBox9)
        Me.Controls.Add(Me.PictureBox6)
        Me.Controls.Add(Me.PictureBox4)
        Me.Controls.Add(Me.PictureBox5)
        Me.Controls.Add(Me.PictureBox3)
        Me.Controls.Add(Me.PictureBox2)
        Me.Controls.Add(Me.PictureBox1)
        Me.Controls.Add(Me.PB_Calendrier)
        Me.Controls.Add(Me.Button5)
        Me.Controls.Add(Me.Button4)
        Me.Controls.Add(Me.Button3)
        Me.Controls.Add(Me.Button2)
        Me.Controls.Add(Me.PictureBoxFond)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.Location = New System.Drawing.Point(0, 52)
        Me.Menu = Me.mainMenu1
        Me.Name = "Form1"
        Me.Text = "Agenda Pocket"
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents AgendaDataSet As PocketAgenda.AgendaDataSet
    Friend WithEvents EmploiDuTempsBindingSource As System.Windows.Forms.BindingSource
    Friend WithEvents EmploiDuTempsTableAdapter As PocketAgenda.AgendaDataSetTableAdapters.EmploiDuTempsTableAdapter
    Friend WithEvents calendrier As System.Windows.Forms.MonthCalendar
    Friend WithEvents MenuItem1 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem2 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuContextuel As System.Windows.Forms.ContextMenu
    Friend WithEvents MenuItem3 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem4 As System.Windows.Forms.MenuItem
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox2 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox3 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox4 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox5 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox6 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox7 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox8 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox9 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox10 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox11 As System.Windows.Forms.PictureBox
    Friend WithEvents MenuItem5 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem6 As System.Windows.Forms.MenuItem
    Friend WithEvents Button2 As System.Windows.Forms.Button
    Friend WithEvents Button3 As System.Windows.Forms.Button
    Friend WithEvents Button4 As System.Windows.Forms.Button
    Friend WithEvents Button5 As System.Windows.Forms.Button
    Friend WithEvents ListeFondSaisie As System.Windows.Forms.ImageList
    Friend WithEvents ListeFondJour As System.Windows.Forms.ImageList
    Friend WithEvents ListeCouleur As System.Windows.Forms.ImageList
    Friend WithEvents PictureBoxFond As System.Windows.Forms.PictureBox
    Friend WithEvents PBox_Pot_Couleur As System.Windows.Forms.PictureBox
    Friend WithEvents BoutonBleu As System.Windows.Forms.PictureBox
    Friend WithEvents BoutonVert As System.Windows.Forms.PictureBox
    Friend WithEvents BoutonNoir As System.Windows.Forms.PictureBox
    Friend WithEvents BoutonRouge As System.Windows.Forms.PictureBox
    Friend WithEvents PB_Calendrier As System.Windows.Forms.PictureBox
    Friend WithEvents BoutonCalendrier As System.Windows.Forms.ImageList
    Friend WithEvents PictureBox12 As System.Windows.Forms.PictureBox
    Friend WithEvents PB_Notes As System.Windows.Forms.PictureBox
    Friend WithEvents PB_FondBlocNote As System.Windows.Forms.PictureBox
    Friend WithEvents ListeDesNotes As System.Windows.Forms.ImageList
    Friend WithEvents ListeNotes As System.Windows.Forms.ListView
    Friend WithEvents PB_EcritureNote As System.Windows.Forms.PictureBox
    Friend WithEvents PB_Agenda As System.Windows.Forms.PictureBox
    Friend WithEvents ListeFondNote As System.Windows.Forms.ImageList
    Friend WithEvents PB_Poubelle As System.Windows.Forms.PictureBox
    Friend WithEvents PB_NouvelleNote As System.Windows.Forms.PictureBox

End Class
