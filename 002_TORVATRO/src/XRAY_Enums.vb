' Codes stored in the X-ray pole figures (Pole_Figure.Advanced_Corrections) and profiles
' (PROF.type_gonio, PROF.type_scan), as the readers write them and XIPF/PROFILES test them.

''' <summary>
''' Correction applied to a pole figure: XIPF applies 1 (film thickness and absorption), 2 (sample
''' width and height), 3 (footprint cut by the sample width) and 222 (background channel).
''' </summary>
Public Enum corr
    no_cor = -1
    thin_film = 1
    Square_Sample = 2
    Circular_Sample = 3
    wire = 4
    Tilt_and_Defoc = 5
    Defocussing_fichier_Background = 222
End Enum

''' <summary>
''' Goniometer of a profile (PROF.type_gonio): 1 Bruker, 2 JJ, 3 old JJ, 101 PULSTEC µ-X360 (set
''' by the PULSETEC readers), 301 Panalytical (set by the .xrdml reader).
''' </summary>
Public Enum numero_gonio
    BRUKER = 1
    JJ = 2
    Vieux_JJ = 3
    PULSTEC_Lab_03 = 101
    Panalytical = 301
End Enum

''' <summary>
''' Profile made of the scans of several PULSETEC measurement files (PROF.type_scan 1011, with
''' Fich_MES_Index giving each scan's file).
''' </summary>
Public Enum TYPE_file_MES
    Fichier_uniq = 1011
End Enum

''' <summary>
''' Stress measurement of a profile (PROF.type_scan): 101 cos-alpha (PULSETEC detector ring), 201
''' sin²psi.
''' </summary>
Public Enum type_OV
    PROF_T_Chambr = 101
    PROF_sin2psi = 201
End Enum
