Public Class Form1

    Private Sub Button2_Click(ByVal sender As System.Object, _
                  ByVal e As System.EventArgs) Handles Button2.Click
        'Sortie de l application
        Me.Close()
    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, _
                  ByVal e As System.EventArgs) Handles Button1.Click
        Dim Chrono As New Stopwatch() 'objet Stopwatch
        Dim test As Boolean
        Dim y As Double 'variable du nombre à tester
        ' CDbl throws on text that is not a number in the current culture, so such text is
        ' answered with a message and not tested.
        If Not IsNumeric(TextBox1.Text) Then
            Label1.Text = "Entrez un nombre à tester."
            Exit Sub
        End If
        y = CDbl(TextBox1.Text) 'recuparation de la valeure du nombre
        'comptage du temps d execution a partir de ce point
        Chrono.Start()
        'execution de la fonction isNP
        test = isNP(y)
        'le comptage s'arrete a ce point
        Chrono.Stop()
        'affichage du resultat en fonction du resultat de la fonction
        If test = True Then
            Label1.Text = "Le nombre : " & y.ToString & " est premier." _
                    & System.Environment.NewLine & "Temps : " & Chrono.Elapsed.TotalMilliseconds & " millisecondes"
        Else
            Label1.Text = "Le nombre : " & y.ToString & " n'est pas premier." _
                    & System.Environment.NewLine & "Temps : " & Chrono.Elapsed.TotalMilliseconds & " millisecondes"
        End If

    End Sub
End Class

Module Module1

    Public Function isNP(ByVal Nb As Double) As Boolean
        'fonction principale - utilise l'algo de CribleEratostheneAmelioreJusquaUneLimite
        'les nombres inferieurs a 2 et ceux qui ne sont pas entiers ne sont pas premiers
        If Nb < 2 Or Nb <> Int(Nb) Then
            Return False
        End If
        'racine de Nb (calculee avant le dernier test)
        Dim l As Integer
        'l'index maximum sera déterminé par la taille de VctNb
        Dim indexVctNb As Integer = 0
        'index du dernier facteur du bassin (13) dans VctNb
        Dim IndexBassin As Integer = 5
        'le bassin utilisé sera 2*3*5*7*11*13
        Dim Bassin As Integer = (2 * 3 * 5 * 7 * 11 * 13)
        Dim BassinPlusUn As Integer = Bassin + 1
        'definition d'une variable au cas ou ce ne sont pas des entiers
        Dim LimiteExterne As Integer
        ' Slot i of CribleNon stands for the odd number 2i+3. 14014 slots reach 30031.
        LimiteExterne = (BassinPlusUn - 3) \ 2
        Dim CribleNon() As Boolean 'dimensionnement du crible
        ReDim CribleNon(LimiteExterne)

        'Cribe
        Dim LimiteInterne As Integer
        ' sqrt(30031) is about 173.3, giving 85, so the last sieving prime is 173.
        LimiteInterne = CInt((BassinPlusUn ^ 0.5) - 3) \ 2

        For i = 0 To LimiteInterne
            If CribleNon(i) Then
                'si déjà rayé pas besoin de ré-cribler
            Else
                Dim premier As Integer = 2 * i + 3
                ' Crossing off starts at the slot of premier squared, because smaller multiples
                ' were already crossed off by smaller primes.
                For j = CInt(premier ^ 2 - 3) \ 2 To LimiteExterne Step premier
                    CribleNon(j) = True
                Next
            End If
        Next

        'Création du vecteur à la "mode C"(les indices se terminent à VctNb+1)
        Dim VctNb() As Integer
        ReDim VctNb(0 To (LimiteExterne + 1))

        ' 2 sits at index 0, so 2,3,5,7,11,13 fill indices 0 to 5, which matches IndexBassin.
        VctNb(0) = 2
        For i = 0 To LimiteExterne
            If CribleNon(i) = False Then
                indexVctNb += 1
                VctNb(indexVctNb) = 2 * i + 3
            End If
        Next
        'test si Nb < Bassin franchement on voit pas l'intérêt de faire des modulos quand le nombre en question est dans la liste, en revanche z'avez qu'a essayer
        'sortie rapide donc
        If Nb <= Bassin Then
            'on cherche dans VctNb
            For i = 0 To indexVctNb
                ' An Nb up to Bassin that is missing from the list is composite and gets caught by
                ' the modulo loop.
                If Nb = VctNb(i) Then
                    'c'est un nombre premier
                    Return True
                End If
            Next
        End If

        'recherche de modulo dans VctNb
        For i = 0 To indexVctNb
            'Si le modulo == 0 alors ce n'est pas un nombre premier
            If Nb = VctNb(i) * Int(Nb / VctNb(i)) Then
                'stop on a trouve un facteur de Nb donc ce n'est pas premier
                Return False
            End If
        Next
        'on a traverse la totalite de VctNb sans trouver de facteur
        'il reste donc a tester tous les nombres premiers jusqu'a la racines de Nb

        'declaration d'un vecteur de travail pouvant recevoir les 5760 restes premiers avec le bassin
        Dim vctNbP() As Integer
        ReDim vctNbP(5760)
        'remplissage de vctNbp du tableau

        Dim i2 As Integer = 0

        For i = IndexBassin + 1 To indexVctNb
            ' i2 is raised before each store, so vctNbP(0) stays 0 and the filled entries run from
            ' 1 to i2.
            i2 += 1
            vctNbP(i2) = VctNb(i)
        Next
        For i = IndexBassin + 1 To indexVctNb
            'verification que l'on depasse pas le bassin
            If (VctNb(i) * VctNb(i)) > BassinPlusUn Then
                ' VctNb is ascending, so once a square passes the limit every later product does
                ' too.
                Exit For
            End If
            For j = i To indexVctNb
                'verification que l'on depasse pas le bassin
                ' BassinPlusUn itself (59 * 509) stands for the residue 1.
                If VctNb(i) * VctNb(j) > BassinPlusUn Then
                    ' j only grows, so the products only grow after this point.
                    Exit For
                End If
                i2 += 1
                vctNbP(i2) = VctNb(i) * VctNb(j)
                ' Products of three primes from 17 on; four of them pass the bassin (17^4 = 83521).
                For k = j To indexVctNb
                    If VctNb(i) * VctNb(j) * VctNb(k) > BassinPlusUn Then
                        Exit For
                    End If
                    i2 += 1
                    vctNbP(i2) = VctNb(i) * VctNb(j) * VctNb(k)
                Next
            Next
        Next
        'Maintenant on détermine l'ensemble des valeures de Nb possible par vctNbP(i) + multiple du bassin
        'recherche de  la racine de Nb
        l = System.Math.Sqrt(Nb)
        ' l is sqrt(Nb) rounded to Integer. For the default 999999999989, l = 1000000, so i takes
        ' 34 values from 0 to 990990.
        For i = 0 To l Step Bassin
            For j = 1 To i2
                ' Int(Nb / d) * d = Nb is the divisibility test done in Double, so it stays exact
                ' only while Nb is below 2^53.
                If Nb = (i + vctNbP(j)) * Int(Nb / (i + vctNbP(j))) Then
                    Return False
                End If
            Next
        Next
        Return True
    End Function

End Module
