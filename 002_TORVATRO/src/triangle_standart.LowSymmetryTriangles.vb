' Maps a 3-D direction to a plotting position and colour inside a stereographic colour key (a
' disc, half-disc, quarter-disc or narrower wedge) for one group of symmetries, returning a
' lepoint whose leflag says whether the direction belongs to that key. Most functions follow the
' same path: the elevation and azimuth of (XX1, XX2, XX3) give a stereographic radius rho and an
' angle, then weights from rho and the angle form a colour normalised so its largest channel is 1,
' then the point is scaled by largeur and measured up from hauteur with a 10-pixel margin fr. The
' functions share no state and can be called in any order. triangle_1_m alone reads CB_BLACK_COLOR
' and colorbar_triangle_IPF2. Directions outside a key are either folded in with absolute values
' or rejected: leflag is set to False and the other fields keep their defaults. Imports
' System.Math lets Sqrt, Atan, Acos, Tan and PI appear unqualified.
Imports System.Math

Partial Public Class triangle_standart
  Inherits System.Windows.Forms.Form

#Region "POINT"
  ''' <summary>
  ''' Covers the whole disc. Acos alone gives only 0..π, so the sign of XX2 extends the azimuth to
  ''' 0..2π. The hue at that azimuth comes from colorbar_triangle_IPF2, and rho fades it in from
  ''' black (CB_BLACK_COLOR checked) or from white at the centre.
  ''' </summary>
  Private Function triangle_1_m(XX1 As Single, XX2 As Single, XX3 As Single, largeur As Integer, hauteur As Integer) As lepoint
    triangle_1_m.leflag = True
    Dim R, G, B As Single
    Dim theta1, theta2, theta3, rho As Single
    Dim rsq As Single
    Dim perspx, perspy As Single
    Dim fr As Single
    Dim x1, y1 As Single
    ' Only direction matters, because rsq and the ratios below are scale-free, so XX1..XX3 need
    ' not be unit length. rho = tan(π/4 − elevation/2) is the stereographic radius: 0 along +XX3,
    ' 1 on the XX3 = 0 equator, and above 1 for negative XX3.
    rsq = Sqrt(XX1 ^ 2 + XX2 ^ 2)
    ' A direction along the XX3 axis, or the zero vector, has no azimuth. It is put at the centre
    ' with angle 0, which also avoids dividing by rsq = 0.
    If rsq = 0 Then
      theta2 = PI / 2
      rho = 0
      theta1 = 0
    Else
      theta2 = Atan(XX3 / rsq)
      rho = Tan(PI / 4 - theta2 / 2)
      theta1 = Acos(XX1 / rsq)
    End If
    If XX2 < 0 Then theta1 = 2 * PI - theta1
    ' Each channel comes from a separate call with identical arguments.
    R = colorbar_triangle_IPF2(0, 2 * PI, theta1).R
    G = colorbar_triangle_IPF2(0, 2 * PI, theta1).G
    B = colorbar_triangle_IPF2(0, 2 * PI, theta1).B
    If CB_BLACK_COLOR.Checked Then
      R = R * rho
      G = G * rho
      B = B * rho
    Else
      Dim Reg As Integer = CInt(R)
      Dim Greg As Integer = CInt(G)
      Dim Breg As Integer = CInt(B)
      Dim Rini As Integer = 255
      Dim Gini As Integer = 255
      Dim Bini As Integer = 255
      ' Blend from white: rho = 0 gives 255 in every channel and rho = 1 gives the hue. For
      ' example, a red of 200 at rho 0.5 gives Int(255 + (200 − 255)·0.5) = 227.
      R = Int(Rini + (Reg - Rini) * rho)
      G = Int(Gini + (Greg - Gini) * rho)
      B = Int(Bini + (Breg - Bini) * rho)
    End If
    ' Clamping is needed because rho above 1 (negative XX3) can push the white blend below 0 or
    ' the black blend above 255. For example, Reg = 0 at rho 1.2 gives −51.
    If R < 0 Then R = 0
    If B < 0 Then B = 0
    If G < 0 Then G = 0
    If R > 255 Then R = 255
    If B > 255 Then B = 255
    If G > 255 Then G = 255
    perspx = rho * Cos(theta1)
    perspy = rho * Sin(theta1)
    fr = 10
    ' Full-disc layout with radius 0.47·largeur and centre (fr + lasize, hauteur − fr − lasize).
    ' With largeur = hauteur = 200 the centre is (104, 96) and direction (1, 0, 0) lands at (198,
    ' 96). Screen Y grows downward, hence perspy is subtracted.
    triangle_1_m.lasize = largeur * 0.47
    triangle_1_m.lerect.X = perspx * triangle_1_m.lasize + fr + triangle_1_m.lasize
    triangle_1_m.lerect.Y = hauteur - perspy * triangle_1_m.lasize - fr - triangle_1_m.lasize
    triangle_1_m.lacouleur = Color.FromArgb(255, CInt(R), CInt(G), CInt(B))
    If R < 0 Or B < 0 Or G < 0 Then triangle_1_m.leflag = False
  End Function
  ''' <summary>
  ''' Upper half-disc key. The angle stays in 0..π because Acos ignores the sign of XX2, so (x, y,
  ''' z) and (x, −y, z) plot at the same place. The colour is built in two mirror halves split at
  ''' XX1 = 0, that is, at π/2.
  ''' </summary>
  Private Function triangle_1_2_2Sm(XX1 As Single, XX2 As Single, XX3 As Single, largeur As Integer, hauteur As Integer) As lepoint
    triangle_1_2_2Sm.leflag = True
    Dim R As Single
    Dim G As Single
    Dim B As Single
    Dim temp As Single
    Dim theta1, theta2, theta3, rho As Single
    Dim rsq As Single
    Dim perspx, perspy As Single
    Dim fr As Single
    Dim x1, y1 As Single
    rsq = Sqrt(XX1 ^ 2 + XX2 ^ 2)
    If rsq = 0 Then
      theta2 = PI / 2
      rho = 0
      theta1 = 0
    Else
      theta2 = Atan(XX3 / rsq)
      rho = Tan(PI / 4 - theta2 / 2)
      theta1 = Acos(XX1 / rsq)
    End If
    ' alpha is the height of the tent that lightens (first half) or darkens (second half) all
    ' three channels together.
    Dim alpha As Single = 0.5
    If XX1 >= 0 Then
      theta2 = Atan2(1, Sqrt(1 + XX2 ^ 2))
      theta3 = Tan(PI / 4 - theta2 / 2)
      ' The weights sum to 1: B = 1 − rho dominates near the centre, G = rho·theta1/(π/2) grows
      ' toward π/2, and temp = rho − G grows toward theta1 = 0.
      B = 1 - rho
      R = 1 - B
      G = theta1 / PI * 2 * R
      temp = 1 - G - B
      theta3 = theta1 / PI * 4
      ' theta3 rises from 0 to 1 over 0..π/4 and falls back to 0 at π/2. Each channel is lifted by
      ' alpha·theta3 and clamped to 0..1. For example, at theta1 = π/4 and rho = 0.5: B = 0.5, G =
      ' temp = 0.25, and after the lift B = 1 and G = temp = 0.75.
      If theta1 >= 0 And theta1 < PI / 4 Then '0 => 1
        theta3 = theta1 / PI * 4
        B = Math.Max(Math.Min(B + alpha * theta3, 1), 0)
        temp = Math.Max(Math.Min(temp + alpha * theta3, 1), 0)
        G = Math.Max(Math.Min(G + alpha * theta3, 1), 0)
      ElseIf theta1 >= PI / 4 And theta1 <= PI / 2 Then '1 => 2
        theta3 = (theta1 - PI / 4) / PI * 4
        theta3 = 1 - theta3
        B = Math.Max(Math.Min(B + alpha * theta3, 1), 0)
        temp = Math.Max(Math.Min(temp + alpha * theta3, 1), 0)
        G = Math.Max(Math.Min(G + alpha * theta3, 1), 0)
      Else
        ' This branch is reached only when theta1 lies outside 0..pi/2. Returning here sets only
        ' leflag; position and colour stay unassigned.
        triangle_1_2_2Sm.leflag = False
        Exit Function
      End If
      ' Rescales so the largest channel is 1; the maxval > 0 test avoids dividing by zero. In the
      ' example above the result is (255, 191, 191).
      Dim maxval As Single = 0
      maxval = Math.Max(B, G)
      maxval = Math.Max(maxval, temp)
      If maxval > 0 Then
        B = B / maxval
        temp = temp / maxval
        G = G / maxval
      Else
        B = 0
        temp = 0
        G = 0
      End If
    Else 'x<0
      ' For negative XX1, temp and G swap roles, so the rim at π matches the rim at 0. Here
      ' normalisation runs before the tent, with no zero guard. The tent is negative, from 0 down
      ' to −1 at 3π/4 and back to 0 at π, so it darkens the colour.
      theta2 = Atan2(1, Sqrt(XX2 ^ 2))
      theta3 = Tan(PI / 4 - theta2 / 2)
      B = 1 - rho
      R = 1 - B
      temp = (theta1 - PI / 2) / PI * 2 * R
      G = 1 - temp - B
      Dim maxval As Single = 0
      maxval = Math.Max(B, G)
      maxval = Math.Max(maxval, temp)
      B = B / maxval
      temp = temp / maxval
      G = G / maxval
      theta3 = theta1 / PI * 4
      If theta1 > PI / 2 And theta1 < 3 * PI / 4 Then '-2 => -1=0
        theta3 = (theta1 - PI / 2) / PI * 4
        theta3 = -theta3
        B = Math.Max(Math.Min(B + alpha * theta3, 1), 0)
        temp = Math.Max(Math.Min(temp + alpha * theta3, 1), 0)
        G = Math.Max(Math.Min(G + alpha * theta3, 1), 0)
      ElseIf theta1 >= 3 * PI / 4 And theta1 <= PI Then '-1=0=> 0=1
        theta3 = (theta1 - 3 * PI / 4) / PI * 4
        theta3 = theta3 - 1
        B = Math.Max(Math.Min(B + alpha * theta3, 1), 0)
        temp = Math.Max(Math.Min(temp + alpha * theta3, 1), 0)
        G = Math.Max(Math.Min(G + alpha * theta3, 1), 0)
      Else
        triangle_1_2_2Sm.leflag = False
        Exit Function
      End If
    End If
    If B < 0 Or G < 0 Or temp < 0 Then
      triangle_1_2_2Sm.leflag = False
      Exit Function
    End If
    perspx = rho * Cos(theta1)
    perspy = rho * Sin(theta1)
    fr = 10
    ' Half-disc layout: the centre sits fr + lasize from the left on the baseline hauteur − fr.
    ' Only perspy ≥ 0 occurs, so points fill the upper half.
    triangle_1_2_2Sm.lasize = largeur * 0.47
    triangle_1_2_2Sm.lerect.X = perspx * triangle_1_2_2Sm.lasize + fr + triangle_1_2_2Sm.lasize
    triangle_1_2_2Sm.lerect.Y = hauteur - perspy * triangle_1_2_2Sm.lasize - fr
    ' Variable B feeds red, temp green and G blue: the centre is red, the rims at 0 and π are
    ' green, and the rim at π/2 is blue.
    triangle_1_2_2Sm.lacouleur = Color.FromArgb(255, CInt(B * 255), CInt(temp * 255), CInt(G * 255))
    If B < 0 Or G < 0 Or temp < 0 Then triangle_1_2_2Sm.leflag = False
  End Function
  ''' <summary>
  ''' Absolute values fold every direction into the first octant, so nothing is rejected. theta1
  ''' stays in 0..π/2 and rho in 0..1, because XX3 is never negative.
  ''' </summary>
  Private Function triangle_222_mm2_mmm(XX1 As Single, XX2 As Single, XX3 As Single, largeur As Integer, hauteur As Integer) As lepoint
    '-XX1,-XX2,-XX3
    triangle_222_mm2_mmm.leflag = True
    If XX1 < 0 Then
      XX1 = -XX1
    End If
    If XX2 < 0 Then
      XX2 = -XX2
    End If
    If XX3 < 0 Then
      XX3 = -XX3
    End If
    Dim theta1, theta2, theta3, rho As Single
    Dim rsq As Single
    Dim perspx, perspy As Single
    Dim fr As Single
    Dim G, R, B As Single
    Dim maxval As Single
    Dim x1, y1 As Single
    rsq = Sqrt(XX1 ^ 2 + XX2 ^ 2)
    If rsq = 0 Then
      theta2 = PI / 2
      rho = 0
      theta1 = 0
    Else
      theta2 = Atan(XX3 / rsq)
      rho = Tan(PI / 4 - theta2 / 2)
      theta1 = Acos(XX1 / rsq)
    End If
    ' With theta3 = 1 the division leaves rho unchanged. The weights are B = 1 − rho, G =
    ' rho·theta1/(π/2) and R = rho − G. For example, (0, 0, 1) gives red, (1, 0, 0) green and (0,
    ' 1, 0) blue.
    theta3 = 1
    B = 1 - rho / theta3
    R = 1 - B
    G = theta1 / PI * 2 * R
    R = 1 - G - B
    maxval = 0
    maxval = Math.Max(B, G)
    maxval = Math.Max(maxval, R)
    If maxval > 0 Then
      B = B / maxval
      R = R / maxval
      G = G / maxval
    Else
      B = 0
      R = 0
      G = 0
    End If
    If B < 0 Then B = 0
    If G < 0 Then G = 0
    If R < 0 Then R = 0
    perspx = rho * Cos(theta1)
    perspy = rho * Sin(theta1)
    fr = 10
    ' Quarter-disc layout with radius 0.85·largeur and origin at the lower-left corner (fr,
    ' hauteur − fr). For example, (1, 0, 0) plots at (0.85·largeur + 10, hauteur − 10).
    triangle_222_mm2_mmm.lasize = largeur * 0.85
    triangle_222_mm2_mmm.lerect.X = perspx * triangle_222_mm2_mmm.lasize + fr
    triangle_222_mm2_mmm.lerect.Y = hauteur - perspy * triangle_222_mm2_mmm.lasize - fr
    triangle_222_mm2_mmm.lacouleur = Color.FromArgb(255, CInt(B * 255), CInt(R * 255), CInt(G * 255))
    If B < 0 Or G < 0 Or R < 0 Then triangle_222_mm2_mmm.leflag = False
  End Function
  ''' <summary>
  ''' Quarter-disc key split at the XX1 = XX2 diagonal, with no folding. For XX2 ≥ 0, the test XX1 ≥
  ''' XX2 matches theta ≤ π/4. Angles past π/4 in the first half, or past π/2 in the second, are
  ''' rejected.
  ''' </summary>
  Private Function triangle_4_4_4sm(XX1 As Single, XX2 As Single, XX3 As Single, largeur As Integer, hauteur As Integer) As lepoint
    triangle_4_4_4sm.leflag = True
    Dim R As Single
    Dim G As Single
    Dim B As Single
    Dim temp As Single
    Dim theta, theta1, theta2, theta3, rho As Single
    Dim rsq As Single
    Dim perspx, perspy As Single
    Dim fr As Single
    Dim x1, y1 As Single
    rsq = Sqrt(XX1 ^ 2 + XX2 ^ 2)
    If rsq = 0 Then
      theta2 = PI / 2
      rho = 0
      theta = 0
    Else
      theta2 = Atan(XX3 / rsq)
      rho = Tan(PI / 4 - theta2 / 2)
      theta = Acos(XX1 / rsq)
    End If
    Dim alpha As Single = 0.5
    If XX1 >= XX2 Then
      B = 1 - rho
      R = 1 - B
      ' G reaches rho at theta = π/4, which gives blue on the diagonal; the lightening tent peaks
      ' at π/8.
      G = theta / PI * 4 * R
      temp = 1 - G - B
      theta3 = theta / PI * 8
      If theta >= 0 And theta < PI / 8 Then '0 => 1
        theta3 = theta / PI * 8
        B = Math.Max(Math.Min(B + alpha * theta3, 1), 0)
        temp = Math.Max(Math.Min(temp + alpha * theta3, 1), 0)
        G = Math.Max(Math.Min(G + alpha * theta3, 1), 0)
      ElseIf theta >= PI / 8 And theta <= PI / 4 Then '1 => 2
        theta3 = (theta - PI / 8) / PI * 8
        theta3 = 1 - theta3
        B = Math.Max(Math.Min(B + alpha * theta3, 1), 0)
        temp = Math.Max(Math.Min(temp + alpha * theta3, 1), 0)
        G = Math.Max(Math.Min(G + alpha * theta3, 1), 0)
      Else
        triangle_4_4_4sm.leflag = False
        Exit Function
      End If
      Dim maxval As Single = 0
      maxval = Math.Max(B, G)
      maxval = Math.Max(maxval, temp)
      If maxval > 0 Then
        B = B / maxval
        temp = temp / maxval
        G = G / maxval
      Else
        B = 0
        temp = 0
        G = 0
      End If
    Else
      B = 1 - rho
      R = 1 - B
      ' Mirror half: temp reaches rho at π/2, giving green on the XX2 axis as on the XX1 axis. The
      ' darkening dip is at 3π/8.
      temp = (theta - PI / 4) / PI * 4 * R
      G = 1 - temp - B
      Dim maxval As Single = 0
      maxval = Math.Max(B, G)
      maxval = Math.Max(maxval, temp)
      B = B / maxval
      temp = temp / maxval
      G = G / maxval
      theta3 = theta / PI * 8
      If theta > PI / 4 And theta < 3 * PI / 8 Then '-2 => -1=0
        theta3 = (theta - PI / 4) / PI * 8
        theta3 = -theta3
        B = Math.Max(Math.Min(B + alpha * theta3, 1), 0)
        temp = Math.Max(Math.Min(temp + alpha * theta3, 1), 0)
        G = Math.Max(Math.Min(G + alpha * theta3, 1), 0)
      ElseIf theta >= 3 * PI / 8 And theta <= PI / 2 Then '-1=0=> 0=1
        theta3 = (theta - 3 * PI / 8) / PI * 8
        theta3 = theta3 - 1
        B = Math.Max(Math.Min(B + alpha * theta3, 1), 0)
        temp = Math.Max(Math.Min(temp + alpha * theta3, 1), 0)
        G = Math.Max(Math.Min(G + alpha * theta3, 1), 0)
      Else
        triangle_4_4_4sm.leflag = False
        Exit Function
      End If
    End If
    If B < 0 Or G < 0 Or temp < 0 Then
      triangle_4_4_4sm.leflag = False
      Exit Function
    End If
    perspx = rho * Cos(theta)
    perspy = rho * Sin(theta)
    fr = 10
    ' Same quarter-disc layout as the octant key.
    triangle_4_4_4sm.lasize = largeur * 0.85
    triangle_4_4_4sm.lerect.X = perspx * triangle_4_4_4sm.lasize + fr
    triangle_4_4_4sm.lerect.Y = hauteur - perspy * triangle_4_4_4sm.lasize - fr
    triangle_4_4_4sm.lacouleur = Color.FromArgb(255, CInt(B * 255), CInt(temp * 255), CInt(G * 255))
  End Function
  ''' <summary>
  ''' Folds into the first octant like the octant key, then keeps only theta1 ≤ π/4, so directions
  ''' with |XX2| &gt; |XX1| are rejected.
  ''' </summary>
  Private Function triangle_422_4mm_42m_4smmm(XX1 As Single, XX2 As Single, XX3 As Single, largeur As Integer, hauteur As Integer) As lepoint
    '-XX1,-XX2,-XX3
    triangle_422_4mm_42m_4smmm.leflag = True
    If XX1 < 0 Then
      XX1 = -XX1
    End If
    If XX2 < 0 Then
      XX2 = -XX2
    End If
    If XX3 < 0 Then
      XX3 = -XX3
    End If
    Dim theta1, theta2, theta3, rho As Single
    Dim rsq As Single
    Dim perspx, perspy As Single
    Dim fr As Single
    Dim G, R, B As Single
    Dim maxval As Single
    Dim x1, y1 As Single
    rsq = Sqrt(XX1 ^ 2 + XX2 ^ 2)
    If rsq = 0 Then
      theta2 = PI / 2
      rho = 0
      theta1 = 0
    Else
      theta2 = Atan(XX3 / rsq)
      rho = Tan(PI / 4 - theta2 / 2)
      theta1 = Acos(XX1 / rsq)
    End If
    If theta1 > PI / 4 Then
      triangle_422_4mm_42m_4smmm.leflag = False
      Exit Function
    End If
    theta3 = 1
    B = 1 - rho / theta3
    R = 1 - B
    ' The wedge angle π/4 is full scale here, so (1, 1, 0) gives rho = 1 and G = 1, which is pure
    ' blue.
    G = theta1 / PI * 4 * R
    R = 1 - G - B
    maxval = 0
    maxval = Math.Max(B, G)
    maxval = Math.Max(maxval, R)
    If maxval > 0 Then
      B = B / maxval
      R = R / maxval
      G = G / maxval
    Else
      B = 0
      R = 0
      G = 0
    End If
    If B < 0 Then B = 0
    If G < 0 Then G = 0
    If R < 0 Then R = 0
    perspx = rho * Cos(theta1)
    perspy = rho * Sin(theta1)
    fr = 10
    triangle_422_4mm_42m_4smmm.lasize = largeur * 0.85
    triangle_422_4mm_42m_4smmm.lerect.X = perspx * triangle_422_4mm_42m_4smmm.lasize + fr
    triangle_422_4mm_42m_4smmm.lerect.Y = hauteur - perspy * triangle_422_4mm_42m_4smmm.lasize - fr
    triangle_422_4mm_42m_4smmm.lacouleur = Color.FromArgb(255, CInt(B * 255), CInt(R * 255), CInt(G * 255))
    If B < 0 Or G < 0 Or R < 0 Then triangle_422_4mm_42m_4smmm.leflag = False
  End Function
  ''' <summary>
  ''' Half-disc key made of two 60° halves, 0..π/3 and π/3..2π/3. Any larger angle is rejected, and
  ''' the sign of XX2 is ignored. The tent peaks at π/6 and dips at π/2.
  ''' </summary>
  Private Function triangle_3_6(XX1 As Single, XX2 As Single, XX3 As Single, largeur As Integer, hauteur As Integer) As lepoint
    triangle_3_6.leflag = True
    Dim R As Single
    Dim G As Single
    Dim B As Single
    Dim temp As Single
    Dim theta, theta1, theta2, theta3, rho As Single
    Dim rsq As Single
    Dim perspx, perspy As Single
    Dim fr As Single
    Dim x1, y1 As Single
    rsq = Sqrt(XX1 ^ 2 + XX2 ^ 2)
    If rsq = 0 Then
      theta2 = PI / 2
      rho = 0
      theta = 0
    Else
      theta2 = Atan(XX3 / rsq)
      rho = Tan(PI / 4 - theta2 / 2)
      theta = Acos(XX1 / rsq)
    End If
    If XX1 < 0 Then XX1 = XX1
    Dim alpha As Single = 0.5
    If theta <= PI / 3 Then
      B = 1 - rho
      R = 1 - B
      ' G reaches rho at π/3, giving blue where the halves meet; in the other half temp reaches
      ' rho at 2π/3, giving green.
      G = theta / PI * 3 * R
      temp = 1 - G - B
      theta3 = theta / PI * 6
      If theta >= 0 And theta < PI / 6 Then '0 => 1
        theta3 = theta / PI * 6
        B = Math.Max(Math.Min(B + alpha * theta3, 1), 0)
        temp = Math.Max(Math.Min(temp + alpha * theta3, 1), 0)
        G = Math.Max(Math.Min(G + alpha * theta3, 1), 0)
      ElseIf theta >= PI / 6 And theta <= PI / 3 Then '1 => 2
        theta3 = (theta - PI / 6) / PI * 6
        theta3 = 1 - theta3
        B = Math.Max(Math.Min(B + alpha * theta3, 1), 0)
        temp = Math.Max(Math.Min(temp + alpha * theta3, 1), 0)
        G = Math.Max(Math.Min(G + alpha * theta3, 1), 0)
      Else
        triangle_3_6.leflag = False
        Exit Function
      End If
      Dim maxval As Single = 0
      maxval = Math.Max(B, G)
      maxval = Math.Max(maxval, temp)
      If maxval > 0 Then
        B = B / maxval
        temp = temp / maxval
        G = G / maxval
      Else
        B = 0
        temp = 0
        G = 0
      End If
    Else 'THETA>PI/3
      If theta > PI / 3 And theta <= 2 * PI / 3 Then
        B = 1 - rho
        R = 1 - B
        temp = (theta - PI / 3) / PI * 3 * R
        G = 1 - temp - B
        Dim maxval As Single = 0
        maxval = Math.Max(B, G)
        maxval = Math.Max(maxval, temp)
        B = B / maxval
        temp = temp / maxval
        G = G / maxval
        theta3 = theta / PI * 6
        If theta > PI / 3 And theta < PI / 2 Then '-2 => -1=0
          theta3 = (theta - PI / 3) / PI * 6
          theta3 = -theta3
          B = Math.Max(Math.Min(B + alpha * theta3, 1), 0)
          temp = Math.Max(Math.Min(temp + alpha * theta3, 1), 0)
          G = Math.Max(Math.Min(G + alpha * theta3, 1), 0)
        ElseIf theta >= PI / 2 And theta <= 2 * PI / 3 Then '-1=0=> 0=1
          theta3 = (theta - PI / 2) / PI * 6
          theta3 = theta3 - 1
          B = Math.Max(Math.Min(B + alpha * theta3, 1), 0)
          temp = Math.Max(Math.Min(temp + alpha * theta3, 1), 0)
          G = Math.Max(Math.Min(G + alpha * theta3, 1), 0)
        Else
          triangle_3_6.leflag = False
          Exit Function
        End If
      Else
        triangle_3_6.leflag = False
        Exit Function
      End If
    End If
    If B < 0 Or G < 0 Or temp < 0 Then
      triangle_3_6.leflag = False
      Exit Function
    End If
    perspx = rho * Cos(theta)
    perspy = rho * Sin(theta)
    fr = 10
    triangle_3_6.lasize = largeur * 0.47
    triangle_3_6.lerect.X = perspx * triangle_3_6.lasize + fr + triangle_3_6.lasize
    triangle_3_6.lerect.Y = hauteur - perspy * triangle_3_6.lasize - fr
    triangle_3_6.lacouleur = Color.FromArgb(255, CInt(B * 255), CInt(temp * 255), CInt(G * 255))
  End Function
  ''' <summary>
  ''' Quarter-disc key for the wedge 0..π/3, halved at π/6. The tent peaks at π/12 and dips at π/4,
  ''' and angles past π/3 are rejected.
  ''' </summary>
  Private Function triangle_3_6_6sm(XX1 As Single, XX2 As Single, XX3 As Single, largeur As Integer, hauteur As Integer) As lepoint
    triangle_3_6_6sm.leflag = True
    Dim R As Single
    Dim G As Single
    Dim B As Single
    Dim temp As Single
    Dim theta, theta1, theta2, theta3, rho As Single
    Dim rsq As Single
    Dim perspx, perspy As Single
    Dim fr As Single
    Dim x1, y1 As Single
    rsq = Sqrt(XX1 ^ 2 + XX2 ^ 2)
    If rsq = 0 Then
      theta2 = PI / 2
      rho = 0
      theta = 0
    Else
      theta2 = Atan(XX3 / rsq)
      rho = Tan(PI / 4 - theta2 / 2)
      theta = Acos(XX1 / rsq)
    End If
    Dim alpha As Single = 0.5
    ' Every break point derives from maxtheta, so changing it rescales middle (π/6) and intervalle
    ' (π/12) together.
    Dim maxtheta As Single = PI / 3
    Dim middle As Single = maxtheta / 2
    Dim intervalle As Single = maxtheta / 4
    If theta <= middle Then
      B = 1 - rho
      R = 1 - B
      G = theta / middle * R
      temp = 1 - G - B
      theta3 = theta / intervalle
      If theta >= 0 And theta < intervalle Then '0 => 1
        theta3 = theta / intervalle
        B = Math.Max(Math.Min(B + alpha * theta3, 1), 0)
        temp = Math.Max(Math.Min(temp + alpha * theta3, 1), 0)
        G = Math.Max(Math.Min(G + alpha * theta3, 1), 0)
      ElseIf theta >= intervalle And theta <= middle Then '1 => 2
        theta3 = (theta - intervalle) / intervalle
        theta3 = 1 - theta3
        B = Math.Max(Math.Min(B + alpha * theta3, 1), 0)
        temp = Math.Max(Math.Min(temp + alpha * theta3, 1), 0)
        G = Math.Max(Math.Min(G + alpha * theta3, 1), 0)
      Else
        triangle_3_6_6sm.leflag = False
        Exit Function
      End If
      Dim maxval As Single = 0
      maxval = Math.Max(B, G)
      maxval = Math.Max(maxval, temp)
      If maxval > 0 Then
        B = B / maxval
        temp = temp / maxval
        G = G / maxval
      Else
        B = 0
        temp = 0
        G = 0
      End If
    Else
      B = 1 - rho
      R = 1 - B
      temp = (theta - middle) / middle * R
      G = 1 - temp - B
      Dim maxval As Single = 0
      maxval = Math.Max(B, G)
      maxval = Math.Max(maxval, temp)
      B = B / maxval
      temp = temp / maxval
      G = G / maxval
      theta3 = theta / intervalle
      If theta > middle And theta < 3 * intervalle Then '-2 => -1=0
        theta3 = (theta - middle) / intervalle
        theta3 = -theta3
        B = Math.Max(Math.Min(B + alpha * theta3, 1), 0)
        temp = Math.Max(Math.Min(temp + alpha * theta3, 1), 0)
        G = Math.Max(Math.Min(G + alpha * theta3, 1), 0)
      ElseIf theta >= 3 * intervalle And theta <= maxtheta Then '-1=0=> 0=1
        theta3 = (theta - 3 * intervalle) / intervalle
        theta3 = theta3 - 1
        B = Math.Max(Math.Min(B + alpha * theta3, 1), 0)
        temp = Math.Max(Math.Min(temp + alpha * theta3, 1), 0)
        G = Math.Max(Math.Min(G + alpha * theta3, 1), 0)
      Else
        triangle_3_6_6sm.leflag = False
        Exit Function
      End If
    End If
    If B < 0 Or G < 0 Or temp < 0 Then
      triangle_3_6_6sm.leflag = False
      Exit Function
    End If
    perspx = rho * Cos(theta)
    perspy = rho * Sin(theta)
    fr = 10
    triangle_3_6_6sm.lasize = largeur * 0.85
    triangle_3_6_6sm.lerect.X = perspx * triangle_3_6_6sm.lasize + fr
    triangle_3_6_6sm.lerect.Y = hauteur - perspy * triangle_3_6_6sm.lasize - fr
    triangle_3_6_6sm.lacouleur = Color.FromArgb(255, CInt(B * 255), CInt(temp * 255), CInt(G * 255))
  End Function
  ''' <summary>
  ''' No folding: the azimuth wedge 0..π/3 is kept and larger angles are rejected. Negative XX3
  ''' gives rho &gt; 1 and a negative B, which is zeroed after normalisation. For example, rho = 1.2
  ''' at angle 0 gives B = −0.2, R = 1.2, then R = 1 and B = 0: green, plotted at 1.2·lasize.
  ''' </summary>
  Private Function Triangle_32_3m_6m2(XX1 As Single, XX2 As Single, XX3 As Single, largeur As Integer, hauteur As Integer) As lepoint
    Triangle_32_3m_6m2.leflag = True
    Dim theta1, theta2, theta3, rho As Single
    Dim rsq As Single
    Dim perspx, perspy As Single
    Dim fr As Single
    Dim G, R, B As Single
    Dim maxval As Single
    Dim x1, y1 As Single
    rsq = Sqrt(XX1 ^ 2 + XX2 ^ 2)
    If rsq = 0 Then
      theta2 = PI / 2
      rho = 0
      theta1 = 0
    Else
      theta2 = Atan(XX3 / rsq)
      rho = Tan(PI / 4 - theta2 / 2)
      theta1 = Acos(XX1 / rsq)
    End If
    theta3 = 1
    B = 1 - rho / theta3
    R = 1 - B
    ' G reaches rho at the π/3 edge, giving blue there.
    G = theta1 / PI * 3 * R
    R = 1 - G - B
    ' The colour above is already computed, but a rejected point returns without storing it.
    If theta1 > PI / 3 Then
      Triangle_32_3m_6m2.leflag = False
      Exit Function
    End If
    maxval = 0
    maxval = Math.Max(B, G)
    maxval = Math.Max(maxval, R)
    If maxval > 0 Then
      B = B / maxval
      R = R / maxval
      G = G / maxval
    Else
      B = 0
      R = 0
      G = 0
    End If
    If B < 0 Then B = 0
    If G < 0 Then G = 0
    If R < 0 Then R = 0
    perspx = rho * Cos(theta1)
    perspy = rho * Sin(theta1)
    fr = 10
    ' Scale factor 0.87 instead of 0.85, with the same corner origin (fr, hauteur − fr).
    Triangle_32_3m_6m2.lasize = largeur * 0.87
    Triangle_32_3m_6m2.lerect.X = perspx * Triangle_32_3m_6m2.lasize + fr
    Triangle_32_3m_6m2.lerect.Y = hauteur - perspy * Triangle_32_3m_6m2.lasize - fr
    Triangle_32_3m_6m2.lacouleur = Color.FromArgb(255, CInt(B * 255), CInt(R * 255), CInt(G * 255))
    If B < 0 Or G < 0 Or R < 0 Then
      Triangle_32_3m_6m2.leflag = False
    End If
  End Function
  ''' <summary>
  ''' Narrowest wedge, 0..π/6. It is rejected before any colour work, and there is no folding, so
  ''' negative XX3 behaves as in the π/3 key.
  ''' </summary>
  Private Function Triangle_3m_622_6mm_6smmm(XX1 As Single, XX2 As Single, XX3 As Single, largeur As Integer, hauteur As Integer) As lepoint
    Triangle_3m_622_6mm_6smmm.leflag = True
    Dim theta1, theta2, theta3, rho As Single
    Dim rsq As Single
    Dim perspx, perspy As Single
    Dim fr As Single
    Dim G, R, B As Single
    Dim maxval As Single
    Dim x1, y1 As Single
    rsq = Sqrt(XX1 ^ 2 + XX2 ^ 2)
    If rsq = 0 Then
      theta2 = PI / 2
      rho = 0
      theta1 = 0
    Else
      theta2 = Atan(XX3 / rsq)
      rho = Tan(PI / 4 - theta2 / 2)
      theta1 = Acos(XX1 / rsq)
    End If
    If theta1 > PI / 6 Then
      Triangle_3m_622_6mm_6smmm.leflag = False
      Exit Function
    End If
    theta3 = 1
    B = 1 - rho / theta3
    R = 1 - B
    ' The wedge angle π/6 is full scale, so blue is reached on the π/6 edge.
    G = theta1 / PI * 6 * R
    R = 1 - G - B
    maxval = 0
    maxval = Math.Max(B, G)
    maxval = Math.Max(maxval, R)
    If maxval > 0 Then
      B = B / maxval
      R = R / maxval
      G = G / maxval
    Else
      B = 0
      R = 0
      G = 0
    End If
    If B < 0 Then B = 0
    If G < 0 Then G = 0
    If R < 0 Then R = 0
    perspx = rho * Cos(theta1)
    perspy = rho * Sin(theta1)
    fr = 10
    Triangle_3m_622_6mm_6smmm.lasize = largeur * 0.87
    Triangle_3m_622_6mm_6smmm.lerect.X = perspx * Triangle_3m_622_6mm_6smmm.lasize + fr
    Triangle_3m_622_6mm_6smmm.lerect.Y = hauteur - perspy * Triangle_3m_622_6mm_6smmm.lasize - fr
    Triangle_3m_622_6mm_6smmm.lacouleur = Color.FromArgb(255, CInt(B * 255), CInt(R * 255), CInt(G * 255))
    If B < 0 Or G < 0 Or R < 0 Then
      Triangle_3m_622_6mm_6smmm.leflag = False
    End If
  End Function
#End Region
End Class
