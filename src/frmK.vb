''' <summary>
''' Form that reads four numeric inputs, computes a coefficient K from them and shows it in a label.
''' A button click runs Lecture, which parses the text boxes and clears a flag on failure, and only
''' then runs Calcul_K, which picks a formula by R and writes the formatted result. Each text box
''' selects its contents on entry and sends its keypresses to the shared Gestion_Keypress.
''' </summary>
Public Class frmK

    Private Sub BtnCalcul_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnCalcul.Click
        Dim Em, R, alfa, mu, K As Double
        Dim DonneeOK As Boolean
        ' The flag must start True because Lecture only ever sets it to False.
        DonneeOK = True
        Call Lecture(Em, R, alfa, mu, DonneeOK)
        If DonneeOK Then
            ' The result reaches the user through lblK, which Calcul_K sets itself; the local K is
            ' not read afterwards.
            Call Calcul_K(Em, K, R, alfa, mu)
        End If
    End Sub

    Private Sub Lecture(ByRef Em As Double, ByRef R As Double, _
                        ByRef alfa As Double, ByRef mu As Double, _
                        ByRef donnee_OK As Boolean)
        ' Parsing stops at the first bad box, so earlier ByRef values may already be set, but they
        ' are discarded because the flag is False.
        Try
            Em = CDbl(TextE.Text)
            R = CDbl(TextR.Text)
            alfa = CDbl(Textalfa.Text)
            mu = CDbl(Textmu.Text)
        Catch ex As Exception
            MsgBox("Mauvaise entrée de donnée" & vbCrLf & ex.Message, MsgBoxStyle.Exclamation, Text)
            donnee_OK = False
        End Try
    End Sub
    Private Sub Calcul_K(ByVal Em As Double, ByRef K As Double, ByVal R As Double, _
                        ByVal alfa As Double, ByVal mu As Double)
        Dim s As String
        Dim Br, Epsilon As Double
        Br = 0.3
        ' coefficient effet d'échelle
        Epsilon = R
        ' For example, R = 0.5 takes the first branch and R = 0.2 the second.
        If Epsilon >= Br Then
            K = (1 + mu) / (3 * Em) * Br * (2.65 * R / Br) ^ alfa + alfa * R / (3 * Em)
            ' The line above yields twice the compliance 1/k; the modulus is k times the diameter
            ' 2R, on the same scale as below: with mu = 1/3 both give the same K at R = 0.3 m.
            K = 2 / K * 2 * R
        Else
            ' This branch ignores R and mu; with alfa = 0 it gives 12·Em/(4/3) = 9·Em.
            K = 12 * Em / (4 / 3 * 2.65 ^ alfa + alfa)
        End If
        ' Two decimals are kept, so Em = 10 with alfa = 0 shows "90.00".
        s = Format(K, "###0.00")
        lblK.Text = s
    End Sub
    Private Sub frmK_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        ' The label is cleared at load so it stays empty until the first successful calculation.
        lblK.Text = ""
    End Sub

    Private Sub TextE_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles TextE.Enter
        'Selectionner le contenu de la TexteBox
        With TextE
            ' Selecting the whole text on entry lets typing replace the old value; the other three
            ' boxes use the same pattern.
            .SelectionStart = 0
            .SelectionLength = .Text.Length
        End With
    End Sub
    Private Sub Texte_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TextE.KeyPress
        ' All four boxes pass the same True argument to Gestion_Keypress.
        Gestion_Keypress(e, TextE, True)
    End Sub
    Private Sub TextR_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles TextR.Enter
        'Selectionner le contenu de la TexteBox
        With TextR
            .SelectionStart = 0
            .SelectionLength = .Text.Length
        End With
    End Sub
    Private Sub Textr_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TextR.KeyPress
        Gestion_Keypress(e, TextR, True)
    End Sub
    Private Sub Textalfa_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles Textalfa.Enter
        'Selectionner le contenu de la TexteBox
        With Textalfa
            .SelectionStart = 0
            .SelectionLength = .Text.Length
        End With
    End Sub
    Private Sub Textalfa_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Textalfa.KeyPress
        Gestion_Keypress(e, Textalfa, True)
    End Sub

    Private Sub Textmu_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles Textmu.Enter
        'Selectionner le contenu de la TexteBox
        With Textmu
            .SelectionStart = 0
            .SelectionLength = .Text.Length
        End With
    End Sub
    Private Sub Textmu_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Textmu.KeyPress
        Gestion_Keypress(e, Textmu, True)
    End Sub
End Class
