Imports System.Globalization
Imports System.IO
Imports System.Threading

<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' What every test shares: the French culture the program expects, a fresh project, the example
''' file, and the closing of the modal boxes (MsgBox, InputBox) that the program opens.
''' </summary>
Module Outils

    Public ReadOnly Racine As String = TrouverRacine()

    Private Function TrouverRacine() As String
        Dim dossier As String = AppDomain.CurrentDomain.BaseDirectory
        While Not File.Exists(Path.Combine(dossier, "data", "Exemple.txt"))
            dossier = Path.GetDirectoryName(dossier.TrimEnd(Path.DirectorySeparatorChar))
        End While
        Return dossier
    End Function

    Public Sub Preparer()
        Thread.CurrentThread.CurrentCulture = New CultureInfo("fr-FR")
        Mise_a_zero_generale()
        ' Mise_a_zero_generale keeps the seismic zone; every test starts outside it.
        sism = 0
    End Sub

    ''' <summary>
    ''' Reads a project file as Fichier > Ouvrir does, and gives back Donnee_OK.
    ''' </summary>
    Public Function Ouvrir(ByVal fichier As String) As Boolean
        Dim lecture_normale As Boolean
        l_strFileName = fichier
        AvecBoites(Sub() Lecture_fichier(lecture_normale))
        Return lecture_normale
    End Function

    ''' <summary>
    ''' Writes the project as Fichier > Enregistrer sous does, and gives back its lines.
    ''' </summary>
    Public Function Enregistrer(ByVal fichier As String) As String()
        l_strFileName = fichier
        Assert.Empty(AvecBoites(Sub() Ecriture_Fichier()))
        Return IO.File.ReadAllLines(fichier)
    End Function

    Public Function OuvrirExemple() As Boolean
        Return Ouvrir(Path.Combine(Racine, "data", "Exemple.txt"))
    End Function

    ''' <summary>
    ''' Two pile types (2 rows of 1 pile, 3 layers; 1 row of 2 raked piles, 2 layers), 3 ties and
    ''' imposed bars.
    ''' </summary>
    Public Function OuvrirDeuxTypes() As Boolean
        Return Ouvrir(Path.Combine(Racine, "tests", "Pieux.Tests", "DeuxTypes.txt"))
    End Function

    ''' <summary>
    ''' Exécution from the menu of a new main window, as the program runs it; the "Calcul terminée"
    ''' box is answered, and the results must come out enabled.
    ''' </summary>
    Public Function Executer() As frmPieux
        Dim fenetre As New frmPieux()
        ' As frmPieux_Load leaves it, results stay disabled until a calculation succeeds.
        fenetre.mnuResultats.Enabled = False
        Dim boites = AvecBoites(Sub() fenetre.mnuExecution.PerformClick())
        Assert.True(fenetre.mnuResultats.Enabled, String.Join(vbLf, boites))
        Return fenetre
    End Function

    ''' <summary>
    ''' Runs the action; each modal box it opens is answered with its accept button (OK, Yes) or
    ''' closed, or closed whatever its buttons when annuler is set, and the texts it showed are
    ''' given back.
    ''' </summary>
    Public Function AvecBoites(ByVal action As Action, Optional ByVal annuler As Boolean = False) As List(Of String)
        Dim textes As New List(Of String)
        Dim minuterie As New System.Windows.Forms.Timer With {.Interval = 50}
        AddHandler minuterie.Tick,
            Sub()
                For Each f As Form In New List(Of Form)(Application.OpenForms.Cast(Of Form))
                    If f.Modal AndAlso f.Visible Then
                        ' Mono's message box draws its text itself and keeps it in this field.
                        Dim message = f.GetType().GetField("msgbox_text", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance)
                        textes.Add(TexteDe(f) & If(message Is Nothing, "", vbLf & CStr(message.GetValue(f))))
                        If f.AcceptButton IsNot Nothing And Not annuler Then
                            f.AcceptButton.PerformClick()
                        Else
                            f.Close()
                        End If
                    End If
                Next
            End Sub
        minuterie.Start()
        Try
            action()
        Finally
            minuterie.Stop()
            minuterie.Dispose()
        End Try
        Return textes
    End Function

    Private Function TexteDe(ByVal c As Control) As String
        Dim texte As String = c.Text
        For Each enfant As Control In c.Controls
            texte &= vbLf & TexteDe(enfant)
        Next
        Return texte
    End Function

End Module
