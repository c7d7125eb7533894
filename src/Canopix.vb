' Generates simulated hemispherical canopy photographs. For each pixel inside the inscribed circle
' it derives a view zenith angle and may tilt it by the ground slope. It then turns leaf area and
' the leaf-angle parameter into a gap probability and draws sky or vegetation at random. Change
' handlers keep the paired numeric controls in step and share the blocage flag, so a value they
' set themselves does not start the reverse conversion. Only ChgAngle sets eladp, which GenImage
' reads, and the three colour buttons' BackColor supply the output colours.
Option Compare Text

Public Class Canopix
    Dim n As Integer
    Dim taille As Integer
    Dim isf, eladp, pente, alpha As Single
    ''' <summary>
    ''' Starts True, so every handler except ChgAngle does nothing until ChgAngle has run once and
    ''' cleared it.
    ''' </summary>
    Dim blocage As Boolean = True

#Region "generation"

    Private Sub GenImage() Handles btngen.Click
        ' Disabled while generating, because DoEvents below would otherwise let a second click
        ' start GenImage again.
        btngen.Enabled = False

        n = numnb.Value
        isf = numisf.Value
        pente = numpente.Value
        alpha = numangle.Value
        taille = numtaille.Value

        ' Images go to the current directory unless the first command-line argument names an
        ' existing directory.
        Dim dir As String = System.IO.Directory.GetCurrentDirectory
        Dim cla As ObjectModel.ReadOnlyCollection(Of String) _
            = My.Application.CommandLineArgs
        If cla.Count > 0 Then
            If My.Computer.FileSystem.DirectoryExists(cla(0)) Then dir = cla(0)
        End If
        If Strings.Right(dir, 1) <> System.IO.Path.DirectorySeparatorChar Then dir = dir & System.IO.Path.DirectorySeparatorChar

        Dim nom As String
        If selvertic.Checked Then
            nom = "V"
        Else
            nom = "N"
        End If
        ' With a vertical view, slope 15, isf 2.5 and angle 57, the prefix is "V152557"; each
        ' image then adds a letter.
        nom = nom & Format(pente, "00") & Format(isf * 10, "00") _
            & Format(alpha, "00")

        Dim azimut, penrad, azipente, inclin, proj, pourcent As Single
        Dim rayon As Single = taille / 2
        ' The centre lies between pixels so that offsets are symmetric: with taille 4, rayon is 2,
        ' the centre is 1.5, and dx runs from -1.5 to 1.5.
        Dim ycentre As Single = rayon - 0.5
        Dim xcentre As Single = rayon - 0.5
        Dim Cciel As Color = btnciel.BackColor
        Dim Cveg As Color = btnveg.BackColor
        Dim Csol As Color = btnsol.BackColor
        Dim rndClr As New Random
        Dim rect As New Rectangle(0, 0, taille, taille)
        Dim imgdep As New Bitmap(taille, taille)
        Dim imgfin As Bitmap
        ' imgdep is reused for every image; pixels outside the circle are never written and keep
        ' the bitmap's initial value.
        For k = 1 To n
            For y = 0 To taille - 1
                Dim dy As Single = y - ycentre
                For x = 0 To taille - 1
                    Dim dx As Single = x - xcentre

                    Dim rayonrel As Single = Math.Sqrt( _
                        dx ^ 2 + dy ^ 2) / rayon
                    If rayonrel < 1 Then
                        ' Zenith grows linearly from 0 at the centre to π/2 at the rim, as in an
                        ' equidistant fisheye.
                        Dim zenith As Single = (Math.PI / 2) * rayonrel
                        penrad = Radians(pente)
                        If pente > 0 Then
                            azipente = Math.PI / 2
                            ' Handled apart so dx / dy never divides by zero.
                            If dy = 0 Then
                                If dx < 0 Then
                                    azimut = Math.PI / 2
                                Else
                                    azimut = -Math.PI / 2
                                End If
                            ElseIf dy < 0 Then
                                azimut = Math.Atan(dx / dy)
                            Else
                                azimut = Math.Atan(dx / dy) + Math.PI
                            End If
                            ' The quarter-turn offset sets the downslope direction relative to the
                            ' image before the view ray is tilted.
                            azimut = azimut + azipente
                            inclin = RotInclin( _
                                zenith, penrad, azimut)
                        Else
                            ' On flat ground the angle to the surface normal equals the zenith.
                            inclin = zenith
                        End If

                        If selvertic.Checked Then
                            'vue verticale
                            proj = Projection(zenith, eladp)
                            ' In vertical view, a ray at or beyond the slope's horizon hits
                            ' ground, so -1 marks soil. Normal view never yields a negative value,
                            ' so soil appears only in vertical view.
                            If inclin < (Math.PI / 2) Then
                                pourcent = Math.Exp( _
                                    (-1) * proj * isf _
                                    * Math.Cos(penrad) _
                                    / Math.Cos(inclin))
                            Else
                                pourcent = -1
                            End If
                        Else
                            'vue normale
                            proj = Math.Abs(Projection( _
                                inclin, eladp))
                            pourcent = Math.Exp( _
                                (-1) * proj * isf _
                                * Math.Cos(penrad) _
                                / Math.Cos(Math.Abs(zenith)))
                        End If

                        If pourcent < 0 Then
                            imgdep.SetPixel(x, y, Csol)
                        ElseIf pourcent > rndClr.NextDouble() Then
                            imgdep.SetPixel(x, y, Cciel)
                        Else
                            imgdep.SetPixel(x, y, Cveg)
                        End If
                    End If
                Next
            Next
            img.Image = imgdep
            imgfin = imgdep.Clone(rect, _
                Drawing.Imaging.PixelFormat.Format8bppIndexed)

            imgfin.Save(dir & nom _
                & Chr(k + 96) & ".png")
            imgfin.Dispose()
            ' Lets the picture box repaint with the image just generated before the next one
            ' starts.
            Application.DoEvents()
        Next
        btngen.Enabled = True
    End Sub

    Function Radians(ByVal degres As Single) As Single
        Radians = (Math.PI / 180) * degres
    End Function

    Function Degres(ByVal radians As Single) As Single
        Degres = (180 / Math.PI) * radians
    End Function

    Function RotInclin(ByVal theta As Single, ByVal eta As Single, ByVal epsilon As Single) As Single
        Dim cosb As Single
        ' Cosine of the angle between the view ray (zenith theta, relative azimuth epsilon) and
        ' the normal of a surface tilted by eta.
        cosb = Math.Cos(theta) * Math.Cos(eta) - Math.Sin(theta) * Math.Cos(epsilon) * Math.Sin(eta)
        RotInclin = Math.Acos(cosb)
    End Function

    Private Function Projection(ByVal theta As Single, ByVal x As Single) As Single
        Dim FI, BP As Single
        'BP = facteur de prise en compte du Bouchage entre plants
        If x > 1 Then
            Dim s As Double = Math.Sqrt(1 - 1 / (x ^ 2))
            BP = (x + Math.Log((1 + s) / (1 - s)) / (2 * x * s))
        ElseIf x < 1 Then
            If x > 0 Then
                ' For 0 < x < 1 this expression equals arccos(x); at x = 0 the branch below gives
                ' π/2, which is the same value.
                FI = Math.Atan(Math.Sqrt(1 - x ^ 2) _
                    / Math.Sqrt(-Math.Sqrt(1 - x ^ 2) _
                    * Math.Sqrt(1 - x ^ 2) + 1))
            Else
                FI = Math.PI / 2
            End If
            BP = (x + FI / Math.Sqrt(1 - x ^ 2))
        Else
            BP = 2
        End If
        Projection = (Math.Sqrt(x ^ 2 _
            + (Math.Tan(theta) ^ 2)) / BP) * Math.Cos(theta)
    End Function

