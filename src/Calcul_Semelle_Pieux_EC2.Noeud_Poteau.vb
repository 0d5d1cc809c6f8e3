Imports System.Math
Imports VB = Microsoft.VisualBasic
Imports To_Rtf

Partial Module Calcul_Semelle_Pieux_EC2
    ''' <summary>
    ''' Writes section 3-2 of the report and returns the node geometry through Y0, θ, Z and a2. θ is
    ''' in radians and must be nonzero, because Fc0 divides by Tan(θ). RmaxUPP is used when
    ''' Semel.PoidsPropre is set, and RmaxU otherwise. Forces in MN and lengths in m give stresses
    ''' in MPa. For example, RmaxU0 = 1.0 MN at θ = 45° gives Fc0 = 1.0 MN.
    ''' </summary>
    Private Sub Verification_Noeud_Poteau(ByVal RmaxU As Double, ByVal RmaxUPP As Double, ByVal N_max As Double, ByVal d As Double, ByRef a2 As Double, ByRef θ As Double, ByRef Z As Double, ByRef Y0 As Double, ByRef rtf As RtfAnsiTextWriter)

        Dim AirePoteau, GrandCôtéPoteau, PetitCôtéPoteau, AireBielle As Double

        Dim k1, fcd, σRdmax, σRd1, Fc0, AireFacetteS0, RmaxU0, σc0 As Double    'verif au noeud sous poteau
        Dim Fc2, α, β, σx, τxy, σRd2 As Double    'verif au niveau du départ des bielles

        ' With fck in MPa, fck = 25 and γcd = 1.5 give k1 = 0.9, fcd = 16.67 and σRdmax = 15.0
        ' MPa. With the confinement increase, σRdmax becomes 16.5 MPa.
        k1 = 1 - (bet.fck / 250)
        fcd = (bet.fck / bet.γcd)        ' résistance de calcul du beton à la compression
        Dim ν = 1       ' le pieu est classé en compression donc vu EN 1992-1-1 clause 6.5.4(4)a  : ν = 1.0 if the column is anchored by bars under tension,
        σRdmax = k1 * ν * fcd

        With Semel
            ' The same reaction choice is repeated before each recomputation of Fc0, so all three
            ' node checks use one reaction.
            If .PoidsPropre Then RmaxU0 = RmaxUPP Else RmaxU0 = RmaxU

            ' Y0 is always overwritten here from the caller's Z, so its incoming value is never
            ' read. For example, h = 1.0, Z = 0.80 and enrInf = 0.05 give (1.0 - 0.80 - 0.05 -
            ' 0.03)·2 = 0.24 m.
            Y0 = (.h - Z - .enrInf - 0.03) * 2

            ' Only values 1, 2 and 3 set the column sizes. Any other value leaves the area and
            ' both sides at zero.
            Select Case Poto.CoffragePoteau

                Case 1, 2
                    AirePoteau = Poto.px * Poto.py
                    GrandCôtéPoteau = Poto.py
                    PetitCôtéPoteau = Poto.px

                ' Round column of diameter px. The side of the square of equal area is used for
                ' both sides. For example, px = 0.4 gives an area of 0.126 m² and a side of 0.354
                ' m.
                Case 3
                    AirePoteau = (PI * Poto.px ^ 2) / 4
                    GrandCôtéPoteau = Sqrt(AirePoteau)
                    PetitCôtéPoteau = GrandCôtéPoteau

            End Select

            'vérif dans le poteau - sous la section du poteau
            σRd1 = N_max / AirePoteau

            'vérif au noeud sous poteau
            Fc0 = RmaxU0 / Tan(θ)
            AireFacetteS0 = Y0 * GrandCôtéPoteau   'on vérifie toujours en supposan l'état hydrostatique des contraintes
            σc0 = Fc0 / AireFacetteS0

            ' Every branch ends at the closing WriteEndGroup, so the group opened here stays
            ' balanced.
            rtf.WriteStartGroup()
            rtf.FontSize = 12
            rtf.FontSize = 10
            rtf.Underline = True
            rtf.WriteString("3 - 2    Vérification au noeud sous poteau")
            rtf.Underline = False
            rtf.FontSize = 9
            rtf.NewLine()
            rtf.NewLine()
            rtf.WriteString("Noeud classé en compression sans tirant ancré - Art. 6.5.4(4)a")
            rtf.NewLine()
            rtf.WriteString("σRdmax = " & σRdmax.ToString("#0.00") & " Mpa (= k1 . ν . fcd) - contrainte de compression maximale autorisée par l'Eq. 6.60 de l'EN1992-1-1.")
            rtf.NewLine()
            ' The base σRdmax is printed above before this 10% increase, so the report shows both
            ' values. Every check below compares against the increased value.
            If Semel.ConfinementNoeud Then
                σRdmax *= 1.1
                rtf.WriteString("Noeud sous poteau confiné, majoration de σRdmax de 10% soit σRdmax = " & σRdmax.ToString("#0.00") & " Mpa.")
                rtf.NewLine()
            End If

            rtf.WriteString("► Vérification dans le poteau, σRd1 :")
            rtf.NewLine()
            rtf.WriteString("   ▪ Effort ELU maximum de compression sous le poteau N max = " & N_max.ToString("#0.000") & " MN ")
            rtf.NewLine()
            rtf.WriteString("   ▪ Aire du poteau  = " & AirePoteau.ToString("#0.000") & " m² ")
            rtf.NewLine()
            rtf.WriteString("   ▪ Contrainte de compression sous le poteau σRd1 = " & σRd1.ToString("#0.00") & " Mpa ")
            ' The column check only reports its result. A failure here does not stop the node and
            ' strut checks that follow.
            If σRd1 > σRdmax Then
                rtf.WriteString("> σRdmax = " & σRdmax.ToString("#0.00") & " MPa (taux de compression maximum autorisé) -- ")
                rtf.Bold = True
                rtf.WriteString("Non Satisfaisant")
                rtf.Bold = False
                rtf.NewLine()
            Else
                rtf.WriteString("< σRdmax = " & σRdmax.ToString("#0.00") & " MPa (taux de compression maximum autorisé) -- ")
                rtf.Bold = True
                rtf.WriteString("OK")
                rtf.Bold = False
                rtf.NewLine()
            End If

            rtf.WriteString("► Vérification initiale dans le noeud, sous le poteau, σc0 :")
            rtf.NewLine()
            rtf.WriteString("   ▪ Effort maximum de compression sur la facette S0, Fc0 = " & Fc0.ToString("#0.000") & " MN ")
            rtf.NewLine()
            rtf.WriteString("   ▪ Aire de la facette S0 = " & AireFacetteS0.ToString("#0.000") & " m² (y0 = " & Y0.ToString("#0.000") & " m et b = " & GrandCôtéPoteau.ToString("#0.000") & " m).")
            rtf.NewLine()
            rtf.WriteString("   ▪ Contrainte de compression sur la facette σc0 = " & σc0.ToString("#0.00") & " MPa ")

            ' When this first check fails, Y0, θ and Z are recomputed, and the caller receives the
            ' new values. When it passes, θ and Z come back unchanged.
            If σc0 > σRdmax Then
                rtf.WriteString("> σRdmax = " & σRdmax.ToString("#0.00") & " Mpa   -- ")
                rtf.Bold = True
                rtf.WriteString("Non Satisfaisant")
                rtf.Bold = False
                rtf.WriteString(" - Modification de la valeur y0 pour obtenir un état hydrostatique des contraintes.")
                rtf.NewLine()

                ' calcul direct de y0 et de la facette

                'Angle bielle et distance à partir du centre des pieux
                '------------------------------------------------------------------------------------

                Dim y As Double = d ^ 2 - PetitCôtéPoteau * (Pieu.pieuLx / 2 - PetitCôtéPoteau / 4)
                ' First retry with a hydrostatic node, using the short side a: y0 = d - √(d² -
                ' a·(pieuLx/2 - a/4)). For example, d = 0.9, a = 0.4 and pieuLx = 2.4 give y =
                ' 0.81 - 0.44 = 0.37 and y0 ≈ 0.292 m. A negative y gives NaN.
                Y0 = d - Sqrt(y)
                θ = Atan(PetitCôtéPoteau / (2 * Y0))
                ' Z and θ are passed ByRef, so the lever arm and the strut angle seen by the
                ' caller follow this hydrostatic geometry.
                Z = d - Y0 / 2
                If Semel.PoidsPropre Then RmaxU0 = RmaxUPP Else RmaxU0 = RmaxU
                Fc0 = RmaxU0 / Tan(θ)
                AireFacetteS0 = Y0 * GrandCôtéPoteau
                σc0 = Fc0 / AireFacetteS0

                rtf.WriteString("► Vérification sous état hydrostatique de σc0 :  ")
                rtf.NewLine()
                rtf.WriteString("   ▪ Nouvelle valeur de l'angle de la bielle  θ = " & (θ * 180 / PI).ToString("#0.00") & "°.")
                rtf.NewLine()
                rtf.WriteString("   ▪ Effort maximum de compression sur la facette S0, avec nouvel angle θ, Fc0 = " & Fc0.ToString("#0.000") & " MN ")
                rtf.NewLine()
                rtf.WriteString("   ▪ Aire de la facette S0 = " & AireFacetteS0.ToString("#0.000") & " m² (y0 = " & Y0.ToString("#0.000") & " m et b = " & GrandCôtéPoteau.ToString("#0.000") & " m).")
                rtf.NewLine()

                ' Reached only when the hydrostatic retry still exceeds σRdmax, or gives NaN (y
                ' negative). y0 is then sized to the limit, and the strut is checked with a shear
                ' term.
                If Not σc0 <= σRdmax Then
                    rtf.WriteString("   ▪ Contrainte de compression sur la facette σc0 = " & σc0.ToString("#0.00") & " MPa > σRdmax = " & σRdmax.ToString("#0.00") & " Mpa sous état hydrostatique ")
                    rtf.Bold = True
                    rtf.WriteString("Non Satisfaisant")
                    rtf.Bold = False

                    rtf.NewLine()

                    If Semel.PoidsPropre Then RmaxU0 = RmaxUPP Else RmaxU0 = RmaxU
                    ' Sizes y0 so that σc0 equals σRdmax. With e = pieuLx/2 - PetitCôtéPoteau/4
                    ' and Z = d - y0/2, equilibrium gives RmaxU0·e = σRdmax·b·y0·(d - y0/2). This
                    ' is a quadratic, and the smaller root is taken. If 2·RmaxU0·e/(σRdmax·b)
                    ' exceeds d², Sqrt returns NaN, and every value and printed number after it
                    ' becomes NaN.
                    Y0 = d - Sqrt(d ^ 2 - 2 * RmaxU0 * ((Pieu.pieuLx / 2 - PetitCôtéPoteau / 4) / (σRdmax * GrandCôtéPoteau)))
                    ' Z must be updated before θ, because θ is rebuilt from Z over the horizontal
                    ' distance pieuLx/2 - PetitCôtéPoteau/4. β and α below then use the new y0 and
                    ' θ.
                    Z = d - Y0 / 2

                    θ = Atan(Z / (Pieu.pieuLx / 2 - PetitCôtéPoteau / 4))
                    β = Atan(2 * Y0 / PetitCôtéPoteau)
                    α = PI / 2 - β - θ

                    ' The strut area is rebuilt here because y0 and θ have changed. For a round
                    ' column, the ellipse half-axis px·sinθ/2 uses the new θ.
                    Select Case Poto.CoffragePoteau
                        ' a2 is the hypotenuse formed by half the px side and y0. For example, px
                        ' = 0.4 and y0 = 0.24 give a2 = 0.312 m. For a round column, the strut
                        ' face is an ellipse with half-axes py/2 and px·sinθ/2, and a2 keeps its
                        ' incoming value.
                        Case 1, 2 : a2 = Sqrt(Poto.px ^ 2 / 4 + Y0 ^ 2)
                            AireBielle = a2 * Poto.py
                        Case 3 : AireBielle = PI * Poto.py / 2 * Poto.px * Sin(θ) / 2
                    End Select

                    rtf.WriteString(" - Modification de la valeur y0 pour obtenir σc0 = σRdmax - Aire de la facette S0 = " & (Y0 * GrandCôtéPoteau).ToString("#0.000") & " m² (y0 = " & Y0.ToString("#0.000") & " m.)")
                    rtf.NewLine()

                    'vérif au niveau du départ des bielles
                    If Semel.PoidsPropre Then Fc2 = RmaxUPP / Sin(θ) Else Fc2 = RmaxU / Sin(θ)

                    rtf.WriteString("► Vérification au niveau du départ de la bielle σRd2 :")
                    rtf.NewLine()
                    rtf.WriteString("   ▪ Effort maximum de compression dans la bielle Fc2 = " & Fc2.ToString("#0.000") & " MN ")
                    rtf.NewLine()
                    Select Case Poto.CoffragePoteau
                        Case 1, 2
                            rtf.WriteString("   ▪ Aire de la bielle  = " & AireBielle.ToString("#0.000") & " m² (aire bielle = " & a2.ToString("#0.000") & " x " & Poto.py.ToString("#0.000") & " m).")
                            rtf.NewLine()
                        Case 3
                            rtf.WriteString("   ▪ Aire de la bielle  = " & AireBielle.ToString("#0.000") & " m² (aire bielle ellipse " & (Poto.py / 2).ToString("#0.000") & " x " & (Poto.px * Sin(θ) / 2).ToString("#0.000") & " m).")
                            rtf.NewLine()
                    End Select
                    rtf.WriteString("   ▪ Etat non hydrostatique des contraintes → calcul d'une contrainte de compression σ et d'une contrainte de cisaillement τ :")
                    rtf.NewLine()

                    ' on suppose que tout le poteau fonctionne de la même manière alors les 2 axes du poteau sont considérés en compression centrée : un seul calcul pour les 2 axes
                    σx = Fc2 / AireBielle
                    rtf.WriteString("        ▪ Contrainte de compression σ : " & σx.ToString("#0.000") & " MPa ")
                    rtf.NewLine()
                    rtf.WriteString("        ▪ valeurs intermédiaires des angles α et β - α = " & (α * 180 / PI).ToString("#0.00") & "° - β = " & (β * 180 / PI).ToString("#0.00") & "°.")
                    rtf.NewLine()
                    τxy = Fc2 * Sin(α) / AireBielle
                    rtf.WriteString("        ▪ Contrainte de cisaillement τ : " & τxy.ToString("#0.000") & " MPa ")
                    ' σRd2 = σx·(1 + τ²/σx²) = σx + τ²/σx. For example, σx = 10 MPa and τ = 3 MPa
                    ' give 10.9 MPa. σx must be nonzero.
                    rtf.NewLine()
                    σRd2 = σx * (1 + (τxy ^ 2 / σx ^ 2))
                    rtf.WriteString("   ▪ Contrainte de compression dans la bielle σRd2 = " & σRd2.ToString("#0.00") & " MPa ")

                    If Not σRd2 <= σRdmax Then
                        rtf.WriteString("> σRdmax = " & σRdmax.ToString("#0.00") & " MPa (taux de compression maximum autorisé) -- ")
                        rtf.Bold = True
                        rtf.WriteString("Non Satisfaisant")
                        rtf.Bold = False
                        rtf.NewLine()
                    Else
                        rtf.WriteString("< σRdmax = " & σRdmax.ToString("#0.00") & " MPa (taux de compression maximum autorisé) -- ")
                        rtf.Bold = True
                        rtf.WriteString("OK")
                        rtf.Bold = False
                        rtf.NewLine()
                    End If

                    rtf.WriteString("► Vérification au niveau du départ de la bielle σRd3 :")
                    rtf.NewLine()

                    ' FlexionX only selects explanatory text, and no σRd3 is computed. Any value
                    ' other than 0, 1 or 2 prints nothing after the heading.
                    Select Case Poto.FlexionX
                        Case 0
                            rtf.WriteString("   ▪ Poteau sous compression centrée et ensemble poteau-semelle-pieux symétrique : σRd2 = σRd3")
                            rtf.NewLine()

                        Case 1
                            ' dans ce cas le pieu n'est pas tiré du tout donc σRd2 > σRd3
                            rtf.WriteString("   ▪ Poteau sous compression et flexion et ensemble poteau-semelle-pieux symétrique : σRd2 > σRd3")
                            rtf.NewLine()

                        Case 2
                            ' un seul pieu est tiré dans ce cas : σRd2 > σRd3 , et la contrainte σRd3 est la contrainte la plus défavorable sauf si...

                            rtf.WriteString("   ▪ Poteau sous compression et flexion et ensemble poteau-semelle-pieux symétrique : σRd2 > σRd3")
                            rtf.NewLine()
                            ' Semel.Traction changes only the wording about whether the second
                            ' pile is in tension. No stress depends on it.
                            If Semel.Traction Then
                                ' si le calcul des pieux en traction a été programmé alors si le pieu est tiré même faiblement on le considère tiré  ( comme cela σRd2 > σRd3 et σRd2 positif = pieu comprimé et σRd3 < 0 et pieu en traction  )
                                rtf.WriteString("   ▪ σRd2 > σRd3 et σRd2 positif = pieu comprimé")
                                rtf.NewLine()
                                rtf.WriteString("   ▪ σRd3 < 0 et pieu en traction")
                                rtf.NewLine()
                            Else
                                ' si le calcul des pieux traction n'a pas été préconisé alors σRd2 > σRd3 et σRd2 et σRd3 positifs = les 2 pieux restent comprimés
                                rtf.WriteString("   ▪ σRd2 > σRd3 et σRd2 et σRd3 positifs = les 2 pieux restent comprimés.")
                                rtf.NewLine()
                            End If

                    End Select

                Else ' si au final σc0 < σRdmax 

                    rtf.WriteString("   ▪ Contrainte de compression sur la facette σc0 = " & σc0.ToString("#0.00") & " MPa < σRdmax = " & σRdmax.ToString("#0.00") & " Mpa (taux de compression maximum autorisé) -- ")
                    rtf.Bold = True
                    rtf.WriteString("OK")
                    rtf.Bold = False
                    rtf.NewLine()

                    'vérif au niveau du départ de la bielle
                    rtf.WriteString("► Vérification au niveau du départ de la bielle σRd2 (= σRd3) :")
                    rtf.NewLine()
                    rtf.WriteString("   ▪ Etat hydrostatique des contraintes σc0 = σRd2 = σRd3 ")
                    rtf.NewLine()
                    ' Fc2 = reaction/sinθ is the axial force in the strut. For example, 1.0 MN at
                    ' θ = 60° gives 1.155 MN.
                    If Semel.PoidsPropre Then Fc2 = RmaxUPP / Sin(θ) Else Fc2 = RmaxU / Sin(θ)
                    Select Case Poto.CoffragePoteau
                        Case 1, 2 : a2 = Sqrt(Poto.px ^ 2 / 4 + Y0 ^ 2)
                            AireBielle = a2 * Poto.py
                        Case 3 : AireBielle = PI * Poto.py / 2 * Poto.px * Sin(θ) / 2
                    End Select
                    σRd2 = Fc2 / AireBielle

                    rtf.WriteString("   ▪ Effort maximum de compression dans la bielle Fc2 = " & Fc2.ToString("#0.000") & " MN ")
                    rtf.NewLine()
                    Select Case Poto.CoffragePoteau
                        Case 1, 2
                            rtf.WriteString("   ▪ Aire de la bielle  = " & AireBielle.ToString("#0.000") & " m² (aire bielle = " & a2.ToString("#0.000") & " x " & Poto.py.ToString("#0.000") & " m).")
                            rtf.NewLine()
                        Case 3
                            rtf.WriteString("   ▪ Aire de la bielle  = " & AireBielle.ToString("#0.000") & " m² (aire bielle ellipse " & (Poto.py / 2).ToString("#0.000") & " x " & (Poto.px * Sin(θ) / 2).ToString("#0.000") & " m).")
                            rtf.NewLine()
                    End Select
                    rtf.WriteString("   ▪ Contrainte de compression dans la bielle σRd2 = " & σRd2.ToString("#0.00") & " MPa  < σRdmax = " & σRdmax.ToString("#0.00") & " MPa -- ")
                    rtf.Bold = True
                    rtf.WriteString("OK")
                    rtf.Bold = False
                    rtf.NewLine()

                End If

            Else ' si σc0 < σRdmax dès la première vérification
                rtf.WriteString("< σRdmax = " & σRdmax.ToString("#0.00") & " Mpa (taux de compression maximum autorisé) -- ")
                rtf.Bold = True
                rtf.WriteString("OK")
                rtf.Bold = False
                rtf.NewLine()

                Select Case Poto.CoffragePoteau
                    Case 1, 2 : a2 = Sqrt(Poto.px ^ 2 / 4 + Y0 ^ 2)
                        AireBielle = a2 * Poto.py
                    Case 3 : AireBielle = PI * Poto.py / 2 * Poto.px * Sin(θ) / 2
                End Select

                'vérif au niveau du départ des bielles
                If Semel.PoidsPropre Then Fc2 = RmaxUPP / Sin(θ) Else Fc2 = RmaxU / Sin(θ)

                rtf.WriteString("► Vérification au niveau du départ de la bielle σRd2 :")
                rtf.NewLine()
                rtf.WriteString("   ▪ Effort maximum de compression dans la bielle Fc2 = " & Fc2.ToString("#0.000") & " MN ")
                rtf.NewLine()
                Select Case Poto.CoffragePoteau
                    Case 1, 2
                        rtf.WriteString("   ▪ Aire de la bielle  = " & AireBielle.ToString("#0.000") & " m² (aire bielle = " & a2.ToString("#0.000") & " x " & Poto.py.ToString("#0.000") & " m).")
                        rtf.NewLine()
                    Case 3
                        rtf.WriteString("   ▪ Aire de la bielle  = " & AireBielle.ToString("#0.000") & " m² (aire bielle ellipse " & (Poto.py / 2).ToString("#0.000") & " x " & (Poto.px * Sin(θ) / 2).ToString("#0.000") & " m).")
                        rtf.NewLine()
                End Select
                rtf.WriteString("   ▪ Etat non hydrostatique des contraintes → calcul d'une contrainte de compression σ et d'une contrainte de cisaillement τ :")
                rtf.NewLine()

                ' on suppose que tout le poteau fonctionne de la même manière alors les 2 axes du poteau sont considérés en compression centrée : un seul calcul pour les 2 axes
                σx = Fc2 / AireBielle
                ' On this path, β and α use the Y0 set at the start of this method and the
                ' caller's θ, since neither is recomputed here.
                rtf.WriteString("        ▪ Contrainte de compression σ : " & σx.ToString("#0.000") & " MPa ")
                rtf.NewLine()

                β = Atan(2 * Y0 / PetitCôtéPoteau)
                α = PI / 2 - β - θ
                rtf.WriteString("        ▪ valeurs intermédiaires des angles α et β - α = " & (α * 180 / PI).ToString("#0.00") & "° - β = " & (β * 180 / PI).ToString("#0.00") & "°.")
                rtf.NewLine()
                τxy = Fc2 * Sin(α) / AireBielle
                rtf.WriteString("        ▪ Contrainte de cisaillement τ : " & τxy.ToString("#0.000") & " MPa ")
                rtf.NewLine()
                σRd2 = σx * (1 + (τxy ^ 2 / σx ^ 2))
                rtf.WriteString("   ▪ Contrainte de compression dans la bielle σRd2 = " & σRd2.ToString("#0.00") & " MPa ")

                If σRd2 > σRdmax Then
                    rtf.WriteString("> σRdmax = " & σRdmax.ToString("#0.00") & " MPa (taux de compression maximum autorisé) -- ")
                    rtf.Bold = True
                    rtf.WriteString("Non Satisfaisant")
                    rtf.Bold = False
                    rtf.NewLine()
                Else
                    rtf.WriteString("< σRdmax = " & σRdmax.ToString("#0.00") & " MPa (taux de compression maximum autorisé) -- ")
                    rtf.Bold = True
                    rtf.WriteString("OK")
                    rtf.Bold = False
                    rtf.NewLine()
                End If

                rtf.WriteString("► Vérification au niveau du départ de la bielle σRd3 :")
                rtf.NewLine()

                Select Case Poto.FlexionX
                    Case 0
                        rtf.WriteString("   ▪ Poteau sous compression centrée et ensemble poteau-semelle-pieux symétrique : σRd2 = σRd3")
                        rtf.NewLine()

                    Case 1
                        ' dans ce cas le pieu n'est pas tiré du tout donc σRd2 > σRd3
                        rtf.WriteString("   ▪ Poteau sous compression et flexion et ensemble poteau-semelle-pieux symétrique : σRd2 > σRd3")
                        rtf.NewLine()

                    Case 2
                        ' un seul pieu est tiré dans ce cas : σRd2 > σRd3 , et la contrainte σRd3 est la contrainte la plus défavorable sauf si...
                        rtf.WriteString("   ▪ Poteau sous compression et flexion et ensemble poteau-semelle-pieux symétrique : σRd2 > σRd3")
                        rtf.NewLine()
                        If Semel.Traction Then
                            ' si le calcul des pieux en traction a été programmé alors si le pieu est tiré même faiblement on le considère tiré  ( comme cela σRd2 > σRd3 et σRd2 positif = pieu comprimé et σRd3 < 0 et pieu en traction  )
                            rtf.WriteString("   ▪ σRd2 > σRd3 et σRd2 positif = pieu comprimé")
                            rtf.NewLine()
                            rtf.WriteString("   ▪ σRd3 < 0 et pieu en traction")
                            rtf.NewLine()
                        Else
                            ' si le calcul des pieux traction n'a pas été préconisé alors σRd2 > σRd3 et σRd2 et σRd3 positifs = les 2 pieux restent comprimés
                            rtf.WriteString("   ▪ σRd2 > σRd3 et σRd2 et σRd3 positifs = les 2 pieux restent comprimés.")
                            rtf.NewLine()
                        End If
                End Select

            End If

        End With

        rtf.NewLine()

        rtf.WriteEndGroup()

    End Sub

End Module
