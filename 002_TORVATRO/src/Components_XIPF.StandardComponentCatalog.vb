' Supplies a catalogue of named texture components for the Components_XIPF form: one function
' turns a display name into a freshly built Texture_Component. Each recognised name yields either
' a single orientation, marked by Fibre = 0 with three angles in Euler, or a fibre, marked by
' Fibre = 1 with a lower and an upper bound per index in min and max. The short label stored in
' Nom is what identifies the component after the lookup, because the catalogue key itself is not
' kept on the object. Every call builds a new object from literal values, so changing a returned
' component leaves the catalogue unchanged.
Imports System.Diagnostics.Eventing
Imports System.Drawing.Text
Imports TORVATRO.Taux_de_texture_shape

Partial Public Class Components_XIPF
    Inherits Form

    ''' <summary>
    ''' Looks up compo_name against fixed string literals and fills in one new component. The key
    ''' must match a Case literal as a whole string, so "A1" without the trailing star matches
    ''' nothing. There is no Case Else: an unknown name skips every branch, and the function returns
    ''' the component exactly as its constructor left it, with no label, flag or angles set here.
    ''' </summary>
    Private Function prends_une_component(compo_name As String) As Texture_Component
        ' Created before the lookup so that every path, including an unmatched name, returns an
        ' object. Each branch then overwrites only the fields its kind uses.
        Dim cp As New Texture_Component
        ' Keys are display names while Nom gets a shorter tag, for example "Cube" becomes "Cb" and
        ' "Abar" becomes "Ab". Because the two can differ, code that needs the key back cannot
        ' read it from Nom.
        Select Case compo_name
            ' Point branches set Fibre to 0 and write only Euler(0), Euler(1) and Euler(2). They
            ' leave min and max alone, so whatever those arrays hold comes from the constructor.
            Case "A1*"
                'euler angles ( 35.26, 45, 0)

                cp.Nom = "A1"
                cp.Fibre = 0
                cp.Euler(0) = 35.26
                cp.Euler(1) = 45
                cp.Euler(2) = 0
            ' A1 and A2 sit at (35.26, 45, 0) and (144.74, 45, 0). Several later entries also keep
            ' 45 and 0 in indices 1 and 2 and differ only in Euler(0), among them C, D1, D2, F, P
            ' and Goss/Brass.
            Case "A2*"
                'euler angles ( 144.74, 45, 0)

                cp.Nom = "A2"
                cp.Fibre = 0
                cp.Euler(0) = 144.74
                cp.Euler(1) = 45
                cp.Euler(2) = 0
            ' Abar and A share Euler(1) = 35.26 and Euler(2) = 45 and differ only by 180 in
            ' Euler(0). Bbar and B below follow the same pattern with 54.74 in Euler(1).
            Case "Abar"
                'euler angles ( 180, 35.26, 45)

                cp.Nom = "Ab"
                cp.Fibre = 0
                cp.Euler(0) = 180
                cp.Euler(1) = 35.26
                cp.Euler(2) = 45
            Case "A"
                'euler angles ( 0, 35.26, 45)

                cp.Nom = "A"
                cp.Fibre = 0
                cp.Euler(0) = 0
                cp.Euler(1) = 35.26
                cp.Euler(2) = 45
            Case "C"
                'euler angles ( 90, 45, 0)

                cp.Nom = "C"
                cp.Fibre = 0
                cp.Euler(0) = 90
                cp.Euler(1) = 45
                cp.Euler(2) = 0
            Case "Bbar"
                'euler angles ( 180, 54.74, 45)

                cp.Nom = "Bb"
                cp.Fibre = 0
                cp.Euler(0) = 180
                cp.Euler(1) = 54.74
                cp.Euler(2) = 45
            Case "B"
                'euler angles ( 0, 54.74, 45)

                cp.Nom = "B"
                cp.Fibre = 0
                cp.Euler(0) = 0
                cp.Euler(1) = 54.74
                cp.Euler(2) = 45
            Case "D1"
                'euler angles ( 125.26, 45 , 0)

                cp.Nom = "D1"
                cp.Fibre = 0
                cp.Euler(0) = 125.26
                cp.Euler(1) = 45
                cp.Euler(2) = 0
            Case "D2"
                'euler angles ( 54.74, 45, 0)

                cp.Nom = "D2"
                cp.Fibre = 0
                cp.Euler(0) = 54.74
                cp.Euler(1) = 45
                cp.Euler(2) = 0
            Case "E1"
                'euler angles (39.2, 65.9 , 26.6)

                cp.Nom = "E1"
                cp.Fibre = 0
                cp.Euler(0) = 39.2
                cp.Euler(1) = 65.9
                cp.Euler(2) = 26.6
            ' E2 carries the same three angles as Copper further down (90, 35.26, 45) but a
            ' different label, so a list built from both holds two entries at one orientation.
            Case "E2"
                'euler angles (90, 35.26, 45)

                cp.Nom = "E2"
                cp.Fibre = 0
                cp.Euler(0) = 90
                cp.Euler(1) = 35.26
                cp.Euler(2) = 45
            Case "F"
                'euler angles (180, 45 , 0 )

                cp.Nom = "F"
                cp.Fibre = 0
                cp.Euler(0) = 180
                cp.Euler(1) = 45
                cp.Euler(2) = 0
            Case "J1"
                'euler angles ( 30, 54.74 , 45)

                cp.Nom = "J1"
                cp.Fibre = 0
                cp.Euler(0) = 30
                cp.Euler(1) = 54.74
                cp.Euler(2) = 45
            Case "J2"
                'euler angles (90,  54.74 , 45)

                cp.Nom = "J2"
                cp.Fibre = 0
                cp.Euler(0) = 90
                cp.Euler(1) = 54.74
                cp.Euler(2) = 45
            Case "T"
                'euler angles( 46.5, 55.3, 17.1)

                cp.Nom = "T"
                cp.Fibre = 0
                cp.Euler(0) = 46.5
                cp.Euler(1) = 55.3
                cp.Euler(2) = 17.1

            ' Fibre branches set Fibre to 1 and describe a range index by index through min and
            ' max; Euler is not written here. In every fibre in this catalogue exactly one index
            ' has min different from max, and that index is the one that varies. Here, for
            ' example, index 2 runs from 0 to 180 while indices 0 and 1 stay pinned at 0 and 90.
            Case "B-fibre"
                'fibre

                cp.Nom = "Bf"
                cp.Fibre = 1
                cp.min(0) = 0
                cp.max(0) = 0
                cp.min(1) = 90
                cp.max(1) = 90
                cp.min(2) = 0
                cp.max(2) = 180
            Case "P-fibre"
                'fibre

                cp.Nom = "Pf"
                cp.Fibre = 1
                cp.min(0) = 0
                cp.max(0) = 0
                cp.min(1) = 0
                cp.max(1) = 180
                cp.min(2) = 30
                cp.max(2) = 30
            Case "Y1-fibre"
                'fibre

                cp.Nom = "Y1"
                cp.Fibre = 1
                cp.min(0) = 0
                cp.max(0) = 0
                cp.min(1) = 30
                cp.max(1) = 30
                cp.min(2) = 0
                cp.max(2) = 180
            Case "Y2-fibre"
                'fibre

                cp.Nom = "Y2"
                cp.Fibre = 1
                cp.min(0) = 0
                cp.max(0) = 0
                ' Y2 mirrors Y1 in index 1: the pinned value is -30 rather than 30, so min and max
                ' here are negative and equal.
                cp.min(1) = -30
                cp.max(1) = -30
                cp.min(2) = 0
                cp.max(2) = 180
            Case "C1-fibre"
                'euler angles ( 60, 90, (0;180)) or ( 120, 90, (0;180)) 

                cp.Nom = "C1"
                cp.Fibre = 1
                cp.min(0) = 60
                cp.max(0) = 60
                cp.min(1) = 90
                cp.max(1) = 90
                cp.min(2) = 0
                cp.max(2) = 180
            ' C2 reuses the range of C1 with index 0 pinned at 120 instead of 60, matching the
            ' second alternative in the comment above C1.
            Case "C2-fibre"
                cp.Nom = "C2"
                cp.Fibre = 1
                cp.min(0) = 120
                cp.max(0) = 120
                cp.min(1) = 90
                cp.max(1) = 90
                cp.min(2) = 0
                cp.max(2) = 180

            ' Cube is the only branch that leaves all three angles at zero; RotCube and Alpha1
            ' each put 45 into one index.
            Case "Cube"
                'euler angles (0,0,0)

                cp.Nom = "Cb"
                cp.Fibre = 0
                cp.Euler(0) = 0
                cp.Euler(1) = 0
                cp.Euler(2) = 0

            Case "Goss"
                '(0,45,90)

                cp.Nom = "Gs"
                cp.Fibre = 0
                cp.Euler(0) = 0
                cp.Euler(1) = 45
                cp.Euler(2) = 90
            Case "Brass"
                '(35.26, 45, 90)

                cp.Nom = "Bs"
                cp.Fibre = 0
                cp.Euler(0) = 35.26
                cp.Euler(1) = 45
                cp.Euler(2) = 90
            Case "Copper"
                '(90,35.26,45)

                cp.Nom = "Cu"
                cp.Fibre = 0
                cp.Euler(0) = 90
                cp.Euler(1) = 35.26
                cp.Euler(2) = 45

            Case "S1"
                '(56.79, 29.21, 63.43)

                cp.Nom = "S1"
                cp.Fibre = 0
                cp.Euler(0) = 56.79
                cp.Euler(1) = 29.21
                cp.Euler(2) = 63.43
            Case "S2"
                '(-46.91, 36.7, 26.57)

                cp.Nom = "S2"
                cp.Fibre = 0
                cp.Euler(0) = -46.91
                cp.Euler(1) = 36.7
                cp.Euler(2) = 26.57
            Case "S3"
                '(58.98, 36.7, 63.43)

                cp.Nom = "S3"
                cp.Fibre = 0
                cp.Euler(0) = 58.98
                cp.Euler(1) = 36.7
                cp.Euler(2) = 63.43

            Case "Dillamore"
                '(90, 27.27, 45)

                cp.Nom = "D"
                cp.Fibre = 0
                cp.Euler(0) = 90
                cp.Euler(1) = 27.27
                cp.Euler(2) = 45


            ' The Alpha, Gamma, Zeta and Beta-fibre labels are built from the form fields _alpha,
            ' _gamma, _zeta and _beta, joined with a digit or an "f" where one is added. Their
            ' text therefore depends on what those fields hold when this function runs.
            Case "Alpha1"
                '(45,0,0)

                cp.Nom = _alpha + "1"
                cp.Fibre = 0
                cp.Euler(0) = 45
                cp.Euler(1) = 0
                cp.Euler(2) = 0
            Case "Alpha2"
                '(51,66,43)

                cp.Nom = _alpha + "2"
                cp.Fibre = 0
                cp.Euler(0) = 51
                cp.Euler(1) = 66
                cp.Euler(2) = 43
            Case "Alpha3"
                '(60,55,45)

                cp.Nom = _alpha + "3"
                cp.Fibre = 0
                cp.Euler(0) = 60
                cp.Euler(1) = 55
                cp.Euler(2) = 45
            Case "Gamma1"
                '(90,55,45)

                cp.Nom = _gamma + "1"
                cp.Fibre = 0
                cp.Euler(0) = 90
                cp.Euler(1) = 55
                cp.Euler(2) = 45
            Case "Gamma2"
                '(90,63,45)

                cp.Nom = _gamma + "2"
                cp.Fibre = 0
                cp.Euler(0) = 90
                cp.Euler(1) = 63
                cp.Euler(2) = 45
            ' Zeta and RotGoss both resolve to (0, 90, 45) and differ only in label, so callers
            ' that compare angles rather than Nom cannot tell the two apart.
            Case "Zeta"
                '(0,90,45)

                cp.Nom = _zeta
                cp.Fibre = 0
                cp.Euler(0) = 0
                cp.Euler(1) = 90
                cp.Euler(2) = 45
            Case "RH1"
                '(24, 90, 30)

                cp.Nom = "H1"
                cp.Fibre = 0
                cp.Euler(0) = 24
                cp.Euler(1) = 90
                cp.Euler(2) = 30
            Case "RH2"
                '(156, 90, 30)

                cp.Nom = "H2"
                cp.Fibre = 0
                cp.Euler(0) = 156
                cp.Euler(1) = 90
                cp.Euler(2) = 30
            Case "S"
                '(59,34,65)

                cp.Nom = "S"
                cp.Fibre = 0
                cp.Euler(0) = 59
                cp.Euler(1) = 34
                cp.Euler(2) = 65
            Case "RotCube"
                '(0,0,45)

                cp.Nom = "RC"
                cp.Fibre = 0
                cp.Euler(0) = 0
                cp.Euler(1) = 0
                cp.Euler(2) = 45
            ' E has no angle comment. Euler(1) is written as 54.7 here, while B, J1, J2 and Bbar
            ' use 54.74, so an exact comparison of angle values treats them as different.
            Case "E"

                cp.Nom = "E"
                cp.Fibre = 0
                cp.Euler(0) = 60
                cp.Euler(1) = 54.7
                cp.Euler(2) = 26.6
            Case "R"
                '(53,	36,	60)

                cp.Nom = "R"
                cp.Fibre = 0
                cp.Euler(0) = 53
                cp.Euler(1) = 36
                cp.Euler(2) = 60
            Case "P"
                '(65,45,0)

                cp.Nom = "P"
                cp.Fibre = 0
                cp.Euler(0) = 65
                cp.Euler(1) = 45
                cp.Euler(2) = 0
            Case "Q"
                '(58,18,0)

                cp.Nom = "Q"
                cp.Fibre = 0
                cp.Euler(0) = 58
                cp.Euler(1) = 18
                cp.Euler(2) = 0
            Case "Goss/Brass"
                '(17,45,0)

                cp.Nom = "GB"
                cp.Fibre = 0
                cp.Euler(0) = 17
                cp.Euler(1) = 45
                cp.Euler(2) = 0
            Case "CopperTwin"
                '(90,74,45)

                cp.Nom = "CT"
                cp.Fibre = 0
                cp.Euler(0) = 90
                cp.Euler(1) = 74
                cp.Euler(2) = 45
            Case "BR"
                '(80,31,34)

                cp.Nom = "BR"
                cp.Fibre = 0
                cp.Euler(0) = 80
                cp.Euler(1) = 31
                cp.Euler(2) = 34

            ' The label "HT" does not follow from the key, so a search by Nom must use "HT" rather
            ' than a tag derived from "Goss/Brass_Twin".
            Case "Goss/Brass_Twin"
                '(55,45,0)

                cp.Nom = "HT"
                cp.Fibre = 0
                cp.Euler(0) = 55
                cp.Euler(1) = 45
                cp.Euler(2) = 0
            Case "RotGoss"
                '(0,90,45)

                cp.Nom = "RG"
                cp.Fibre = 0
                cp.Euler(0) = 0
                cp.Euler(1) = 90
                cp.Euler(2) = 45
            Case "K"
                '(27, 64, 14)

                cp.Nom = "K"
                cp.Fibre = 0
                cp.Euler(0) = 27
                cp.Euler(1) = 64
                cp.Euler(2) = 14
            Case "M"
                '(80, 30, 65)

                cp.Nom = "M"
                cp.Fibre = 0
                cp.Euler(0) = 80
                cp.Euler(1) = 30
                cp.Euler(2) = 65

            ' The Alpha, Lambda and Epsilon fibres let index 1 run from 0 to 360, a full turn,
            ' while the earlier B, P, Y and C fibres stop at 180. Lambda-fibre also pins both
            ' other indices at 0.
            Case "Alpha-fibre"
                'fibre

                cp.Nom = "Af"
                cp.Fibre = 1
                cp.min(0) = 0
                cp.max(0) = 0
                cp.min(1) = 0
                cp.max(1) = 360
                cp.min(2) = 45
                cp.max(2) = 45
            Case "Beta-fibre"
                'fibre

                cp.Nom = _beta + "f"
                cp.Fibre = 1
                ' phi2 runs from 0 to 90 between the path's ends (35.3, 45, 0) and (35.3, 45, 90);
                ' btn_Add adds the path itself point by point.
                cp.min(0) = 35.3
                cp.max(0) = 35.3
                cp.min(1) = 45
                cp.max(1) = 45
                cp.min(2) = 0
                cp.max(2) = 90

            ' Gamma-fibre is the only fibre whose varying index is 0, running from 0 to 360 with
            ' index 1 at 54.74 and index 2 at 45.
            Case "Gamma-fibre"
                'fibre

                cp.Nom = "Gf"
                cp.Fibre = 1
                cp.min(0) = 0
                cp.max(0) = 360
                cp.min(1) = 54.74
                cp.max(1) = 54.74
                cp.min(2) = 45
                cp.max(2) = 45
            Case "Lambda-fibre"
                'fibre

                cp.Nom = "Lf"
                cp.Fibre = 1
                cp.min(0) = 0
                cp.max(0) = 0
                cp.min(1) = 0
                cp.max(1) = 360
                cp.min(2) = 0
                cp.max(2) = 0
            Case "Epsilon-fibre"
                'fibre

                cp.Nom = "Ef"
                cp.Fibre = 1
                cp.min(0) = 90
                cp.max(0) = 90
                cp.min(1) = 0
                cp.max(1) = 360
                cp.min(2) = 45
                cp.max(2) = 45
            ' RotBrass has no angle comment. Its angles swap the second and third values of Brass:
            ' Brass is (35.26, 45, 90) and RotBrass is (35.26, 90, 45).
            Case "RotBrass"
                cp.Nom = "RB"
                cp.Fibre = 0
                cp.Euler(0) = 35.26
                cp.Euler(1) = 90
                cp.Euler(2) = 45




        End Select
        ' Returned whether or not a branch ran, and no error is raised. A caller can detect an
        ' unmatched name only by checking the fields it expects a branch to have set.
        Return cp
    End Function


End Class
