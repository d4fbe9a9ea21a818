Imports PocketAgenda.AgendaDataSetTableAdapters

<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' Drives Form1 as a user does, each test on its own copy of Agenda.sdf.
''' </summary>
Module Utilisateur
    Public Sub NouvelleBase()
        Dim dossier As String = Path.Combine(Path.GetTempPath(), Path.GetRandomFileName())
        Directory.CreateDirectory(dossier)
        File.Copy(Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "Agenda.sdf"), Path.Combine(dossier, "Agenda.sdf"))
        AppDomain.CurrentDomain.SetData("DataDirectory", dossier)
    End Sub

    ''' <summary>
    ''' Stores rows in the database file before the window opens.
    ''' </summary>
    Public Sub Ecrit(ByVal ParamArray lignes() As Tuple(Of Date, String))
        Dim table As New AgendaDataSet.EmploiDuTempsDataTable()
        For Each l In lignes
            Dim ligne As AgendaDataSet.EmploiDuTempsRow = table.NewRow()
            ligne.jour = l.Item1
            ligne.ecriture = l.Item2
            ligne.longueur = l.Item2.Length
            table.Rows.Add(ligne)
        Next
        Call New EmploiDuTempsTableAdapter().Update(table)
    End Sub

    ''' <summary>
    ''' One stroke of that colour marker, from (30, 20) in a day or (20, 40) in a note, moving (10, 5).
    ''' </summary>
    Public Function Trait(ByVal marqueur As Integer) As String
        Return Chr(marqueur) & Chr(42) & Chr(52) & Chr(170) & Chr(165)
    End Function

    Public Function Ouvre() As Form1
        Dim f As New Form1()
        f.Show()
        Return f
    End Function

    ''' <summary>
    ''' What a new start of the program finds in the database file for that date.
    ''' </summary>
    Public Function LigneEnBase(ByVal jour As Date) As AgendaDataSet.EmploiDuTempsRow
        Dim table As New AgendaDataSet.EmploiDuTempsDataTable()
        Call New EmploiDuTempsTableAdapter().Fill(table)
        Return table.FindByjour(jour)
    End Function

    ''' <summary>
    ''' Raises a control's event as the window does, through its protected On... method.
    ''' </summary>
    Public Sub Declenche(ByVal controle As Control, ByVal evenement As String, ByVal args As EventArgs)
        controle.GetType().GetMethod("On" & evenement, BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(controle, {args})
    End Sub

    Public Sub Clique(ByVal controle As Control)
        Declenche(controle, "Click", EventArgs.Empty)
    End Sub

    ''' <summary>
    ''' A press at the first point, moves through the others and a release at the last.
    ''' </summary>
    Public Sub Trace(ByVal zone As PictureBox, ByVal ParamArray points() As Point)
        Declenche(zone, "MouseDown", New MouseEventArgs(MouseButtons.Left, 1, points(0).X, points(0).Y, 0))
        For Each p As Point In points.Skip(1)
            Declenche(zone, "MouseMove", New MouseEventArgs(MouseButtons.Left, 0, p.X, p.Y, 0))
        Next
        Declenche(zone, "MouseUp", New MouseEventArgs(MouseButtons.Left, 1, points.Last.X, points.Last.Y, 0))
    End Sub

    ''' <summary>
    ''' Opens the context menu on a day box. Its items are taken out for the time of the call, since
    ''' Mono's popup loop would wait for a real click; the Popup event runs as for a right click.
    ''' </summary>
    Public Sub MenuContextuelSur(ByVal f As Form1, ByVal boite As PictureBox)
        Dim items As MenuItem() = f.MenuContextuel.MenuItems.Cast(Of MenuItem)().ToArray()
        f.MenuContextuel.MenuItems.Clear()
        f.MenuContextuel.Show(boite, New Point(5, 5))
        f.MenuContextuel.MenuItems.AddRange(items)
    End Sub

    ''' <summary>
    ''' Clicks the button of that text in the next message box, as soon as it opens.
    ''' </summary>
    Public Sub RepondraAuMessage(ByVal bouton As String)
        Dim minuterie As New Timer() With {.Interval = 100}
        AddHandler minuterie.Tick,
            Sub()
                For Each boite As Form In Application.OpenForms.Cast(Of Form)().ToArray()
                    For Each b As Button In boite.Controls.OfType(Of Button)().Where(Function(c) c.Text = bouton).ToArray()
                        minuterie.Stop()
                        b.PerformClick()
                    Next
                Next
            End Sub
        minuterie.Start()
    End Sub

    ''' <summary>
    ''' How many pixels of that colour a control's image holds.
    ''' </summary>
    Public Function Pixels(ByVal boite As PictureBox, ByVal couleur As Color) As Integer
        Dim image As Bitmap = boite.Image
        Dim n As Integer = 0
        For x As Integer = 0 To image.Width - 1
            For y As Integer = 0 To image.Height - 1
                If image.GetPixel(x, y).ToArgb() = couleur.ToArgb() Then n += 1
            Next
        Next
        Return n
    End Function
End Module
