' Maps each detector pixel of the current pattern to a scattering angle, an azimuth and a
' sample-frame direction, and builds averaged or difference patterns from the loaded series. The
' two angle routines read goniometer angles from Le_Cliche_Courant and geometry from le_Detecteur.
' They fill the pattern's per-pixel arrays in radians, then convert them in a second pass by
' dividing by Modulepublicfunction.rad. The summation routines reload and correct every file
' through Read_Cliche and Correction_Cliche_Courant and accumulate into a clone of the current
' pattern. They store the result at list position NB_Cliches and save it as a TIFF.
Option Strict Off
Option Explicit On
Imports System.Math

Partial Public Class X_2D

  ''' <summary>
  ''' Works on the binned grid: for each pixel it builds the lab ray, takes 2θ and γ from it,
  ''' rotates it into the sample frame with phi, khi and theta, derives an absorption ratio,
  ''' declination and azimuth, and optionally flags masked pixels with -1001 in Intensite.
  ''' </summary>
  Private Sub Calcul_Angles_Flo_Landavex()
    ' Mask radius and centre are given in unbinned pixels, so they are divided by Binning to match
    ' iX and iY here.
    Dim Rayon_Masque As Single = Les_Parametres.Masque_bord_rayon / Les_Parametres.Binning
    Dim Cos_2T, Sin_2T, Cos_Khi, Sin_Khi, Cos_Phi, Sin_Phi, Cos_Theta, Sin_Theta As Single
    Dim Cos_Gamma, Sin_Gamma, Sin_Demi_2T, Cos_Demi_2T As Single
    Dim Vx_Ech, Vy_Ech, Vz_Ech, Cos_Azi, X_Pix, Y_Pix As Single
    Dim Gamma, Declinaison, Azimut, Deux_Theta As Single
    Dim Vx, Vy, Vz, Norme, Sin_Incident, Sin_Diffracte, Dist_Pix As Single
    Dim Indice, iX, iY As Long
    ' The squared radius lets the circle test further down compare squared distances without a
    ' square root.
    Dim Rayon_Masque_2 As Single = Rayon_Masque * Rayon_Masque
    Dim X_C_Masque As Single = Les_Parametres.Masque_bord_X_C / Les_Parametres.Binning
    Dim Y_C_Masque As Single = Les_Parametres.Masque_bord_Y_C / Les_Parametres.Binning

    With Le_Cliche_Courant
      Cos_2T = Cos(.Gonio_Deux_Theta * Modulepublicfunction.rad)
      Sin_2T = Sin(.Gonio_Deux_Theta * Modulepublicfunction.rad)
      ' With Complement_Khi set, the angle used is 90° minus Gonio_Khi, so Gonio_Khi = 30 acts as
      ' 60 in every later formula.
      If ModulepublicDeclarations.Lo_X_2D.Complement_Khi Then
        Cos_Khi = Cos(PI / 2 - .Gonio_Khi * Modulepublicfunction.rad)
        Sin_Khi = Sin(PI / 2 - .Gonio_Khi * Modulepublicfunction.rad)
      Else
        Cos_Khi = Cos(.Gonio_Khi * Modulepublicfunction.rad)
        Sin_Khi = Sin(.Gonio_Khi * Modulepublicfunction.rad)
      End If
      Cos_Theta = Cos(.Gonio_Theta * Modulepublicfunction.rad)
      Sin_Theta = Sin(.Gonio_Theta * Modulepublicfunction.rad)
      Cos_Phi = Cos(.Gonio_Phi * Modulepublicfunction.rad)
      Sin_Phi = Sin(.Gonio_Phi * Modulepublicfunction.rad)

      ' ReDim without Preserve returns zero-filled arrays; the flat arrays hold one entry per
      ' binned pixel, the 2-D vector arrays are indexed (iX - 1, iY - 1).
      ReDim .Controle_Azi(.Nb_Pixel_X_bin * .Nb_Pixel_Y_bin - 1)
      ReDim .Controle_Decli(.Nb_Pixel_X_bin * .Nb_Pixel_Y_bin - 1)
      ReDim .Controle_Gamma(.Nb_Pixel_X_bin * .Nb_Pixel_Y_bin - 1)
      ReDim .Tab_2T(.Nb_Pixel_X_bin * .Nb_Pixel_Y_bin - 1)
      ReDim .Facteur_Vol_Abs(.Nb_Pixel_X_bin * .Nb_Pixel_Y_bin - 1)
      ReDim .Vecteur_Diff_X(.Nb_Pixel_X_bin - 1, .Nb_Pixel_Y_bin - 1)
      ReDim .Vecteur_Diff_Y(.Nb_Pixel_X_bin - 1, .Nb_Pixel_Y_bin - 1)
      ReDim .Vecteur_Diff_Z(.Nb_Pixel_X_bin - 1, .Nb_Pixel_Y_bin - 1)

      Indice = -1
      For iY = 1 To .Nb_Pixel_Y_bin
        ' Pixel offset from the beam centre in binned pixels, taken at the pixel middle: centre 10
        ' mm with 0.1 mm pixels gives 100, so iY = 1 yields 1 - 100 - 0.5 = -99.5.
        Y_Pix = iY - le_Detecteur.Y_centre_mm_bin / le_Detecteur.Pixel_Size_Y_mm_bin - 0.5
        For iX = 1 To .Nb_Pixel_X_bin
          X_Pix = iX - le_Detecteur.X_centre_mm_bin / le_Detecteur.Pixel_Size_X_mm_bin - 0.5
          Indice = Indice + 1
          ' Length of the sample-to-pixel vector in pixel units; the rotation by 2θ below keeps
          ' this length, so it also equals Norme.
          Dist_Pix = Sqrt(X_Pix * X_Pix + le_Detecteur.Sample_Distance_px_bin * le_Detecteur.Sample_Distance_px_bin + Y_Pix * Y_Pix)
          ' The lab ray is the detector vector (X_Pix, D) rotated by the detector arm angle
          ' Gonio_Deux_Theta, with the detector Y axis mapped onto lab -X.
          Vx = -Y_Pix
          Vy = le_Detecteur.Sample_Distance_px_bin * Sin_2T + X_Pix * Cos_2T
          Vz = le_Detecteur.Sample_Distance_px_bin * Cos_2T - X_Pix * Sin_2T
          Norme = Sqrt(Vx * Vx + Vy * Vy + Vz * Vz)
          ' Norme is at least Sample_Distance_px_bin, so this branch is reached only with a
          ' near-zero distance; End then stops the whole application.
          If Abs(Norme) > 0.000001 Then
            Vx = Vx / Norme
            Vy = Vy / Norme
            Vz = Vz / Norme
          Else
            MsgBox(" Unable to determine omega ", MsgBoxStyle.OkOnly)
            End
          End If
          ' cos 2θ is the beam-axis component over the ray length: for the pixel at the centre
          ' with the arm at 0°, this is D / D = 1 and 2θ = 0.
          Deux_Theta = Acos((le_Detecteur.Sample_Distance_px_bin * Cos_2T - X_Pix * Sin_2T) / Dist_Pix)
          Sin_Demi_2T = Sin(Deux_Theta / 2)
          Cos_Demi_2T = Cos(Deux_Theta / 2)
          ' γ is the ray's angle around the beam, wrapped from Atan2's (-π, π] into [0, 2π).
          Gamma = Atan2(Vy, Vx)
          If Gamma < 0 Then
            Gamma = Gamma + 2 * PI
          End If
          Cos_Gamma = Cos(-Gamma)
          Sin_Gamma = Sin(-Gamma)

          ' Sample-frame components of the scattering direction, built from half of 2θ, γ and the
          ' three goniometer rotations; they are stored in Vecteur_Diff_X/Y/Z below.
          Vx_Ech = Sin_Demi_2T * (Sin_Phi * Sin_Khi * Sin_Theta + Cos_Phi * Cos_Theta) + Cos_Demi_2T * Cos_Gamma * Sin_Phi * Cos_Khi - Cos_Demi_2T * Sin_Gamma * (Sin_Phi * Sin_Khi * Cos_Theta - Cos_Phi * Sin_Theta)
          Vy_Ech = -Sin_Demi_2T * (Cos_Phi * Sin_Khi * Sin_Theta - Sin_Phi * Cos_Theta) - Cos_Demi_2T * Cos_Gamma * Cos_Phi * Cos_Khi + Cos_Demi_2T * Sin_Gamma * (Cos_Phi * Sin_Khi * Cos_Theta + Sin_Phi * Sin_Theta)
          Vz_Ech = Sin_Demi_2T * Cos_Khi * Sin_Theta - Cos_Demi_2T * Sin_Gamma * Cos_Khi * Cos_Theta - Cos_Demi_2T * Cos_Gamma * Sin_Khi

          ' Incident and diffracted direction sines against the sample surface; their ratio
          ' 2·sinD/(sinI + sinD) is 1 when both are equal.
          Sin_Incident = Cos_Khi * Sin_Theta
          Sin_Diffracte = Sin_Khi * Sin(Deux_Theta) * Cos_Gamma - Cos_Khi * (Sin_Theta * Cos(Deux_Theta) - Cos_Theta * Sin(Deux_Theta) * Sin_Gamma)
          ' A near-zero denominator falls back to a ratio of 1 instead of dividing.
          If Abs(Sin_Diffracte + Sin_Incident) < 0.00001 Then
            .Facteur_Vol_Abs(Indice) = 1
          Else
            .Facteur_Vol_Abs(Indice) = 2 * Sin_Diffracte / (Sin_Incident + Sin_Diffracte)
          End If

          ' Asin(|Vz|) with the exact ends snapped, then 90° minus it, gives acos(|Vz|) in [0,
          ' π/2]: Vz = ±1 gives 0 and Vz = 0 gives π/2, so the sign of Vz is not kept.
          If Abs(Abs(Vz_Ech) - 1) < 1.0E-8 Then
            Declinaison = PI / 2
          ElseIf Abs(Vz_Ech) < 1.0E-8 Then
            Declinaison = 0
          Else
            Declinaison = Asin(Abs(Vz_Ech))
          End If
          Declinaison = PI / 2 - Declinaison

          ' The azimuth comes from the in-plane components: acos when Vy ≥ 0, otherwise 2π minus
          ' it, giving [0, 2π); Vx = 0, Vy = -1 gives 2π - π/2 = 3π/2.
          Cos_Azi = Vx_Ech / Sqrt(Vx_Ech * Vx_Ech + Vy_Ech * Vy_Ech)
          If Abs(Cos_Azi - 1) < 1.0E-8 Then
            Azimut = 0
          ElseIf Abs(Cos_Azi + 1) < 1.0E-8 Then
            Azimut = PI
          ElseIf Vy_Ech >= 0 Then
            Azimut = Acos(Cos_Azi)
          Else
            Azimut = 2 * PI - Acos(Cos_Azi)
          End If

          .Tab_2T(Indice) = Deux_Theta
          .Controle_Gamma(Indice) = Gamma
          .Controle_Azi(Indice) = Azimut
          .Controle_Decli(Indice) = Declinaison
          .Vecteur_Diff_X(iX - 1, iY - 1) = Vx_Ech
          .Vecteur_Diff_Y(iX - 1, iY - 1) = Vy_Ech
          .Vecteur_Diff_Z(iX - 1, iY - 1) = Vz_Ech

          ' Masking only runs when Masque_bord is non-zero; a pixel is set to -1001 when the
          ' geometric test expression is not positive, or when it lies outside the circle.
          If Les_Parametres.Masque_bord <> 0 Then
            If ModulepublicDeclarations.Lo_X_2D.Complement_Khi Then
              If Sin(.Gonio_Khi * Modulepublicfunction.rad) * (Cos(Gamma - PI / 2) * Cos(.Gonio_Theta * Modulepublicfunction.rad) * Sin(Deux_Theta) - Sin(.Gonio_Theta * Modulepublicfunction.rad) * Cos(Deux_Theta)) - Cos(.Gonio_Khi * Modulepublicfunction.rad) * Sin(Gamma - PI / 2) * Sin(Deux_Theta) <= 0 Then
                .Intensite(Indice) = -1001
              End If
            ElseIf Sin(PI / 2 - .Gonio_Khi * Modulepublicfunction.rad) * (Cos(Gamma - PI / 2) * Cos(.Gonio_Theta * Modulepublicfunction.rad) * Sin(Deux_Theta) - Sin(.Gonio_Theta * Modulepublicfunction.rad) * Cos(Deux_Theta)) - Cos(PI / 2 - .Gonio_Khi * Modulepublicfunction.rad) * Sin(Gamma - PI / 2) * Sin(Deux_Theta) <= 0 Then
              .Intensite(Indice) = -1001
            End If
            ' Uses pixel centres: with centre 50 and radius 40, pixel iX = 95 on the centre row
            ' gives 44.5² = 1980.25 > 1600, so it is masked.
            If (iX - X_C_Masque - 0.5) * (iX - X_C_Masque - 0.5) + (iY - Y_C_Masque - 0.5) * (iY - Y_C_Masque - 0.5) > Rayon_Masque_2 Then
              .Intensite(Indice) = -1001
            End If
          End If
        Next iX
      Next iY

      ' Each flat index is visited once, so the loop order here does not matter for the degree
      ' conversion.
      Indice = -1
      For iX = 0 To .Nb_Pixel_X_bin - 1
        For iY = 0 To .Nb_Pixel_Y_bin - 1
          Indice = Indice + 1
          .Tab_2T(Indice) = .Tab_2T(Indice) / Modulepublicfunction.rad
          .Controle_Azi(Indice) = .Controle_Azi(Indice) / Modulepublicfunction.rad
          .Controle_Decli(Indice) = .Controle_Decli(Indice) / Modulepublicfunction.rad
          .Controle_Gamma(Indice) = .Controle_Gamma(Indice) / Modulepublicfunction.rad
        Next iY
      Next iX
    End With
  End Sub

  ''' <summary>
  ''' Unlike the routine above, it takes its loop bounds from Nb_Pixel_X and Nb_Pixel_Y and writes
  ''' no mask or absorption values; Facteur_Vol_Abs stays zero-filled after its ReDim.
  ''' </summary>
  Private Sub Calcul_Angles_7()
    Dim Mat_B(3, 3) As Single
    Dim Cos_2T, Sin_2T, Cos_Khi, Sin_Khi, Cos_Phi, Sin_Phi, Cos_Theta, Sin_Theta As Single
    Dim X_Pix, Y_Pix, V_Y, V_Z, Norme, Ux, Uy, Uz As Single
    Dim Vx_Ech, Vy_Ech, Vz_Ech, Gamma, Declinaison, Azimut, Deux_Theta As Single
    Dim Indice, iX, iY As Long

    With Le_Cliche_Courant
      Cos_2T = Cos(.Gonio_Deux_Theta * Modulepublicfunction.rad)
      Sin_2T = Sin(.Gonio_Deux_Theta * Modulepublicfunction.rad)
      If ModulepublicDeclarations.Lo_X_2D.Complement_Khi Then
        Cos_Khi = Cos(PI / 2 - .Gonio_Khi * Modulepublicfunction.rad)
        Sin_Khi = Sin(PI / 2 - .Gonio_Khi * Modulepublicfunction.rad)
      Else
        Cos_Khi = Cos(.Gonio_Khi * Modulepublicfunction.rad)
        Sin_Khi = Sin(.Gonio_Khi * Modulepublicfunction.rad)
      End If
      Cos_Theta = Cos(.Gonio_Theta * Modulepublicfunction.rad)
      Sin_Theta = Sin(.Gonio_Theta * Modulepublicfunction.rad)
      Cos_Phi = Cos(.Gonio_Phi * Modulepublicfunction.rad)
      Sin_Phi = Sin(.Gonio_Phi * Modulepublicfunction.rad)

      ' Goniometer rotation from phi, khi and theta; the products below use its columns, so the
      ' lab direction is multiplied by the transpose of Mat_B.
      Mat_B(1, 1) = Cos_Phi * Cos_Khi
      Mat_B(1, 2) = -Cos_Phi * Sin_Khi * Sin_Theta - Sin_Phi * Cos_Theta
      Mat_B(1, 3) = -Cos_Phi * Sin_Khi * Cos_Theta + Sin_Phi * Sin_Theta
      Mat_B(2, 1) = Sin_Phi * Cos_Khi
      Mat_B(2, 2) = -Sin_Phi * Sin_Khi * Sin_Theta + Cos_Phi * Cos_Theta
      Mat_B(2, 3) = -Sin_Phi * Sin_Khi * Cos_Theta - Cos_Phi * Sin_Theta
      Mat_B(3, 1) = Sin_Khi
      Mat_B(3, 2) = Cos_Khi * Sin_Theta
      Mat_B(3, 3) = Cos_Khi * Cos_Theta

      ReDim .Controle_Azi(.Nb_Pixel_X * .Nb_Pixel_Y - 1)
      ReDim .Controle_Decli(.Nb_Pixel_X * .Nb_Pixel_Y - 1)
      ReDim .Controle_Gamma(.Nb_Pixel_X * .Nb_Pixel_Y - 1)
      ReDim .Tab_2T(.Nb_Pixel_X * .Nb_Pixel_Y - 1)
      ReDim .Facteur_Vol_Abs(.Nb_Pixel_X * .Nb_Pixel_Y - 1)
      ReDim .Vecteur_Diff_X(.Nb_Pixel_X - 1, .Nb_Pixel_Y - 1)
      ReDim .Vecteur_Diff_Y(.Nb_Pixel_X - 1, .Nb_Pixel_Y - 1)
      ReDim .Vecteur_Diff_Z(.Nb_Pixel_X - 1, .Nb_Pixel_Y - 1)

      ' Indice advances with iY fastest inside each iX here, the reverse of
      ' Calcul_Angles_Flo_Landavex, so the two routines lay out the flat arrays differently.
      Indice = -1
      ' X_Pix depends only on iX, so it is computed once per column.
      For iX = 1 To .Nb_Pixel_X
        X_Pix = iX - le_Detecteur.X_centre_mm_bin / le_Detecteur.Pixel_Size_X_mm_bin - 0.5
        For iY = 1 To .Nb_Pixel_Y
          Indice = Indice + 1
          ' Y is negated relative to Calcul_Angles_Flo_Landavex.
          Y_Pix = -(iY - le_Detecteur.Y_centre_mm_bin / le_Detecteur.Pixel_Size_Y_mm_bin - 0.5)
          ' Same rotation by the arm angle as above, with Z negated; Uz below is then +(D·cos2T -
          ' X·sin2T)/Norme, the same cos 2θ as in the other routine.
          V_Y = le_Detecteur.Sample_Distance_px_bin * Sin_2T + X_Pix * Cos_2T
          V_Z = -le_Detecteur.Sample_Distance_px_bin * Cos_2T + X_Pix * Sin_2T
          Norme = Sqrt(Y_Pix * Y_Pix + V_Y * V_Y + V_Z * V_Z)
          ' On a near-zero norm End terminates the application after the message.
          If Norme > 0.000001 Then
            Ux = -Y_Pix / Norme
            Uy = -V_Y / Norme
            Uz = -V_Z / Norme
          Else
            MsgBox(" Norme très petite ", MsgBoxStyle.OkOnly)
            End
          End If
          ' γ is measured from the Y_Pix axis toward V_Y and wrapped into [0, 2π).
          Gamma = Atan2(V_Y, Y_Pix)
          If Gamma < 0 Then
            Gamma = Gamma + 2 * PI
          End If
          Deux_Theta = Acos(Uz)

          ' U is already unit length here; the fallback sends a degenerate vector along +Z instead
          ' of dividing by zero.
          Norme = Sqrt(Ux * Ux + Uy * Uy + Uz * Uz)
          If Norme < 0.000001 Then
            Ux = 0
            Uy = 0
            Uz = 1
          Else
            Ux = Ux / Norme
            Uy = Uy / Norme
            Uz = Uz / Norme
          End If

          ' The transpose product takes the lab direction into the sample frame.
          Vx_Ech = Mat_B(1, 1) * Ux + Mat_B(2, 1) * Uy + Mat_B(3, 1) * Uz
          Vy_Ech = Mat_B(1, 2) * Ux + Mat_B(2, 2) * Uy + Mat_B(3, 2) * Uz
          Vz_Ech = Mat_B(1, 3) * Ux + Mat_B(2, 3) * Uy + Mat_B(3, 3) * Uz

          ' Declination is acos(Vz) over the full [0, π] with the ends and the equator snapped
          ' exactly, so the sign of Vz is kept here.
          If Abs(Vz_Ech - 1) < 1.0E-8 Then
            Declinaison = 0
          ElseIf Abs(Vz_Ech + 1) < 1.0E-8 Then
            Declinaison = PI
          ElseIf Abs(Vz_Ech) < 0.000001 Then
            Declinaison = PI / 2
          Else
            Declinaison = Acos(Vz_Ech)
          End If

          ' The azimuth is shifted by -90° and wrapped: Vx = 1, Vy = 0 gives 0 - π/2, then 3π/2.
          Azimut = Atan2(Vy_Ech, Vx_Ech)
          Azimut = Azimut - PI / 2
          If Azimut < 0 Then
            Azimut = Azimut + 2 * PI
          End If

          .Controle_Gamma(Indice) = Gamma
          .Tab_2T(Indice) = Deux_Theta
          .Controle_Azi(Indice) = Azimut
          .Controle_Decli(Indice) = Declinaison
          .Vecteur_Diff_X(iX - 1, iY - 1) = Vx_Ech
          .Vecteur_Diff_Y(iX - 1, iY - 1) = Vy_Ech
          .Vecteur_Diff_Z(iX - 1, iY - 1) = Vz_Ech
        Next iY
      Next iX

      ' The same in-place conversion to degrees as in the first routine.
      Indice = -1
      For iX = 0 To .Nb_Pixel_X - 1
        For iY = 0 To .Nb_Pixel_Y - 1
          Indice = Indice + 1
          .Tab_2T(Indice) = .Tab_2T(Indice) / Modulepublicfunction.rad
          .Controle_Azi(Indice) = .Controle_Azi(Indice) / Modulepublicfunction.rad
          .Controle_Decli(Indice) = .Controle_Decli(Indice) / Modulepublicfunction.rad
          .Controle_Gamma(Indice) = .Controle_Gamma(Indice) / Modulepublicfunction.rad
        Next iY
      Next iX
    End With
  End Sub

  ''' <summary>
  ''' Averages all NB_Cliches patterns after the usual correction and appends the mean to
  ''' Les_Cliches as Sum.tif with indice NB_Cliches.
  ''' </summary>
  Public Sub Calcul_Somme(ByRef Dirname2D As String)
    Public_Functions.debut_PGB("The summation of the patterns is in progress", 0, 0)
    ' The clone supplies the size and metadata for the result, and its intensities are then
    ' cleared.
    Le_Cliche_Somme = Le_Cliche_Courant.Deep_Clone()
    For iPix As Integer = 0 To Le_Cliche_Somme.Intensite.Length - 1
      Le_Cliche_Somme.Intensite(iPix) = 0
    Next
    ' Each pattern is reloaded from disk into Le_Cliche_Courant and corrected before it is added,
    ' so the sum uses corrected data.
    For iCliche As Integer = 0 To NB_Cliches - 1
      Public_Functions.active_PGB(iCliche, NB_Cliches, 0, 0)
      Read_Cliche(iCliche, Dirname2D & "\" & Les_Cliches(iCliche).Nom_Fichier, True)
      Correction_Cliche_Courant(Dirname2D)
      For iPix As Integer = 0 To Le_Cliche_Courant.Intensite.Length - 1
        Le_Cliche_Somme.Intensite(iPix) += Le_Cliche_Courant.Intensite(iPix)
      Next
      Application.DoEvents()
    Next
    ' Dividing by the pattern count turns the sum into a per-pixel mean.
    For iPix As Integer = 0 To Le_Cliche_Courant.Intensite.Length - 1
      Le_Cliche_Somme.Intensite(iPix) = Le_Cliche_Somme.Intensite(iPix) / NB_Cliches
    Next
    ' A previous sum or difference sits at position NB_Cliches; removing it first keeps the new
    ' result at that same slot after Add.
    If Les_Cliches.Count > NB_Cliches Then
      Les_Cliches.RemoveAt(NB_Cliches)
    End If
    Le_Cliche_Somme.indice = NB_Cliches
    Le_Cliche_Somme.Nom_Fichier = "Sum.tif"
    ' The result becomes the current pattern, with Intensite_CCD set to the averaged values so
    ' both arrays agree.
    Le_Cliche_Courant = Le_Cliche_Somme.Deep_Clone()
    For iPix As Integer = 0 To Le_Cliche_Courant.Intensite.Length - 1
      Le_Cliche_Courant.Intensite_CCD(iPix) = Le_Cliche_Somme.Intensite(iPix)
    Next
    ' Current_Cliche points at the new slot NB_Cliches.
    Current_Cliche = Le_Cliche_Somme.indice
    Save_to_TIFF(Dirname2D & "\" & Le_Cliche_Somme.Nom_Fichier, NB_Cliches)
    Les_Cliches.Add(Le_Cliche_Somme)
    Flag_Somme = True
    Public_Functions.fin_PGB()
  End Sub

  ''' <summary>
  ''' Accumulates the absolute pixel-wise change between each pair of consecutive corrected patterns
  ''' and stores it in the same slot and file name as a sum.
  ''' </summary>
  Public Sub Calcul_Difference(ByRef Dirname2D As String)
    Public_Functions.debut_PGB("The summation of the patterns differencies is in progress", 0, 0)
    Le_Cliche_Difference = Le_Cliche_Courant.Deep_Clone()
    Dim Intensite_Prec() As Single
    For iPix As Integer = 0 To Le_Cliche_Difference.Intensite.Length - 1
      Le_Cliche_Difference.Intensite(iPix) = 0
    Next
    ' Runs over NB_Cliches - 1 pairs (i, i + 1), so every inner pattern is read and corrected
    ' twice.
    For iCliche As Integer = 0 To NB_Cliches - 1 - 1
      Public_Functions.active_PGB(iCliche, NB_Cliches, 0, 0)
      Read_Cliche(iCliche, Dirname2D & "\" & Les_Cliches(iCliche).Nom_Fichier, True)
      Correction_Cliche_Courant(Dirname2D)
      ' The copy keeps pattern i's corrected values, because the next Read_Cliche loads pattern i
      ' + 1 into Le_Cliche_Courant.
      Intensite_Prec = CType(Le_Cliche_Courant.Intensite.Clone(), Single())
      Read_Cliche(iCliche + 1, Dirname2D & "\" & Les_Cliches(iCliche + 1).Nom_Fichier, True)
      Correction_Cliche_Courant(Dirname2D)
      For iPix As Integer = 0 To Le_Cliche_Courant.Intensite.Length - 1
        Le_Cliche_Difference.Intensite(iPix) += Abs(Le_Cliche_Courant.Intensite(iPix) - Intensite_Prec(iPix))
      Next
    Next
    ' The divisor is NB_Cliches, not the number of pairs: with 3 patterns, the 2 accumulated
    ' differences are divided by 3.
    For iPix As Integer = 0 To Le_Cliche_Courant.Intensite.Length - 1
      Le_Cliche_Difference.Intensite(iPix) = Le_Cliche_Difference.Intensite(iPix) / NB_Cliches
    Next
    ' Same slot handling as Calcul_Somme, so a difference and a sum share position NB_Cliches and
    ' the name Sum.tif.
    If Les_Cliches.Count > NB_Cliches Then
      Les_Cliches.RemoveAt(NB_Cliches)
    End If
    Le_Cliche_Difference.indice = NB_Cliches
    Le_Cliche_Difference.Nom_Fichier = "Sum.tif"
    Le_Cliche_Courant = Le_Cliche_Difference.Deep_Clone()
    For iPix As Integer = 0 To Le_Cliche_Courant.Intensite.Length - 1
      Le_Cliche_Courant.Intensite_CCD(iPix) = Le_Cliche_Difference.Intensite(iPix)
    Next
    Current_Cliche = Le_Cliche_Difference.indice
    Save_to_TIFF(Dirname2D & "\" & Le_Cliche_Difference.Nom_Fichier, NB_Cliches)
    Les_Cliches.Add(Le_Cliche_Difference)
    Flag_Somme = True
    Public_Functions.fin_PGB()
  End Sub

  ''' <summary>
  ''' Detector geometry in both raw CCD and binned form; the angle routines read the _bin centre,
  ''' pixel size and sample distance fields.
  ''' </summary>
  Public Structure Detecteur_X_2D
    Public header_1() As Char
    Public header_2() As Char
    Public Rotate_CCD As Integer
    Public Flip_LR_CCD As Integer
    Public Flip_UD_CCD As Integer
    Public binning_X_CCD As Integer
    Public binning_Y_CCD As Integer
    Public NbpixX_CCD As Integer
    Public NbpixY_CCD As Integer
    Public NbpixX_bin As Integer
    Public NbpixY_bin As Integer
    Public Nb_Bit_Pixel As Integer
    Public pixel_size_X_mm As Single
    Public pixel_size_Y_mm As Single
    Public Pixel_Size_X_mm_bin As Single
    Public Pixel_Size_Y_mm_bin As Single
    Public Sample_Distance_px As Single
    Public Sample_Distance_px_bin As Single
    Public Sample_Distance_mm As Single
    Public X_centre_CCD As Single
    Public Y_centre_CCD As Single
    Public X_centre_mm As Single
    Public Y_centre_mm As Single
    Public X_centre_mm_bin As Single
    Public Y_centre_mm_bin As Single
    Public rot1_deg As Single
    Public rot2_deg As Single
    Public rot3_deg As Single
    Public Temperature_CCD As Single
    Public Flood_Fill_Values() As Single
    Public Dead_Pixels() As X_2D_Zones
    Public Dividing_Factor As Single
  End Structure

  Public Structure Neutron_Bloc
    Public Nom As String
    Public type As Boolean
    Public data_type As Integer
    Public data_Nb As Integer
    Public data_I() As Integer
    Public data_R() As Single
    Public data_txt() As String
  End Structure

  Public Structure Neutron_Complexe_Data
    Public data_type As Byte
    Public Nb_Data As Integer
  End Structure

  ''' <summary>
  ''' An inclusive rectangle of pixel bounds with a display colour and a selection flag; Dead_Pixels
  ''' holds a list of these.
  ''' </summary>
  Public Structure X_2D_Zones
    Public X_min As Integer
    Public Y_min As Integer
    Public X_max As Integer
    Public Y_max As Integer
    Public Couleur As Color
    Public checked As Boolean
  End Structure
End Class