#End Region

#Region "calcul elément"

    Private Sub ChgAngle() Handles numangle.ValueChanged
        alpha = numangle.Value
        If alpha > 0 Then
            ' An angle of 57 gives (450 − 285)/3/57 ≈ 0.965, and that raised to 5/6 gives eladp ≈
            ' 0.97. A larger angle gives a smaller eladp.
            eladp = ((450 - (5 * alpha)) / 3 / alpha) ^ (5 / 6)
        Else
            ' A zero angle gets a very large parameter instead of a division by zero.
            eladp = 99999
        End If
        If eladp > 99.9 Then
            numeladp.DecimalPlaces = 0
        ElseIf eladp > 9.99 Then
            numeladp.DecimalPlaces = 1
        Else
            numeladp.DecimalPlaces = 2
        End If

        ' Keeps ChgEladp from treating this programmatic value as a user edit.
        blocage = True
        numeladp.Value = eladp
        blocage = False

    End Sub

    Private Sub ChgEladp() Handles numeladp.ValueChanged
        If blocage Then Exit Sub
        ' A user edit only nudges the angle one step in the direction that moves eladp toward the
        ' typed value. ChgAngle then replaces the typed value with the recomputed one.
        If (numeladp.Value - eladp) > 0.01 Then
            numangle.DownButton()
        ElseIf (numeladp.Value - eladp) < (-0.01) Then
            numangle.UpButton()
        End If
    End Sub

    Private Sub ChgPente() Handles numpente.ValueChanged
        If blocage Then Exit Sub

        pente = numpente.Value
        blocage = True
        ' The slope in degrees becomes a percentage grade, so 45° gives 100%.
        numpct.Value = 100 * Math.Tan(Radians(pente))
        blocage = False
    End Sub

    Private Sub ChgPct() Handles numpct.ValueChanged
        If blocage Then Exit Sub

        ' This is the inverse conversion, so 100% gives 45°.
        pente = Degres(Math.Atan(numpct.Value / 100))

        blocage = True
        numpente.Value = pente
        blocage = False
    End Sub

    Private Sub ChgTaille() Handles numtaille.ValueChanged
        If blocage Then Exit Sub

        img.Width = numtaille.Value
        img.Height = numtaille.Value

        blocage = True
        ' The form keeps 175 pixels beside the image for the controls, and its height never falls
        ' below 540.
        Me.Width = img.Width + 175
        Me.Height = Math.Max(img.Height + 40, 540)
        blocage = False
    End Sub

    Private Sub ChgFen() Handles Me.SizeChanged
        If blocage Then Exit Sub

        Me.Width = Math.Max(Me.Width, 375)
        Me.Height = Math.Max(Me.Height, 540)

        blocage = True
        ' The square image takes the smaller of the free width and free height. An 800×600 form
        ' gives min(625, 560) = 560.
        img.Width = Math.Min(Me.Width - 175, Me.Height - 40)
        img.Height = img.Width
        numtaille.Value = img.Width
        blocage = False
    End Sub

#End Region

#Region "divers services"

    ''' <summary>
    ''' One handler serves all three colour buttons; the chosen colour is stored as the clicked
    ''' button's BackColor, which GenImage reads.
    ''' </summary>
    Private Sub Couleurs(ByVal btn As Button, _
        ByVal e As System.EventArgs) Handles btnsol.Click, btnveg.Click, btnciel.Click
        If dlgcouleur.ShowDialog = DialogResult.OK Then
            btn.BackColor = dlgcouleur.Color
        End If
    End Sub

    Private Sub APropos() Handles btnaprop.Click
        Dim apropos As String = My.Application.Info.ProductName & " " _
            & My.Application.Info.Version.ToString
        apropos = apropos & ControlChars.NewLine _
            & "© " & My.Application.Info.Copyright
        apropos = apropos & ControlChars.NewLine _
            & My.Application.Info.Description
        MsgBox(apropos)
    End Sub

#End Region

End Class
