Imports System.Drawing.Imaging
Imports System.Windows.Media.Animation
Imports Accord.Math
Imports Accord.Math.Geometry
Imports Accord.Statistics.Models.Regression.Linear
Imports TensileTest

Partial Public Class TEM_Condition_2_Ondes
  Inherits Form

  Public Class Spot
    Public Center As PointF '< Coordinates of the spot center
    Public Intensity As Double '< Mean grey level intensity
    Public Area As Integer '< Number of pixels
    Public Diameter As Double '< Diameter of the equivalent circle
    Public Angle As Single
    Public Dhkl As Single
    Public dist_to_PC As Single
    Public leplantrouve As un_plan
    Public h_find As Single
    Public k_find As Single
    Public l_find As Single
    Public fam_find As String
  End Class
  Public Class SpotDir2D
    Public dx As Single
    Public dy As Single
    Public fam As Integer
    Public diam As Single
    Public bin As Integer
  End Class
  Public Class EulerOrientation
    Public Phi1 As Single
    Public Phi As Single
    Public Phi2 As Single
    Public Cost As Single
  End Class

  Public Class TheoreticalBand
    Public Angle As Single
    Public DistanceCenter As Single
    Public Width As Single
  End Class
  Public Class un_plan_projete
    Public plan As un_plan
    Public PT1 As PointF
    Public PT2 As PointF
    Public Angle As Single
    Public DistanceCenter As Single
    Public Largeur As Single
    Public h As Single
    Public k As Single
    Public l As Single
    Public dhkl As Single
  End Class
  Public Class Orientation
    Public Phi1 As Single
    Public Phi As Single
    Public Phi2 As Single
    Public les_plans_theo As List(Of un_plan_projete)
    Public Score As Single
    Public Cost As Single
  End Class

  Public Class TheoreticalTriplet
    Public P1 As un_plan
    Public P2 As un_plan
    Public P3 As un_plan
    Public Angles(2) As Single
  End Class

  Public Class AngleTriplet
    Public B1 As Band
    Public B2 As Band
    Public B3 As Band
    Public Angles(2) As Single
    Public Score As Single
  End Class

  Public Class Band
    Public P1 As PointF
    Public P2 As PointF
    Public P1N As PointF
    Public P2N As PointF
    Public Width As Single
    Public AngleRad As Single
    Public DistanceCenter As Single
    Public bandes_candidates As List(Of une_bande_candidate)
    Public best_candidate As une_bande_candidate

    Public Sub Change_best_candidate(value As une_bande_candidate)
      best_candidate = value
    End Sub
  End Class

  Private Function associate_spots_with_bands(pb As PictureBox) As List(Of Spot)
    Dim output As New List(Of Spot)

    Dim bmp As New Bitmap(pb.ClientSize.Width, pb.ClientSize.Height, PixelFormat.Format32bppArgb)
    Dim g As Graphics = Graphics.FromImage(bmp)
    g.SmoothingMode = Drawing2D.SmoothingMode.AntiAlias
    les_spots_trouves = New List(Of Spot)

    For Each s As Spot In spots
      Dim ctr As PointF = ImageToPictureBox(s.Center, pb)
      Dim r As Single = CSng(s.Diameter / 2.0 * GetZoomRatio(pb))

      g.DrawEllipse(Pens.Red, ctr.X - r, ctr.Y - r, 2 * r, 2 * r)
      g.FillEllipse(Brushes.Pink, ctr.X - 2, ctr.Y - 2, 4, 4)
      '-----
      Dim leSpot As New Spot
      leSpot.Diameter = s.Diameter
      leSpot.Center = s.Center
      ' Area is rebuilt from the diameter as a circle (π/4·D²), so it can differ from the pixel
      ' count: D = 4 gives 12.57, stored as 13.
      leSpot.Area = CInt(Math.PI / 4.0 * leSpot.Diameter ^ 2)
      leSpot.Intensity = s.Intensity
      leSpot.fam_find = s.fam_find

      ' The pattern centre is given as a fraction of the PictureBox size, e.g. 0.5 × 800 = 400.
      ' Center stays in image pixels here, while DrawSpotsOnPictureBox stores PictureBox pixels.
      Dim xc As Single = CSng(NUD_PCX.Value) * pb.Width
      Dim yc As Single = CSng(NUD_PCY.Value) * pb.Height
      leSpot.dist_to_PC = Math.Sqrt((xc - ctr.X) ^ 2 + (yc - ctr.Y) ^ 2)

      'on calcule la valeur du dhkl associé au spot /
      ' L = (dhkl*Dispcam)/(Lambda*d)

      Dim L As Single = le_microscope.Detector_Sample_Det_Dist_mm /
             le_microscope.Detector_taille_du_pixels_mm *
             le_microscope.Beam_lambda_nm

      Dim dh As Single
      ' If L is not positive, dh stays 0. A spot sitting exactly on the centre gives dist_to_PC =
      ' 0 and an infinite dh. Example: L = 1000, dist = 100 gives 1000 / 100 / 2 * 10 = 50.
      If L > 0 Then
        dh = L / leSpot.dist_to_PC / 2 * 10 ' on examine le dhkl
      End If
      leSpot.Dhkl = dh

      'on calcule l'angle / centre

      Dim dx = CSng(ctr.X - xc)
      Dim dy = CSng(ctr.Y - yc)
      ' The angle is in radians in [0, 2π) from +X. Image Y points down, so the angle grows
      ' clockwise on screen.
      leSpot.Angle = CSng(AngleRad_0_2PI(dx, dy))
      '-------------           

      'on lui trouve un plan en 
      Dim seuil_angle As Single = 15
      Dim seuil_dhkl As Single = 0.1 '10% dhkl
      Dim poids_dist As Single = 1.0F  ' facteur, à ajuster
      Dim poids_dhkl As Single = 50.0F ' facteur, à ajuster

      Dim bestScore As Single = Single.MaxValue
      Dim leplanTrouve As un_plan = Nothing

      For Each lplan In les_plans_indexation
        ' Each plane has two symmetric spots. spot1 gives (h k l) and spot2 gives the negated
        ' indices.
        For Idx = 0 To 1
          Dim p As PointF = lplan.spot1
          If Idx = 1 Then p = lplan.spot2
          Dim dx1 = ctr.X - p.X
          Dim dy1 = ctr.Y - p.Y
          Dim D As Single = Math.Sqrt(dx1 * dx1 + dy1 * dy1)

          If D > seuil_angle Then Continue For

          Dim d_dhkl As Single = Math.Abs(leSpot.Dhkl - lplan.dhkl) / lplan.dhkl
          If d_dhkl > seuil_dhkl Then Continue For

          ' Example: D = 5 and a 4 % dhkl error give 5 + 50 × 0.04 = 7. A 1 % dhkl error weighs as
          ' much as 0.5 pixel.
          Dim score As Single = poids_dist * D + poids_dhkl * d_dhkl

          ' The comparison is strict, so on a tie the first plane in the list wins. If no plane
          ' passes both limits, the indices stay 0 and fam_find keeps the value copied from s.
          If score < bestScore Then
            bestScore = score
            leplanTrouve = lplan
            If Idx = 0 Then
              leSpot.h_find = leplanTrouve.h_int
              leSpot.k_find = leplanTrouve.k_int
              leSpot.l_find = leplanTrouve.l_int
              leSpot.leplantrouve = leplanTrouve
              leSpot.fam_find = leplanTrouve.lafamille
            Else
              leSpot.h_find = -leplanTrouve.h_int
              leSpot.k_find = -leplanTrouve.k_int
              leSpot.l_find = -leplanTrouve.l_int
              leSpot.leplantrouve = leplanTrouve
              leSpot.fam_find = leplanTrouve.lafamille
            End If
          End If
        Next
      Next


      'on dessine les h,k,l.
      Dim texte As String = "(" & Math.Abs(leSpot.h_find) & "" & Math.Abs(leSpot.k_find) & "" & Math.Abs(leSpot.l_find) & ")"
      Dim fnt As New Font("Arial", 11, FontStyle.Bold)
      Dim brush As New SolidBrush(Color.Orange)
      Dim textSize As SizeF = g.MeasureString(texte, fnt)

      ' Position initiale du texte (décalage à droite de l’ellipse)
      Dim textX As Single = ctr.X + 8
      Dim textY As Single = ctr.Y + 8

      ' Empêche le texte de dépasser à droite
      If textX + textSize.Width > pb.ClientSize.Width Then
        textX = ctr.X - textSize.Width - 8
      End If

      ' Empêche le texte de dépasser en bas
      If textY + textSize.Height > pb.ClientSize.Height Then
        textY = ctr.Y - textSize.Height - 8
      End If

      ' Optionnel : empêcher aussi les débordements à gauche ou en haut
      textX = Math.Max(0, Math.Min(textX, pb.ClientSize.Width - textSize.Width))
      textY = Math.Max(0, Math.Min(textY, pb.ClientSize.Height - textSize.Height))

      ' On dessine donc les hkl
      g.DrawString(texte, fnt, brush, textX, textY)
      fnt.Dispose()
      brush.Dispose()

      output.Add(leSpot)
    Next

    ' The overlay bitmap starts fully transparent, so the BackgroundImage still shows under the
    ' circles and labels.
    g.Dispose()
    Dim oldImage As Image = pb.Image
    pb.Image = bmp
    If oldImage IsNot Nothing Then oldImage.Dispose()

    Return output

  End Function


  ''' <summary>
  ''' This draws the spots and labels them by dhkl alone. It fills les_spots_trouves with centres
  ''' and diameters in PictureBox pixels, then appends the matching family labels of phase 0 to
  ''' familyspot_trouve.
  ''' </summary>
  Public Sub DrawSpotsOnPictureBox(pb As PictureBox, spots As List(Of Spot))
    ' Créer une nouvelle image et un Graphics pour dessiner
    Dim bmp As New Bitmap(pb.ClientSize.Width, pb.ClientSize.Height, Imaging.PixelFormat.Format32bppArgb)
    Dim g As Graphics = Graphics.FromImage(bmp)
    g.SmoothingMode = Drawing2D.SmoothingMode.AntiAlias

    les_spots_trouves = New List(Of Spot)
    ' Dessine chaque spot
    For Each s As Spot In spots

      ' Conversion du centre en coordonnées pb
      Dim ctr As PointF = ImageToPictureBox(s.Center, pb)

      ' Calcul du rayon dans le système pb avec zoom
      Dim r As Single = CSng(s.Diameter / 2.0 * GetZoomRatio(pb))

      ' Draw the outline of the spot
      g.DrawEllipse(Pens.GreenYellow, ctr.X - r, ctr.Y - r, 2 * r, 2 * r)
      g.FillEllipse(Brushes.OrangeRed, ctr.X - 2, ctr.Y - 2, 4, 4)

      Dim leSpot As New Spot
      leSpot.Diameter = s.Diameter * GetZoomRatio(pb)
      leSpot.Center = New PointF(ctr.X, ctr.Y)
      leSpot.Area = CInt(Math.PI / 4.0 * leSpot.Diameter ^ 2)
      leSpot.Intensity = s.Intensity
      'on calcule sa distance au centre
      Dim xc As Single = CSng(NUD_PCX.Value) * PB_Diff_Diag.Width
      Dim yc As Single = CSng(NUD_PCY.Value) * PB_Diff_Diag.Height
      leSpot.dist_to_PC = Math.Sqrt((xc - leSpot.Center.X) ^ 2 + (yc - leSpot.Center.Y) ^ 2)

      'on calcule la valeur du dhkl associé au spot /
      ' L = (dhkl*Dispcam)/(Lambda*d)

      Dim L As Single = le_microscope.Detector_Sample_Det_Dist_mm /
             le_microscope.Detector_taille_du_pixels_mm *
             le_microscope.Beam_lambda_nm

      Dim dh As Single
      If L > 0 Then
        dh = L / leSpot.dist_to_PC / 2 * 10 ' on examine le dhkl
      End If
      leSpot.Dhkl = dh

      'on calcule l'angle / centre

      Dim dx = CSng(leSpot.Center.X - xc)
      Dim dy = CSng(leSpot.Center.Y - yc)
      leSpot.Angle = CSng(AngleRad_0_2PI(dx, dy))
      '-------------           

      'on lui trouve un plan en 
      ' Paramètres
      Dim seuil_dhkl As Single = 0.1 '10% dhkl, à ajuster

      Dim bestScore As Single = Single.MaxValue
      Dim leplanTrouve As un_plan = Nothing

      For Each lplan In les_plans
        For Idx = 0 To 1
          Dim p As PointF = lplan.spot1
          If Idx = 1 Then p = lplan.spot2
          Dim dx1 = leSpot.Center.X - p.X
          Dim dy1 = leSpot.Center.Y - p.Y
          Dim D As Single = Math.Sqrt(dx1 * dx1 + dy1 * dy1)

          Dim d_dhkl As Single = Math.Abs(leSpot.Dhkl - lplan.dhkl) / lplan.dhkl
          If d_dhkl > seuil_dhkl Then Continue For

          Dim score As Single = d_dhkl

          If score < bestScore Then
            bestScore = score
            leplanTrouve = lplan
            If Idx = 0 Then
              leSpot.h_find = leplanTrouve.h_int
              leSpot.k_find = leplanTrouve.k_int
              leSpot.l_find = leplanTrouve.l_int
              leSpot.leplantrouve = leplanTrouve
              leSpot.fam_find = leplanTrouve.lafamille
            Else
              leSpot.h_find = -leplanTrouve.h_int
              leSpot.k_find = -leplanTrouve.k_int
              leSpot.l_find = -leplanTrouve.l_int
              leSpot.leplantrouve = leplanTrouve
              leSpot.fam_find = leplanTrouve.lafamille
            End If
          End If
        Next
      Next


      'on dessine les h,k,l.
      Dim texte As String = "(" & Math.Abs(leSpot.h_find) & "" & Math.Abs(leSpot.k_find) & "" & Math.Abs(leSpot.l_find) & ")"
      Dim fnt As New Font("Arial", 11, FontStyle.Bold)
      Dim brush As New SolidBrush(Color.DodgerBlue)
      Dim textSize As SizeF = g.MeasureString(texte, fnt)

      ' Position initiale du texte (décalage à droite de l’ellipse)
      Dim textX As Single = ctr.X + 8
      Dim textY As Single = ctr.Y + 8

      ' Empêche le texte de dépasser à droite
      If textX + textSize.Width > pb.ClientSize.Width Then
        textX = ctr.X - textSize.Width - 8
      End If

      ' Empêche le texte de dépasser en bas
      If textY + textSize.Height > pb.ClientSize.Height Then
        textY = ctr.Y - textSize.Height - 8
      End If

      ' Optionnel : empêcher aussi les débordements à gauche ou en haut
      textX = Math.Max(0, Math.Min(textX, pb.ClientSize.Width - textSize.Width))
      textY = Math.Max(0, Math.Min(textY, pb.ClientSize.Height - textSize.Height))

      ' On dessine donc les hkl
      g.DrawString(texte, fnt, brush, textX, textY)
      fnt.Dispose()
      brush.Dispose()
      les_spots_trouves.Add(leSpot)
    Next

    'liste des familles communes

    For Each aSpot In les_spots_trouves
      Dim texte As String = "(" & Math.Abs(aSpot.h_find) & "" & Math.Abs(aSpot.k_find) & "" & Math.Abs(aSpot.l_find) & ")"
      For Each lphase In les_phases(0).les_familles_de_plans
        Dim toto As String = "(" & lphase.h & "" & lphase.k & "" & lphase.l & ")"
        If texte = toto Then
          familyspot_trouve.Add(toto)
        End If
      Next
    Next
    ' Distinct removes labels repeated across spots or calls and keeps first-seen order.
    familyspot_trouve = familyspot_trouve.Distinct().ToList()
    ' Afficher le résultat
    g.Dispose()
    Dim oldImage As Image = pb.Image
    pb.Image = bmp
    If oldImage IsNot Nothing Then oldImage.Dispose()


  End Sub


  Public Structure une_bande
    Public h As Single
    Public k As Single
    Public l As Single
    Public dhkl As Single
    Public fact_struct As Single
    Public largeur As Single
    Public couleur As Color
    Public laphase As Structure_Phase
    Public pt1 As PointF
    Public pt2 As PointF
    Public spot1 As PointF
    Public spot2 As PointF
    Public PF_pt1 As PointF
    Public PF_ptsym As PointF

    Public Sub Changept1(value As PointF)
      pt1 = value
    End Sub

    Public Sub Changept2(value As PointF)
      pt2 = value
    End Sub

  End Structure

  ''' <summary>
  ''' IsEquivalent accepts any common ratio, including a negative one. So (1,1,0) matches (2,2,0)
  ''' and (-1,-1,0). The ratios are compared exactly as floats. An all-zero plane matches only
  ''' another all-zero plane.
  ''' </summary>
  Public Class plan
    Public H As Single
    Public K As Single
    Public L As Single

    Public Function IsEquivalent(other As plan) As Boolean
      ' Tableau des composantes du premier plan
      Dim component1() As Single = {H, K, L}
      ' Tableau des composantes du second plan
      Dim component2() As Single = {other.H, other.K, other.L}
      Dim ratio As Single = 0
      Dim ratioDefined As Boolean = False

      For i = 0 To 2
        If component1(i) <> 0 Then
          If Not ratioDefined Then
            ' Calculer le ratio pour la première composante non nulle
            ratio = component2(i) / component1(i)
            ratioDefined = True
          ElseIf component2(i) / component1(i) <> ratio Then
            ' Si le ratio est différent, les plans ne sont pas équivalents
            Return False
          End If
        ElseIf component2(i) <> 0 Then
          ' Si une composante du premier plan est zéro et l'autre ne l'est pas, les plans ne sont pas équivalents
          Return False
        End If
      Next

      ' Si le ratio est trouvé pour toutes les composantes
      Return True
    End Function
  End Class

  Public Structure vecteur4
    Public H As Single
    Public K As Single
    Public I As Single
    Public L As Single

    Public Function Normalize() As vecteur4
      Dim len As Double = Math.Sqrt(H * H + K * K + I * I + L * L)
      If len = 0 Then Return Me
      Return New vecteur4 With {
            .H = CSng(H / len),
            .K = CSng(K / len),
            .I = CSng(I / len),
            .L = CSng(L / len)
        }
    End Function

    Public Function IsColinear(other As vecteur4,
            Optional tolerance As Double = 0.000001) As Boolean

      Dim u = Normalize()
      Dim v = other.Normalize()

      Dim dot = u.H * v.H + u.K * v.K + u.I * v.I + u.L * v.L

      Return Math.Abs(Math.Abs(dot) - 1.0) < tolerance
    End Function

    ''' <summary>
    ''' A plane and its opposite are the same plane.
    ''' </summary>
    Public Function EstIdentiqueAuPlan(other As vecteur4) As Boolean
      Return EstIdentiqueADirection(other) OrElse (H = -other.H AndAlso K = -other.K AndAlso I = -other.I AndAlso L = -other.L)
    End Function

    Public Function EstIdentiqueADirection(other As vecteur4) As Boolean
      Return H = other.H AndAlso K = other.K AndAlso I = other.I AndAlso L = other.L
    End Function
  End Structure

  ''' <summary>
  ''' un_plan is a value type. Reading it from a List gives a copy, so the Change methods called on
  ''' that copy leave the list element unchanged.
  ''' </summary>
  Public Structure un_plan
    Public lafamille As String 'trouver ici la famille du plan
    Public h As Single 'ici on va trouver un indice de zone pour faire comme dans les autres cartes. non ?
    Public k As Single
    Public l As Single
    Public h_int As Integer
    Public k_int As Integer
    Public l_int As Integer
    Public dhkl As Single
    Public fact_struct As Single 'facteur de structure pas normé
    Public fact_struct_norm As Single 'facteur de structure normé
    Public intensity As Single
    Public couleur As Color
    Public laphase As Integer
    Public largeur As Single
    Public laphasefull As Structure_Phase
    Public pt1 As PointF
    Public pt2 As PointF
    Public spot1 As PointF
    Public spot2 As PointF
    Public spot_intens As Single
    Public spot_diameter As Single
    Public spot_angle0_2pi_1 As Single
    Public spot_angle0_2pi_2 As Single
    Public PF_pt1 As PointF
    Public PF_ptsym As PointF

    Public Sub Changept1(value As PointF)
      pt1 = value
    End Sub

    Public Sub Changept2(value As PointF)
      pt2 = value
    End Sub

    Public Sub Changespot1(value As PointF)
      spot1 = value
    End Sub

    Public Sub Changespot2(value As PointF)
      spot2 = value
    End Sub

    Public Sub ChangePF_pt1(value As PointF)
      PF_pt1 = value
    End Sub

    Public Sub ChangePF_ptsym(value As PointF)
      PF_ptsym = value
    End Sub

    Public Sub Changephasefull(value As Structure_Phase)
      laphasefull = value
    End Sub

    Public Sub Changelargeur(value As Single)
      largeur = value
    End Sub

    Public Sub Changespot_intens(value As Single)
      spot_intens = value
    End Sub

    Public Sub Changespot_angle1(value As Single)
      spot_angle0_2pi_1 = value
    End Sub

    Public Sub Changespot_angle2(value As Single)
      spot_angle0_2pi_2 = value
    End Sub

    Public Sub Changespot_diameter(value As Single)
      spot_diameter = value
    End Sub
  End Structure



  ''' <summary>
  ''' Gives the shortest separation in [0, π] for angles in [0, 2π). Example: 0.1 and 6.2 give 6.1,
  ''' folded to 2π − 6.1 ≈ 0.18.
  ''' </summary>
  Public Function AngleDiff(a As Single, b As Single) As Single
    Dim d As Single = Math.Abs(a - b)
    If d > Math.PI Then d = 2 * Math.PI - d
    Return d
  End Function

  ''' <summary>
  ''' Atan2 returns (−π, π] and is shifted to [0, 2π). Example: (0, −1) gives −π/2, which becomes
  ''' 3π/2.
  ''' </summary>
  Function AngleRad_0_2PI(x As Double, y As Double) As Double
    Dim angle As Double = Math.Atan2(y, x)
    If angle < 0 Then angle += 2 * Math.PI
    Return angle
  End Function

  Function SpotVector(lesp As Spot, xc As Single, yc As Single, L As Single) As Double()
    ' Détermine le vecteur de direction entre PC et un spot détecté
    Dim g = New Double(2) {}
    g(0) = lesp.Center.X - xc
    g(1) = lesp.Center.Y - yc
    g(2) = L
    Normalize(g)
    Return g
  End Function
  Function HKLVector(lp As un_plan) As Double()
    ' Forme le vecteur de direction de la bande HKL autour du centre BC
    Dim h = New Double(2) {}
    h(0) = lp.h
    h(1) = lp.k
    h(2) = lp.l
    Normalize(h)
    Return h
  End Function

  Public Function Dist(p1 As PointF, p2 As PointF) As Single
    Return CSng(Math.Sqrt((p1.X - p2.X) ^ 2 + (p1.Y - p2.Y) ^ 2))
  End Function
  ''' <summary>
  ''' This is the Zoom-mode scale and needs a BackgroundImage. Example: a 2048×2048 image in an
  ''' 800×600 box gives min(0.39, 0.29) ≈ 0.293.
  ''' </summary>
  Public Function GetZoomRatio(pb As PictureBox) As Single
    Dim img = pb.BackgroundImage
    Return Math.Min(pb.ClientSize.Width / img.Width, pb.ClientSize.Height / img.Height)
  End Function
  Public Function GetZoomRect(pb As PictureBox) As RectangleF
    Dim zoom = GetZoomRatio(pb)
    Dim img = pb.BackgroundImage
    Dim w = img.Width * zoom
    Dim h = img.Height * zoom
    Dim offsetX = (pb.ClientSize.Width - w) / 2
    Dim offsetY = (pb.ClientSize.Height - h) / 2
    Return New RectangleF(offsetX, offsetY, w, h)
  End Function
  ''' <summary>
  ''' The image is letterboxed and centred. With the example above, zw = 600 and offsetX = 100, so
  ''' image point (1024, 1024) maps to (400, 300).
  ''' </summary>
  Function ImageToPictureBox(pt As PointF, pb As PictureBox) As PointF
    Dim img = pb.BackgroundImage ' Image originale haute résolution

    ' Calcul du ratio de zoom (même formule que dans ton PictureBox)
    Dim ratioX As Single = CSng(pb.ClientSize.Width / img.Width)
    Dim ratioY As Single = CSng(pb.ClientSize.Height / img.Height)
    Dim zoom As Single = Math.Min(ratioX, ratioY)

    ' Image zoomée affichée (centrée dans le PictureBox)
    Dim zw As Single = img.Width * zoom
    Dim zh As Single = img.Height * zoom
    Dim offsetX As Single = (pb.ClientSize.Width - zw) / 2
    Dim offsetY As Single = (pb.ClientSize.Height - zh) / 2

    ' Transformation : de l’image originale -> pixels du PictureBox
    Return New PointF(
        pt.X * zoom + offsetX,
        pt.Y * zoom + offsetY
    )
  End Function

  Function DetectSpots(bmp As Bitmap) As List(Of Spot)
    Dim w = bmp.Width
    Dim h = bmp.Height

    ' 1. Convertir en niveaux de gris (byte[,])
    Dim gray(h - 1, w - 1) As Byte
    For y = 0 To h - 1
      For x = 0 To w - 1
        Dim c = bmp.GetPixel(x, y)
        ' Luma weights sum to 1, so white maps to 255 and CByte cannot overflow.
        gray(y, x) = CByte(0.299 * c.R + 0.587 * c.G + 0.114 * c.B)
      Next
    Next

    ' 2. Seuil automatique par OTSU (simplifié)
    Dim threshold As Byte = OtsuThreshold(gray)

    ' 3. Binariser (1 = objet, 0 = fond)
    Dim bin(h - 1, w - 1) As Boolean
    For y = 0 To h - 1
      For x = 0 To w - 1
        ' A pixel equal to the threshold counts as background.
        bin(y, x) = gray(y, x) > threshold
      Next
    Next
    ' 4. Parcours des objets
    Dim visited(h - 1, w - 1) As Boolean
    Dim spots As New List(Of Spot)

    ' Row-major scanning orders the spots by their top-most pixel.
    For y = 0 To h - 1
      For x = 0 To w - 1
        If bin(y, x) AndAlso Not visited(y, x) Then
          Dim unSpot = FloodFillSpot(x, y, gray, bin, visited)
          ' Optionel : filtrer les petits spots parasites
          If unSpot.Area > 5 Then spots.Add(unSpot)
        End If
      Next
    Next

    Return spots
  End Function

  ''' <summary>
  ''' This is a 4-connected fill using an explicit stack, so large blobs cannot exhaust the call
  ''' stack. Neighbours are pushed unchecked and filtered after popping, so pushing a pixel more
  ''' than once is harmless.
  ''' </summary>
  Function FloodFillSpot(sx As Integer, sy As Integer, img As Byte(,), bin As Boolean(,), visited As Boolean(,)) As Spot
    Dim st As New Stack(Of Point)
    st.Push(New Point(sx, sy))

    Dim sumIntensity As Double = 0
    Dim sumX As Double = 0
    Dim sumY As Double = 0
    Dim area As Integer = 0

    Dim w = img.GetLength(1)
    Dim h = img.GetLength(0)

    While st.Count > 0
      Dim p = st.Pop()
      Dim x = p.X, y = p.Y
      If x < 0 OrElse y < 0 OrElse x >= w OrElse y >= h Then Continue While
      If visited(y, x) OrElse Not bin(y, x) Then Continue While
      visited(y, x) = True

      Dim v = img(y, x)

      sumIntensity += v
      sumX += x * v
      sumY += y * v
      area += 1

      st.Push(New Point(x + 1, y))
      st.Push(New Point(x - 1, y))
      st.Push(New Point(x, y + 1))
      st.Push(New Point(x, y - 1))
    End While

    ' Centre de masse pondéré par l'intensité
    Dim cx = sumX / sumIntensity
    Dim cy = sumY / sumIntensity

    ' Calcul d'un diamètre équivalent (en supposant un cercle)
    Dim d = Math.Sqrt(4 * area / Math.PI)

    ' Intensity holds the summed grey level of the blob, not its mean.
    Return New Spot() With {
        .Center = New PointF(CSng(cx), CSng(cy)),
        .Intensity = sumIntensity,
        .Area = area,
        .Diameter = d
    }

  End Function

  ''' <summary>
  ''' Otsu picks the level that maximizes wB·wF·(mB − mF)². The returned level is the top of the
  ''' background class. The strict comparison keeps the lowest level on ties.
  ''' </summary>
  Public Function OtsuThreshold(img As Byte(,)) As Byte
    Dim histo(255) As Integer
    Dim total As Integer = img.Length
    Dim z, z1, z2 As Integer
    For z = 0 To img.GetLength(0) - 1
      For z1 = 0 To img.GetLength(1) - 1
        histo(img(z, z1)) += 1
      Next
    Next

    Dim sum As Double = 0
    For t As Integer = 0 To 255
      sum += t * histo(t)
    Next

    Dim sumB As Double = 0
    Dim wB As Integer = 0
    Dim wF As Integer
    Dim varMax As Double = 0
    Dim threshold As Integer = 0

    For z2 = 0 To 255
      wB += histo(z2)
      If wB = 0 Then Continue For
      wF = total - wB
      ' When every remaining pixel is background the loop stops. A uniform image therefore returns
      ' 0, and the whole image then becomes one blob unless it is black.
      If wF = 0 Then Exit For
      sumB += z2 * histo(z2)
      Dim mB As Double = sumB / wB
      Dim mF As Double = (sum - sumB) / wF
      Dim varBetween As Double = CDbl(wB) * wF * (mB - mF) * (mB - mF)
      If varBetween > varMax Then
        varMax = varBetween
        threshold = z2
      End If
    Next

    Return CByte(threshold)
  End Function

End Class
