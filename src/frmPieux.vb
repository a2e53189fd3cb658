' Main MDI window of a reinforced-concrete pile design program, tying its menus to shared project
' data and calculations. On load it stops if another process with the same name is running, clears
' the project with Mise_a_zero_generale, disables the results menu and shows a modal splash. Menu
' handlers open the input windows, read and write project text files through Lecture_Fichier and
' Ecriture_Fichier using the shared l_strFileName, and run the calculation. Save, save-as and
' execution first pass through Verification. The results menu is enabled only after a calculation
' reports success, and new, open or a failed run disable it again.
Option Explicit On
Option Strict On

Imports System.ComponentModel
Public Class frmPieux

    ''' <summary>
    ''' Last answer to the quit question, shared by the Exit menu and the Closing handler; it starts
    ''' at 0, so the first close always asks.
    ''' </summary>
    Dim reponse As Integer
    ''' <summary>
    ''' When reponse already holds vbYes the question is skipped; otherwise the user is asked, and
    ''' the End statement stops the whole process at once, so other open windows get no chance to
    ''' cancel.
    ''' </summary>
    Private Sub frmdon_closed(ByVal sender As Object, ByVal e As CancelEventArgs) Handles Me.Closing

        If reponse = vbYes Then
            e.Cancel = False
            End
        Else

            reponse = MsgBox("Voulez-vous quitter l'application ?", MsgBoxStyle.Question Or MsgBoxStyle.YesNo, Me.Text)
            If reponse = vbYes Then
                e.Cancel = False
                End
            Else
                ' Answering No keeps the window open; reponse now holds vbNo, so the next close
                ' attempt asks again.
                e.Cancel = True
            End If
        End If
    End Sub
    Private Sub frmPieux_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load


        ' Counts every process whose name matches this executable's name, so a second copy finds a
        ' count of 2 and exits before any project data is reset.
        If System.Diagnostics.Process.GetProcessesByName(Diagnostics.Process.GetCurrentProcess.ProcessName).Length > 1 Then
            MsgBox("Application déjà lancée !", MsgBoxStyle.OkOnly)
            End
        End If

        ' Results stay unavailable until mnuExecution_Click reports a successful calculation.
        mnuResultats.Enabled = False
        Mise_a_zero_generale()

        ' Affiche la fenètre du splash
        Dim frmSplash1 As New frmSplash
        ' ShowDialog blocks until the splash is closed, so Load finishes only after that.
        frmSplash1.ShowDialog()
    End Sub
#Region "Menu"

    ''' <summary>
    ''' Print document handed to the preview dialog in PrintSetupToolStripMenuItem_Click.
    ''' </summary>
    Private WithEvents pdoc As New Printing.PrintDocument
    ''' <summary>
    ''' Cuts a full path down to the file name in place through ByRef: after trimming, it keeps the
    ''' characters to the right of the last backslash. Example: "C:\data\Exemple 1.txt" has length
    ''' 21 and its last backslash is at 8, so Right(21 - 8 = 13) gives "Exemple 1.txt". With no
    ''' backslash InStrRev returns 0 and the whole string is kept.
    ''' </summary>
    Private Sub Lecture_chaine(ByRef toto As String)
        ' Vérification de la chaine de caractère pour 
        ' retirer le nom complet du fichier
        Try
            toto = Trim(toto)
            Dim Lng As Integer = Len(toto)                          '           
            Dim Pos As Integer = InStrRev(toto, "\")                ' Je cherche le dernier \
            Lng = Lng - Pos
            toto = Microsoft.VisualBasic.Right(toto, Lng)           ' et je prends la droite
        Catch ex As Exception
            Dim Erreur As String = _
            "Le fichier n'a pas pu être lu" & vbCrLf & "Merci de vérifier si le nom de fichier est correct, " & vbCrLf & vbCrLf & "Exception: " & ex.Message
            MsgBox(Erreur, MsgBoxStyle.Exclamation Or MsgBoxStyle.OkOnly, Me.Text)
            Exit Sub
        End Try
    End Sub
    ''' <summary>
    ''' Only ever sets donnee_OK to False, so callers must set it to True first. When Encastre is
    ''' set no check runs. Otherwise pile types 1 to Ty are scanned, and the first one with ipp
    ''' equal to 1 is reported and stops the scan. With Ty below 1 the loop does not run and the
    ''' data passes.
    ''' </summary>
    Private Sub Verification(ByRef donnee_OK As Boolean)

        Dim inom As Integer
        Dim str, ligne As String


        'test si semelle encastré
        If Encastre Then Exit Sub

        'Vérification si semelle non hypostatique
        For inom = 1 To Ty
            If ipp(inom) = 1 Then
                ' "##" prints the number without padding, for example type 3 becomes "3".
                str = Format(inom, "##")
                ligne = "Le pieux de type n°" & str & " est hypostatique." & vbCrLf & "Modifiez sa modélisation."
                MsgBox(ligne, MsgBoxStyle.Critical Or MsgBoxStyle.OkOnly, Me.Text)
                donnee_OK = False
                Exit Sub
            End If
        Next inom


    End Sub
    ''' <summary>
    ''' InputBox takes the prompt first and the title second, so titre is shown as the prompt and
    ''' message as the window title. Cancel returns an empty string, which leaves nomAffaire empty,
    ''' and Save then refuses to write.
    ''' </summary>
    Private Sub NewToolStripMenuItem_Click(ByVal sender As Object, ByVal e As EventArgs) Handles NewToolStripMenuItem.Click

        Dim titre, message, defaut As String

        'Donner le titre de l'affaire
        titre = "Validez le nom de l'affaire"
        message = "Pieux béton armé"
        defaut = "Exemple 1"
        nomAffaire = InputBox(titre, message, defaut)

        'Donner le nom du projeteur
        titre = "Indiquez le nom du projeteur"
        defaut = "Bael 99"
        ingenieur = InputBox(titre, message, defaut)

        Mise_a_zero_generale()
        mnuResultats.Enabled = False

    End Sub
    ''' <summary>
    ''' Only an OK result with a non-empty file name changes anything; cancelling leaves the current
    ''' project and window title untouched.
    ''' </summary>
    Private Sub OpenToolStripMenuItem_Click(ByVal sender As Object, ByVal e As EventArgs) Handles OpenToolStripMenuItem.Click

        Dim toto As String

        ' Choix du fichier à Ouvrir
        With OpenFileDialog1
            .Title = "Ouvrir le projet"

            ' The start folder is "data" beside the parent of the current working directory, not
            ' beside the executable, so it moves if the working directory changes.
            .InitialDirectory = _
            System.IO.Directory.GetParent(System.IO.Directory.GetCurrentDirectory).ToString & "\data"

            .Filter = "Fichiers textes (*.txt)|*.txt|Tous les fichiers (*.*)|*.*"
            .FilterIndex = 1
            .RestoreDirectory = True
        End With
        Dim choix As DialogResult = OpenFileDialog1.ShowDialog()

        Dim lecture_normale As Boolean
        ' Resets before reading so nothing from the previous project mixes in. A failed read
        ' resets again to drop partial data. A cancelled dialog keeps the project as it is.
        If choix = DialogResult.OK And OpenFileDialog1.FileName <> "" Then
            'remise à zéro
            Mise_a_zero_generale()

            ' Lecture du fichier choisi
            l_strFileName = OpenFileDialog1.FileName

            ' Affichage du non du fichier
            toto = l_strFileName
            ' Lecture_chaine edits toto in place, so the title shows only the file name, not the
            ' full path.
            Lecture_chaine(toto)
            Me.Text = "Pieu : [ " & toto & " ]"

            ' Lecture_Fichier reports success through the ByRef flag, which starts False.
            Lecture_Fichier(lecture_normale)
            ' Freshly loaded data has not been calculated yet, so results stay disabled even after
            ' a good read.
            mnuResultats.Enabled = False
            If Not lecture_normale Then
                Mise_a_zero_generale()
            End If

        End If
    End Sub
    ''' <summary>
    ''' Verification must pass and nomAffaire must be non-empty before anything is written. The path
    ''' is built from the project name alone: with a working directory of C:\App\bin and nomAffaire
    ''' "Exemple 1" it becomes C:\App\data\Exemple 1.txt, so projects with the same name share one
    ''' file.
    ''' </summary>
    Private Sub SaveToolStripMenuItem_Click(ByVal sender As Object, ByVal e As EventArgs) Handles SaveToolStripMenuItem.Click

        'Vérification avant enregistrement 
        Dim Donnee_OK As Boolean = True
        Dim message As String
        Verification(Donnee_OK)
        If Not Donnee_OK Then Exit Sub

        'Vérification que le nom de l'affaire a été renseigné sinon pas d'enregistrement possible
        If nomAffaire = "" Then
            message = "Le nom de l'affaire n'a pas été renseigné." & vbCrLf & "Aucune sauvegarde possible."
            MsgBox(message, MsgBoxStyle.Critical Or MsgBoxStyle.OkOnly, Me.Text)
            Exit Sub
        End If

        'Si c'est le cas, l'enregistrement se fait dans le répertoire de l'application
        l_strFileName = System.IO.Directory.GetParent(System.IO.Directory.GetCurrentDirectory).ToString & "\data\" & nomAffaire & ".txt"
        Ecriture_Fichier()

        'Affichage du répertoireet du nom de l'affaire
        message = "Fichier enregistré dans le répertoire :" & vbCrLf & System.IO.Directory.GetParent(System.IO.Directory.GetCurrentDirectory).ToString _
            & "\data" & vbCrLf & "sous le nom  " & nomAffaire & ".txt"
        MsgBox(message, MsgBoxStyle.Information Or MsgBoxStyle.OkOnly, Me.Text)

    End Sub
    ''' <summary>
    ''' Runs the same Verification as Save but does not require nomAffaire, because the user picks
    ''' the path in the dialog.
    ''' </summary>
    Private Sub SaveAsToolStripMenuItem_Click(ByVal sender As Object, ByVal e As EventArgs) Handles SaveAsToolStripMenuItem.Click

        'Vérification avant enregistrement 
        Dim Donnee_OK As Boolean = True
        Verification(Donnee_OK)
        If Not Donnee_OK Then Exit Sub

        With SaveFileDialog1
            .Title = "Enregistrer le projet sous ..."

            .InitialDirectory = _
            System.IO.Directory.GetParent(System.IO.Directory.GetCurrentDirectory).ToString & "\data"

            .Filter = "Fichiers textes (*.txt)|*.txt|Tous les fichiers (*.*)|*.*"
            .FilterIndex = 1
            .RestoreDirectory = True
        End With

        ' A cancelled dialog writes nothing.
        If SaveFileDialog1.ShowDialog() = DialogResult.OK And SaveFileDialog1.FileName <> "" Then

            ' l_strFileName is replaced only after OK, so a later Save builds its own path again
            ' from nomAffaire.
            l_strFileName = SaveFileDialog1.FileName
            Ecriture_Fichier()

        End If

    End Sub
    ''' <summary>
    ''' Opens a print preview of pdoc instead of a setup dialog; any exception while showing it is
    ''' reported as a missing printer.
    ''' </summary>
    Private Sub PrintSetupToolStripMenuItem_Click(ByVal sender As Object, ByVal e As EventArgs) Handles PrintSetupToolStripMenuItem.Click

        Dim boite_preview As New PrintPreviewDialog()

        Try
            boite_preview.Document = pdoc
            boite_preview.ShowDialog()
        Catch ex As Exception
            MessageBox.Show("Pas d'imprimante connectée !", Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
        ' Disposal runs after the Try, whether the preview worked or failed.
        boite_preview.Dispose()

    End Sub
    Private Sub ExitToolStripMenuItem_Click(ByVal sender As Object, ByVal e As EventArgs) Handles ExitToolStripMenuItem.Click
        ' Stores the answer in the shared reponse; Yes ends the process at once and No does
        ' nothing.
        reponse = MsgBox("Voulez-vous quitter l'application ?", MsgBoxStyle.Question Or MsgBoxStyle.YesNo, "Poteau béton armé")
        If reponse = vbYes Then End


    End Sub
    ''' <summary>
    ''' Forms given MdiParent = Me open inside the main window; beton, acier, sols and charges open
    ''' as separate windows, and geometry is modal.
    ''' </summary>
    Private Sub mnuHypoCalcul_Click(ByVal sender As Object, ByVal e As EventArgs) Handles mnuHypoCalcul.Click

        Dim HypoCalcul As New frmHypoCalcul()
        HypoCalcul.MdiParent = Me
        HypoCalcul.Show()

    End Sub
    Private Sub mnuSeisme_Click(ByVal sender As Object, ByVal e As EventArgs) Handles mnuSeisme.Click

        'Editer les paramètres généraux du pieu
        Dim seisme As New frmSeisme()
        seisme.MdiParent = Me
        seisme.Show()


    End Sub
    ''' <summary>
    ''' The verification window needs at least one pile type, so it is blocked while Ty is below 1.
    ''' </summary>
    Private Sub mnuVérification_Click(ByVal sender As Object, ByVal e As EventArgs) Handles mnuVérification.Click

        'Test si la géométrie de la semelle est definie
        If Ty < 1 Then
            Dim titre As String
            titre = "Vous devez d'abord renseigner la géométrie de la semelle"
            MsgBox(titre, MsgBoxStyle.Information Or MsgBoxStyle.OkOnly, Me.Text)
            Exit Sub
        End If
        Dim verif As New frmVerif()
        verif.MdiParent = Me
        verif.Show()


    End Sub
    Private Sub mnuBeton_Click(ByVal sender As Object, ByVal e As EventArgs) Handles mnuBeton.Click

        'Editer les paramètres du béton
        Dim Beton_edt As New frmBeton()
        Beton_edt.Show()

    End Sub
    Private Sub mnuAcier_Click(ByVal sender As Object, ByVal e As EventArgs) Handles mnuAcier.Click

        'Editer les paramètres de l'acier
        Dim Acier_edt As New frmAcier()
        Acier_edt.Show()

    End Sub
    Private Sub mnuGeometrie_Click(ByVal sender As Object, ByVal e As EventArgs) Handles mnuGeometrie.Click

        'Editer les paramètres généraux de l'pieu
        Dim Pieux As New frmSemelle()
        ' ShowDialog blocks the main window until the geometry form is closed.
        Pieux.ShowDialog()

    End Sub
    Private Sub TirantsToolStripMenuItem_Click(ByVal sender As Object, ByVal e As EventArgs) Handles TirantsToolStripMenuItem.Click

        Dim tiran = New frmTirant()
        tiran.MdiParent = Me
        tiran.Show()

    End Sub
    Private Sub mnuSols_Click(ByVal sender As Object, ByVal e As EventArgs) Handles mnuSols.Click

        'Editer les caractéristiques des sols
        Dim sol = New frmSols()
        sol.Show()

    End Sub
    Private Sub mnuCharges_Click(ByVal sender As Object, ByVal e As EventArgs) Handles mnuCharges.Click

        'Menu des charges
        Dim menucharge = New frmCharges()
        menucharge.Show()

    End Sub
    ''' <summary>
    ''' Donnee_OK is reused: Verification may clear it before any calculation, and
    ''' Calcul_Ferraillage may clear it afterwards.
    ''' </summary>
    Private Sub mnuExecution_Click(ByVal sender As Object, ByVal e As EventArgs) Handles mnuExecution.Click

        'Vérification avant execution 
        Dim Donnee_OK As Boolean = True
        Verification(Donnee_OK)
        If Not Donnee_OK Then Exit Sub

        Try
            'Execution des calculs
            Calcul_Pieux()

            ' Reinforcement and the plan are produced only when phiALproj(1, 1) exceeds 0.001;
            ' otherwise Donnee_OK keeps its True value from Verification and the run still counts
            ' as a success.
            If phiALproj(1, 1) > 0.001 Then
                Calcul_Ferraillage(Donnee_OK)
                mnuPlan.Enabled = True
            Else
                mnuPlan.Enabled = False
            End If

            ' When Calcul_Ferraillage clears the flag, no message is shown and the results menu
            ' keeps its previous state; only an exception disables it.
            If Donnee_OK Then
                MsgBox("Calcul terminée  !!!", MsgBoxStyle.Information Or MsgBoxStyle.OkOnly, "Module calcul")
                mnuResultats.Enabled = True
            End If
        Catch ex As Exception
            MsgBox("Erreur inattendue  !!!" & vbCrLf & ex.Message, MsgBoxStyle.Critical Or MsgBoxStyle.OkOnly, "Module calcul")
            mnuResultats.Enabled = False
        End Try
    End Sub
    Private Sub mnuNoteDeCalcul_Click(ByVal sender As Object, ByVal e As EventArgs) Handles mnuNoteDeCalcul.Click

        Note_de_calcul()

    End Sub
    Private Sub mnuPlan_Click(ByVal sender As Object, ByVal e As EventArgs) Handles mnuPlan.Click

        'Generation du Plan
        Dim dessin As New frmDessin()
        dessin.MdiParent = Me
        dessin.Show()

    End Sub
    Private Sub mnuCourbesMoment_Click(ByVal sender As Object, ByVal e As EventArgs) Handles mnuCourbesMoment.Click

        'Affichage des Courbes des Moment
        Affichage_Courbe = 1
        Dim courbe As New frmCourbe()
        courbe.MdiParent = Me
        courbe.Show()

    End Sub
    Private Sub CourbesDesEffortsTranchantToolStripMenuItem_Click(ByVal sender As Object, ByVal e As EventArgs) Handles mnuTranchant.Click

        'Affichage des Courbes des efforts tranchants
        Affichage_Courbe = 2
        Dim courbe As New frmCourbe()
        courbe.MdiParent = Me
        courbe.Show()

    End Sub
    Private Sub mnuPl_Click(ByVal sender As Object, ByVal e As EventArgs) Handles mnuPl.Click

        'Affichage des Courbes des pressions limites
        Affichage_Courbe = 3
        Dim courbe As New frmCourbe()
        courbe.MdiParent = Me
        courbe.Show()

    End Sub
    Private Sub mnuRot_Click(ByVal sender As Object, ByVal e As EventArgs) Handles mnuRot.Click

        'Affichage des Courbes des rotations
        Affichage_Courbe = 4
        Dim courbe As New frmCourbe()
        courbe.MdiParent = Me
        courbe.Show()

    End Sub
    Private Sub mnuDeplac_Click(ByVal sender As Object, ByVal e As EventArgs) Handles mnuDeplac.Click

        'Affichage des Courbes des déplacements
        Affichage_Courbe = 5
        Dim courbe As New frmCourbe()
        courbe.MdiParent = Me
        courbe.Show()

    End Sub
    Private Sub mnuModuleK_Click(ByVal sender As Object, ByVal e As EventArgs) Handles mnuModuleK.Click

        Dim k As New frmK
        k.MdiParent = Me
        k.Show()

    End Sub
    Private Sub mnuCalculatriceWindows_Click(ByVal sender As Object, ByVal e As EventArgs) Handles mnuCalculatriceWindows.Click

        ' A failed launch, for example when the executable cannot be found, shows a message
        ' instead of raising an error.
        Dim affaire As String = "calc.exe"
        Dim message As String
        Try
            Dim startinfo As New System.Diagnostics.ProcessStartInfo(affaire)
            Diagnostics.Process.Start(startinfo)
            startinfo.WindowStyle = ProcessWindowStyle.Normal
        Catch ex As Exception
            message = "Problème d'accés à la calculatrice" & vbCrLf & vbCrLf & "Exception: " & ex.Message
            MsgBox(message, MsgBoxStyle.Exclamation Or MsgBoxStyle.OkOnly, "Pieux")
        End Try

    End Sub
    Private Sub mnuCalculetteBA_Click(ByVal sender As Object, ByVal e As EventArgs) Handles mnuCalculetteBA.Click

        ' The program name is relative, so it is found only where the process start call can
        ' resolve it.
        Dim affaire As String = "Section BA circulaire.exe"
        Dim message As String
        Try
            Dim startinfo As New System.Diagnostics.ProcessStartInfo(affaire)
            Diagnostics.Process.Start(startinfo)
            startinfo.WindowStyle = ProcessWindowStyle.Normal
        Catch ex As Exception
            message = "Problème d'accés à la calculatrice BA" & vbCrLf & vbCrLf & "Exception: " & ex.Message
            MsgBox(message, MsgBoxStyle.Exclamation Or MsgBoxStyle.OkOnly, "Pieux")
        End Try

    End Sub
    Private Sub mnuCombinaisonAciersHA_Click(ByVal sender As Object, ByVal e As EventArgs) Handles mnuCombinaisonAciersHA.Click

        Dim affaire As String = "excel.exe"
        Dim message As String

        Try
            Dim startinfo As New System.Diagnostics.ProcessStartInfo(affaire)
            startinfo.WindowStyle = ProcessWindowStyle.Normal
            ' The workbook is passed as a relative file name, so Excel opens it relative to its
            ' own working directory.
            startinfo.Arguments = "BA_combinaisons_de_sections_armatures_HA.xls"
            Diagnostics.Process.Start(startinfo)


        Catch ex As Exception
            message = "Problème d'accés au logiciel Excel" & vbCrLf & vbCrLf & "Exception: " & ex.Message
            MsgBox(message, MsgBoxStyle.Exclamation Or MsgBoxStyle.OkOnly, "Pieux")
        End Try

    End Sub
    Private Sub mnuAide_Click(ByVal sender As Object, ByVal e As EventArgs) Handles mnuAide.Click

        'Afficher de l'aide
        Try
            ' Opening a .doc through Process.Start relies on the shell's file association to
            ' choose the viewer.
            Dim affaire As String = "Aide_Pieux.doc"
            Dim startinfo As New System.Diagnostics.ProcessStartInfo(affaire)
            startinfo.WindowStyle = ProcessWindowStyle.Normal
            Diagnostics.Process.Start(startinfo)
        Catch ex As Exception
            Dim message As String = "Impossible d'afficher l'Aide" & vbCrLf & "Exception: " & ex.Message
            MsgBox(message, MsgBoxStyle.Exclamation Or MsgBoxStyle.OkOnly, Me.Text)
        End Try
    End Sub
    Private Sub mnuApropos_Click(ByVal sender As Object, ByVal e As EventArgs) Handles mnuApropos.Click

        ' Affiche le Splash à la demande
        Dim frmSplash1 As New frmSplash
        ' The same modal splash as at start-up, shown on demand.
        frmSplash1.ShowDialog()

    End Sub


#End Region

End Class
