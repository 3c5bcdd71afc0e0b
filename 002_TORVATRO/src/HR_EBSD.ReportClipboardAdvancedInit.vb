Imports System.Drawing
Imports System.Windows.Forms
Imports System.Windows.Forms.DataVisualization.Charting
Imports Microsoft.Office.Interop

Partial Public Class HR_EBSD
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Inserts the colour bar of lamap at paraimage, with its longer side scaled to lasize. No file
    ''' export is done for the bar.
    ''' </summary>
    Private Sub RPT___ColorbarOnly(lamap As MAP, lasize As Integer, map_only As Boolean)
        'EN fait la méthdoe essaie d'écrire l'image de la color bar avec une certaine largeur
        '---------------------------------------------
        'FR: Permet de copier dans le presse papier l'image associé à une map
        'Cette image est sauver dans "Path_Folder_tmp" sous le nom "tempimage"
        'Ensuite, il suffit de venir copier docQualitative cette image et de dimensionner.

        '---------------------------------------------
        'FR: Copy to clipboard the map associated
        'This image is saved in the "Path_Folder_tmp" folder with a "tempimage" name
        'Then you can just copy this image and scale it

        Try
            'Highest quality
            EBSD_Interface.savecolorbarasclipboard2(lamap, False, False).Save(Path_Folder_tmp + "tempimage", Imaging.ImageFormat.Png)
            ' AddPicture reads the file written by the Save above, so the Save has to complete
            ' first.
            REPORT_resize_map_largeur(ModulepublicDeclarations.paraimage.Range.InlineShapes.AddPicture(Path_Folder_tmp + "tempimage"), lasize)

        Catch ex As Exception

            ' If the first attempt throws, the bar is rendered again into "tempimage1", a
            ' different file, and inserted from there. An exception raised here is not caught and
            ' leaves the method.
            EBSD_Interface.savecolorbarasclipboard2(lamap, False, False).Save(Path_Folder_tmp + "tempimage1", Imaging.ImageFormat.Png)
            REPORT_resize_map_largeur(ModulepublicDeclarations.paraimage.Range.InlineShapes.AddPicture(Path_Folder_tmp + "tempimage1"), lasize)

        End Try
    End Sub
    ''' <summary>
    ''' Same as RPT___SaveClipboard, but the picture goes into cell (row, col) of RPT_tlb. Word cell
    ''' indices start at 1.
    ''' </summary>
    Private Sub RPT___SaveClipboard_TABLE(lamap As MAP, lasize As Integer, map_only As Boolean, row As Integer, col As Integer)
        Dim Pic_inserted As Boolean = False

        '---------------------------------------------
        'FR: Permet de copier dans le presse papier l'image associé à une map
        'Cette image est sauver dans "Path_Folder_tmp" sous le nom "tempimage"
        'Ensuite, il suffit de venir copier table cette image et de dimensionner.
        '---------------------------------------------
        'EN: Copy to clipboard the map associated
        'This image is saved in the "Path_Folder_tmp" folder with a "tempimage" name
        'Then you can just copy this image and scale it

        Dim Unknow_phase As Boolean = False

        Try
            Unknow_phase = False
            ' A map titled "blank" is passed on as an unknown phase and is never exported as a
            ' file.
            If lamap.titre = "blank" Then Unknow_phase = True

            'Highest quality
            EBSD_Interface.savemapasclipboard2(lamap, False, map_only, Unknow_phase, False).Save(Path_Folder_tmp + "tempimage", Imaging.ImageFormat.Png)
            REPORT_resize_map_largeur(RPT_tlb.Cell(row, col).Range.InlineShapes.AddPicture(Path_Folder_tmp + "tempimage"), lasize)
            Pic_inserted = True

            'Export image? 
            If Not Unknow_phase And TAB_Exp_RPT_Img = True Then
                'Highest quality
                EBSD_Interface.savemapasclipboard2(lamap, False, False, Unknow_phase, False).Save(Path_Folder_tmp + "tempimage", Imaging.ImageFormat.Png)
                ' For export the map is rendered again with map_only False, and the temp file is
                ' overwritten only after the report picture was inserted from it. The exported PNG
                ' can therefore differ from the one in the report. No separator is added between
                ' RPT_DirName_image and nommap, so the folder string has to end with one. An
                ' existing file of that name is overwritten.
                FileIO.FileSystem.CopyFile(Path_Folder_tmp + "tempimage", RPT_DirName_image + lamap.nommap + ".png", True)
            End If

        Catch ex As Exception
            ' The fallback repeats the steps through "tempimage1", inserting the picture only if it
            ' is not already in the cell. A second failure is not caught and leaves the method.
            Unknow_phase = False
            If lamap.titre = "blank" Then Unknow_phase = True
            EBSD_Interface.savemapasclipboard2(lamap, False, map_only, Unknow_phase, False).Save(Path_Folder_tmp + "tempimage1", Imaging.ImageFormat.Png)
            If Not Pic_inserted Then REPORT_resize_map_largeur(RPT_tlb.Cell(row, col).Range.InlineShapes.AddPicture(Path_Folder_tmp + "tempimage1"), lasize)

            'Export image? 
            If Not Unknow_phase And TAB_Exp_RPT_Img = True Then
                'Highest quality

                EBSD_Interface.savemapasclipboard2(lamap, False, False, Unknow_phase, False).Save(Path_Folder_tmp + "tempimage1", Imaging.ImageFormat.Png)
                FileIO.FileSystem.CopyFile(Path_Folder_tmp + "tempimage1", RPT_DirName_image + lamap.nommap + ".png", True)

            End If

        End Try

    End Sub
    ''' <summary>
    ''' Inserts the map image at paraimage with its longer side scaled to lasize. When
    ''' TAB_Exp_RPT_Img is set and the map is not "blank", it also copies that image to
    ''' RPT_DirName_image under nommap.
    ''' </summary>
    Private Sub RPT___SaveClipboard(lamap As MAP, lasize As Integer, map_only As Boolean)
        Dim Pic_inserted As Boolean = False

        '---------------------------------------------
        'FR: Permet de copier dans le presse papier l'image associé à une map
        'Cette image est sauver dans "Path_Folder_tmp" sous le nom "tempimage"
        'Ensuite, il suffit de venir copier table cette image et de dimensionner.
        '---------------------------------------------
        'EN: Copy to clipboard the map associated
        'This image is saved in the "Path_Folder_tmp" folder with a "tempimage" name
        'Then you can just copy this image and scale it

        Dim Unknow_phase As Boolean = False

        Try
            Unknow_phase = False
            If lamap.titre = "blank" Then Unknow_phase = True

            'Highest quality
            EBSD_Interface.savemapasclipboard2(lamap, False, map_only, Unknow_phase, False).Save(Path_Folder_tmp + "tempimage", Imaging.ImageFormat.Png)
            REPORT_resize_map_largeur(ModulepublicDeclarations.paraimage.Range.InlineShapes.AddPicture(Path_Folder_tmp + "tempimage"), lasize)
            Pic_inserted = True

            'Export image? 
            If Not Unknow_phase And TAB_Exp_RPT_Img = True Then
                ' Unlike the table variant, the exported file is the same image that went into the
                ' report, including the map_only setting.
                FileIO.FileSystem.CopyFile(Path_Folder_tmp + "tempimage", RPT_DirName_image + lamap.nommap + ".png", True)
            End If

        Catch ex As Exception
            ' The fallback repeats the steps through "tempimage1", inserting the picture only if it
            ' is not already in the report. A second failure is not caught and leaves the method.
            Unknow_phase = False
            If lamap.titre = "blank" Then Unknow_phase = True
            EBSD_Interface.savemapasclipboard2(lamap, False, map_only, Unknow_phase, False).Save(Path_Folder_tmp + "tempimage1", Imaging.ImageFormat.Png)
            If Not Pic_inserted Then REPORT_resize_map_largeur(ModulepublicDeclarations.paraimage.Range.InlineShapes.AddPicture(Path_Folder_tmp + "tempimage1"), lasize)

            'Export image? 
            If Not Unknow_phase And TAB_Exp_RPT_Img = True Then
                FileIO.FileSystem.CopyFile(Path_Folder_tmp + "tempimage1", RPT_DirName_image + lamap.nommap + ".png", True)

            End If

        End Try

    End Sub
    ''' <summary>
    ''' The longer side gets la_largeur and the other side follows from the aspect ratio, so a
    ''' portrait image ends with a height of la_largeur. Example: 400 x 200 with la_largeur 300
    ''' gives 300 x 150, and 200 x 400 gives 150 x 300.
    ''' </summary>
    Private Function REPORT_resize_map_largeur(oPic As Word.InlineShape, la_largeur As Integer) As Word.InlineShape
        '---------------------------------------------
        'FR: Redimension l'image suivant la largeur (width) tout en conservant les proportions
        'Parametres:
        '   oPic        = inlineshapes correspondant à l'image à redimensionner
        '   la_largeur  = largeur cible
        '---------------------------------------------
        'EN: Resize the image along the width keeping the proportions
        'Parameters:
        '   oPic        = inlineshapes corresponding to the image to resi.e.
        '   la_largeur  = target width

        If oPic.Width >= oPic.Height Then
            ' The ratio has to be taken before Width changes. The new Height is then derived from
            ' the Width that Word actually stored, not from the requested value.
            Dim _imageratio As Single
            _imageratio = oPic.Width / oPic.Height
            oPic.Width = la_largeur
            oPic.Height = oPic.Width / _imageratio
        Else
            Dim _imageratio As Single
            _imageratio = oPic.Height / oPic.Width
            oPic.Height = la_largeur
            oPic.Width = oPic.Height / _imageratio
        End If

        Return oPic
    End Function
    ''' <summary>
    ''' The longer side is set to la_hauteur here too, so the result is the same as
    ''' REPORT_resize_map_largeur for the same target. Example: 400 x 200 with la_hauteur 300
    ''' becomes 300 x 150, which is a width of 300.
    ''' </summary>
    Private Function REPORT_resize_map_hauteur(oPic As Word.InlineShape, la_hauteur As Integer) As Word.InlineShape
        '---------------------------------------------
        'FR: Redimension l'image suivant la hauteur (height) tout en conservant les proportions
        'Parametres:
        '   oPic        = inlineshapes correspondant à l'image à redimensionner
        '   la_largeur  = largeur cible
        '---------------------------------------------
        'EN: Resize the image along the height keeping the proportions
        'Parameters:
        '   oPic         = inlineshapes corresponding to the image to resi.e.
        '   la_Hauteur  = target heigh

        If oPic.Height >= oPic.Width Then
            Dim _imageratio As Single
            _imageratio = oPic.Height / oPic.Width
            oPic.Height = la_hauteur
            oPic.Width = oPic.Height / _imageratio
        Else
            Dim _imageratio As Single
            _imageratio = oPic.Width / oPic.Height
            oPic.Width = la_hauteur
            oPic.Height = oPic.Width / _imageratio
        End If

        Return oPic
    End Function
    ''' <summary>
    ''' Sets titles, file names, labels, units, absolute-value flags, plot switches and colour
    ''' ranges for every result map. The ranges taken from NUD_MaxAngle_Int and
    ''' TAB_DIC_IGCC_FMT_AngRange are copied at call time. Changing those later has no effect here
    ''' until this runs again.
    ''' </summary>
    Private Sub TAB_Adv___Initialise_GV()

        '----------------------------------------
        'FR: Initialisation d'une série de variables globales 
        '----------------------------------------
        'EN: Initialization of a set of global variable

        Dim choix As String = _i_sub + _j_sub

        ' ----- Nom des maps -----
        '*[Maps Initial Guess CSd]*
        Map___W32_IG____CSd.titre = "Initial guess of rotation " + _omega + _32_sub + " (/X) in detector frame (CSd)"
        Map___W13_IG____CSd.titre = "Initial guess of rotation " + _omega + _13_sub + " (/Y) in detector frame (CSd)"
        Map___W21_IG____CSd.titre = "Initial guess of rotation " + _omega + _21_sub + " (/Z) in detector frame (CSd)"
        '
        Map___W32_IG____CSd.nommap = "W32_IG_CSd"
        ' Every nommap set in this routine is distinct. It becomes the exported PNG name, and the
        ' export overwrites, so a repeated name would replace another map's file.
        Map___W13_IG____CSd.nommap = "W13_IG_CSd"
        Map___W21_IG____CSd.nommap = "W21_IG_CSd"
        '
        '*[Maps Initial Guess CS1]*
        Map___W32_IG____CS1.titre = "Initial guess of rotation " + _omega + _32_sub + " (/X) in sample frame (CS1)"
        Map___W13_IG____CS1.titre = "Initial guess of rotation " + _omega + _13_sub + " (/Y) in sample frame (CS1)"
        Map___W21_IG____CS1.titre = "Initial guess of rotation " + _omega + _21_sub + " (/Z) in sample frame (CS1)"
        '
        Map___W32_IG____CS1.nommap = "W32_IG_CS1"
        Map___W13_IG____CS1.nommap = "W13_IG_CS1"
        Map___W21_IG____CS1.nommap = "W21_IG_CS1"
        '
        '*[Map Internal Disorientation Subpixel Registration]*
        Map___Deso_IG______.titre = "Initial guess: Internal Disorientation Angle"
        '
        Map___Deso_IG______.nommap = "DIS_IG____"


        '*[Maps Elastic Strain CSd]*
        Map___E11_______CSd.titre = "Elastic strain " + _epsil + _11_sub + " in detector frame (CSd)"
        Map___E12_______CSd.titre = "Elastic strain " + _epsil + _12_sub + " in detector frame (CSd)"
        Map___E13_______CSd.titre = "Elastic strain " + _epsil + _13_sub + " in detector frame (CSd)"
        Map___E22_______CSd.titre = "Elastic strain " + _epsil + _22_sub + " in detector frame (CSd)"
        Map___E23_______CSd.titre = "Elastic strain " + _epsil + _23_sub + " in detector frame (CSd)"
        Map___E33_______CSd.titre = "Elastic strain " + _epsil + _33_sub + " in detector frame (CSd)"
        '
        Map___E11_______CSd.nommap = "E11____CSd"
        Map___E12_______CSd.nommap = "E12____CSd"
        Map___E13_______CSd.nommap = "E13____CSd"
        Map___E22_______CSd.nommap = "E22____CSd"
        Map___E23_______CSd.nommap = "E23____CSd"
        Map___E33_______CSd.nommap = "E33____CSd"
        '
        '*[Maps Rotations Subpixel Registration]*
        Map___W32_______CSd.titre = "Rotation " + _omega + _32_sub + " (/X) in detector frame (CSd)"
        Map___W13_______CSd.titre = "Rotation " + _omega + _13_sub + " (/Y) in detector frame (CSd)"
        Map___W21_______CSd.titre = "Rotation " + _omega + _21_sub + " (/Z) in detector frame (CSd)"
        '
        Map___W32_______CSd.nommap = "W32____CSd"
        Map___W13_______CSd.nommap = "W13____CSd"
        Map___W21_______CSd.nommap = "W21____CSd"


        '*[Maps Homography DIC IG]*
        Map__ICGN_IG____H11.titre = "Homography " + "h" + _11_sub + " deformation parameter (Initial Guess)"
        Map__ICGN_IG____H12.titre = "Homography " + "h" + _12_sub + " deformation parameter (Initial Guess)"
        Map__ICGN_IG____H13.titre = "Homography " + "h" + _13_sub + " deformation parameter (Initial Guess)"
        Map__ICGN_IG____H21.titre = "Homography " + "h" + _21_sub + " deformation parameter (Initial Guess)"
        Map__ICGN_IG____H22.titre = "Homography " + "h" + _22_sub + " deformation parameter (Initial Guess)"
        Map__ICGN_IG____H23.titre = "Homography " + "h" + _23_sub + " deformation parameter (Initial Guess)"
        Map__ICGN_IG____H31.titre = "Homography " + "h" + _31_sub + " deformation parameter (Initial Guess)"
        Map__ICGN_IG____H32.titre = "Homography " + "h" + _32_sub + " deformation parameter (Initial Guess)"
        '
        Map__ICGN_IG____H11.nommap = "H11_IG_CSd"
        Map__ICGN_IG____H12.nommap = "H12_IG_CSd"
        Map__ICGN_IG____H13.nommap = "H13_IG_CSd"
        Map__ICGN_IG____H21.nommap = "H21_IG_CSd"
        Map__ICGN_IG____H22.nommap = "H22_IG_CSd"
        Map__ICGN_IG____H23.nommap = "H23_IG_CSd"
        Map__ICGN_IG____H31.nommap = "H31_IG_CSd"
        Map__ICGN_IG____H32.nommap = "H32_IG_CSd"

        '*[Maps Homography DIC SR]*
        Map__ICGN_SR____H11.titre = "Homography " + "h" + _11_sub + " deformation parameter (Subpixel Registration)"
        Map__ICGN_SR____H12.titre = "Homography " + "h" + _12_sub + " deformation parameter (Subpixel Registration)"
        Map__ICGN_SR____H13.titre = "Homography " + "h" + _13_sub + " deformation parameter (Subpixel Registration)"
        Map__ICGN_SR____H21.titre = "Homography " + "h" + _21_sub + " deformation parameter (Subpixel Registration)"
        Map__ICGN_SR____H22.titre = "Homography " + "h" + _22_sub + " deformation parameter (Subpixel Registration)"
        Map__ICGN_SR____H23.titre = "Homography " + "h" + _23_sub + " deformation parameter (Subpixel Registration)"
        Map__ICGN_SR____H31.titre = "Homography " + "h" + _31_sub + " deformation parameter (Subpixel Registration)"
        Map__ICGN_SR____H32.titre = "Homography " + "h" + _32_sub + " deformation parameter (Subpixel Registration)"
        '
        '*[Maps Homography DIC]*
        Map__ICGN_SR____H11.nommap = "H11_SR_CSd"
        Map__ICGN_SR____H12.nommap = "H12_SR_CSd"
        Map__ICGN_SR____H13.nommap = "H13_SR_CSd"
        Map__ICGN_SR____H21.nommap = "H21_SR_CSd"
        Map__ICGN_SR____H22.nommap = "H22_SR_CSd"
        Map__ICGN_SR____H23.nommap = "H23_SR_CSd"
        Map__ICGN_SR____H31.nommap = "H31_SR_CSd"
        Map__ICGN_SR____H32.nommap = "H32_SR_CSd"

        '*[Maps IGvsSR CSd]*
        Map_IGvsSR__W32_CSd.titre = "IG versus SR: Rotation " + _omega + _32_sub + " (/X) in detector frame (CSd)"
        Map_IGvsSR__W13_CSd.titre = "IG versus SR: Rotation " + _omega + _13_sub + " (/Y) in detector frame (CSd)"
        Map_IGvsSR__W21_CSd.titre = "IG versus SR: Rotation " + _omega + _21_sub + " (/Z) in detector frame (CSd)"
        '
        Map_IGvsSR__Dis____.titre = "IG versus SR: Internal Disorientation Angle"
        '
        Map_IGvsSR__W32_CSd.nommap = "IGvSR__W32"
        Map_IGvsSR__W13_CSd.nommap = "IGvSR__W13"
        Map_IGvsSR__W21_CSd.nommap = "IGvSR__W21"
        '
        Map_IGvsSR__Dis____.nommap = "IGvSR__DIS"
        '
        '*[Maps INDvsSR CS1]*
        Map_INDvsSR_W32_CS1.titre = "Indexing versus SR: Rotation " + _omega + _32_sub + " (/X) in sample frame (CS1)"
        Map_INDvsSR_W13_CS1.titre = "Indexing versus SR: Rotation " + _omega + _13_sub + " (/Y) in sample frame (CS1)"
        Map_INDvsSR_W21_CS1.titre = "Indexing versus SR: Rotation " + _omega + _21_sub + " (/Z) in sample frame (CS1)"
        '
        Map_INDvsSR_Dis____.titre = "Indexing versus SR: Internal Disorientation Angle"
        '
        Map_INDvsSR_W32_CS1.nommap = "INDvSR_W32"
        Map_INDvsSR_W13_CS1.nommap = "INDvSR_W13"
        Map_INDvsSR_W21_CS1.nommap = "INDvSR_W21"
        '
        Map_INDvsSR_Dis____.nommap = "INDvSR_DIS"


        '*[Map IGCC FMT]*
        Map__IGCC_FM__PeakH.titre = "Cross-correlation based IG: FMT-CC Peakheight"
        Map__IGCC_FM__Scale.titre = "Cross-correlation based IG: FMT-CC Scale Factor"
        Map__IGCC_FM__RotZd.titre = "Cross-correlation based IG: FMT-CC Rotation (/Zd)"
        '
        '*[Map IGCC FT]*
        Map__IGCC_FT__PeakH.titre = "Cross-correlation based IG: FT-CC Peakheight"
        Map__IGCC_FT__ShftX.titre = "Cross-correlation based IG: FT-CC Shift along Xd"
        Map__IGCC_FT__ShftY.titre = "Cross-correlation based IG: FT-CC Shift along Yd"
        '
        Map__IGCC_FM__PeakH.nommap = "IGCC_FM_PH"
        Map__IGCC_FM__Scale.nommap = "IGCC_FM_sf"
        Map__IGCC_FM__RotZd.nommap = "IGCC_FM_rZ"
        '
        Map__IGCC_FT__PeakH.nommap = "IGCC_FT_PH"
        Map__IGCC_FT__ShftX.nommap = "IGCC_FT_tX"
        Map__IGCC_FT__ShftY.nommap = "IGCC_FT_tY"

        ' ----- Labels -----
        '*[Labels Initila Guess CSd]*
        Lbl_TAB_Adv_Map_Wij_IG.Text = "Rotations " + _omega + choix
        Lbl_TAB_Adv_Map_Dis_IG.Text = "Internal disorientation"

        Lbl_TAB_Adv_Map_hij_IG.Text = "Homography parameters h" + choix
        '
        '*[Labels Subpixel Registration CSd]*
        Lbl_TAB_Adv_Map_Wij_SR.Text = "Rotations " + _omega + choix
        Lbl_TAB_Adv_Map_Eij_SR.Text = "Elastic strains " + _epsil + choix

        Lbl_TAB_Adv_Map_hij_SR.Text = "Homography parameters h" + choix
        '
        '*[Labels IGvsSR CSd]*
        Lbl_TAB_Adv_Map_IGvsSR_Dis.Text = "IG vs SR: Internal Disorientation"
        '
        Lbl_TAB_Adv_Map_IGvsSR_Wij.Text = "IG vs SR: Rotations " + _omega + choix
        '
        '*[Labels INDvsSR CS1]*
        Lbl_TAB_Adv_Map_INDvsSR_Dis.Text = "Indexing vs SR: Internal Disor."
        '
        Lbl_TAB_Adv_Map_INDvsSR_Wij.Text = "Indexing vs SR: Rotations " + _omega + choix
        '
        '*[Labels IGCC FMT]*
        Lbl_TAB_Adv_Map_FMTCC_PH.Text = "FMT - CC Peakheight "
        '
        Lbl_TAB_Adv_Map_FMTCC_rZ.Text = "FMT-CC Rotation /Zd"
        '
        Lbl_TAB_Adv_Map_FMTCC_SF.Text = "FMT - CC Scale Factor"
        '
        '*[Labels IGCC FT]*
        Lbl_TAB_Adv_Map_FTCC_PH.Text = "FT-CC Peakheigt"
        '
        Lbl_TAB_Adv_Map_FTCC_tX.Text = "FT-CC Shift (Xd, Yd)"

        ' ----- Unité -----
        TAB_Adv_Unit_Wij = "°"
        TAB_Adv_Unit_Eij = ""

        ' With "°" and "" assigned just above, the angle labels always get "[°]" and the strain
        ' label "[-]". The else branches only matter if those assignments change. The
        ' disorientation labels and the FMT rotation label share the Wij unit.
        If TAB_Adv_Unit_Wij <> "" Then
            'IG
            Lbl_TAB_Adv_Unit_Wij_IG.Text = "[" + TAB_Adv_Unit_Wij + "]"
            Lbl_TAB_Adv_Unit_Dis_IG.Text = "[" + TAB_Adv_Unit_Wij + "]"
            'SR
            Lbl_TAB_Adv_Unit_Wij_SR.Text = "[" + TAB_Adv_Unit_Wij + "]"
            'IGvsSR
            Lbl_TAB_Adv_Unit_IGvsSR_Wij.Text = "[" + TAB_Adv_Unit_Wij + "]"
            Lbl_TAB_Adv_Unit_IGvsSR_Dis.Text = "[" + TAB_Adv_Unit_Wij + "]"
            'INDvsSR
            Lbl_TAB_Adv_Unit_INDvsSR_Wij.Text = "[" + TAB_Adv_Unit_Wij + "]"
            Lbl_TAB_Adv_Unit_INDvsSR_Dis.Text = "[" + TAB_Adv_Unit_Wij + "]"
            'FMT
            Lbl_TAB_Adv_Unit_FMT_rZ.Text = "[" + TAB_Adv_Unit_Wij + "]"

        Else
            'IG
            Lbl_TAB_Adv_Unit_Wij_IG.Text = "[-]"
            Lbl_TAB_Adv_Unit_Dis_IG.Text = "[-]"
            'SR
            Lbl_TAB_Adv_Unit_Wij_SR.Text = "[-]"
            'IGvsSR
            Lbl_TAB_Adv_Unit_IGvsSR_Wij.Text = "[-]"
            Lbl_TAB_Adv_Unit_IGvsSR_Dis.Text = "[-]"
            'INDvsSR
            Lbl_TAB_Adv_Unit_INDvsSR_Wij.Text = "[-]"
            Lbl_TAB_Adv_Unit_INDvsSR_Dis.Text = "[-]"
            'FMT
            Lbl_TAB_Adv_Unit_FMT_rZ.Text = "[-]"

        End If

        If TAB_Adv_Unit_Eij <> "" Then
            Lbl_TAB_Adv_Unit_Eij_SR.Text = "[" + TAB_Adv_Unit_Eij + "]"
        Else
            Lbl_TAB_Adv_Unit_Eij_SR.Text = "[-]"
        End If

        ' ----- Valeur absolu -----
        TAB_Adv_IGvsSR__Wij_CSd_Abs = False
        ' All comparison maps start with signed values.
        TAB_Adv_IGvsSR__Dis_____Abs = False
        TAB_Adv_INDvsSR_Wij_CS1_Abs = False
        TAB_Adv_INDvsSR_Dis_____Abs = False

        '----- Plot -----
        TAB_Adv_Plot_Wij_IG__CSd = True
        ' By default only the Initial Guess rotations in CSd, the Initial Guess disorientation,
        ' and the Subpixel Registration rotations and strains are plotted.
        TAB_Adv_Plot_Wij_IG__CS1 = False
        TAB_Adv_Plot_Dis_IG_____ = True

        TAB_Adv_Plot_Wij_SR__CSd = True
        TAB_Adv_Plot_Eij_SR__CSd = True

        TAB_Adv_Plot_IGvsSR__Wij_CSd = False
        TAB_Adv_Plot_IGvsSR__Dis____ = False

        TAB_Adv_Plot_INDvsSR_Wij_CS1 = False
        TAB_Adv_Plot_INDvsSR_Dis____ = False
        TAB_Adv_Plot_FMT_PH_____ = False
        TAB_Adv_Plot_FMT_Scale__ = False
        TAB_Adv_Plot_FMT_RotZ___ = False
        '
        TAB_Adv_Plot_FT__PH_____ = False
        TAB_Adv_Plot_FT__ShiftXY = False
        '
        TAB_Adv_Plot_hij_IG__CSd = False
        TAB_Adv_Plot_hij_SR__CSd = False


        ' ----- Plot Rang : Min / Max -----
        'Initial Guess
        TAB_Adv_Wij_IG__Min = CType(-EBSD_Interface.NUD_MaxAngle_Int.Value, Single)
        ' Rotation ranges are symmetric about zero, while the disorientation range starts at 0.
        ' Example: a control value of 5 gives rotations from -5 to 5 and disorientation from 0 to
        ' 5, converted to Single.
        TAB_Adv_Wij_IG__Max = CType(EBSD_Interface.NUD_MaxAngle_Int.Value, Single)
        TAB_Adv_Dis_IG__Min = 0
        TAB_Adv_Dis_IG__Max = CType(EBSD_Interface.NUD_MaxAngle_Int.Value, Single)

        TAB_Adv_hij_IG__Min = -20
        TAB_Adv_hij_IG__Max = 20
        'Subpixel Registration CSd
        TAB_Adv_Wij_SR__Min = CType(-EBSD_Interface.NUD_MaxAngle_Int.Value, Single)
        TAB_Adv_Wij_SR__Max = CType(EBSD_Interface.NUD_MaxAngle_Int.Value, Single)
        ' The range -0.003 to 0.003 is ±0.3 % strain. Strain has no unit, hence the "[-]" label.
        TAB_Adv_Eij_SR__Min = -0.003
        TAB_Adv_Eij_SR__Max = 0.003

        TAB_Adv_hij_SR__Min = -20
        TAB_Adv_hij_SR__Max = 20
        '
        'IGvsSR CSd
        TAB_Adv_IGvsSR__Wij_Min = -2.5
        TAB_Adv_IGvsSR__Wij_Max = 2.5
        ' Here the disorientation range is symmetric, -2.5 to 2.5, unlike the 0-based Initial
        ' Guess range.
        TAB_Adv_IGvsSR__Dis_Min = -2.5
        TAB_Adv_IGvsSR__Dis_Max = 2.5
        '
        'INDvsSR CS1
        TAB_Adv_INDvsSR_Wij_Min = -2.5
        TAB_Adv_INDvsSR_Wij_Max = 2.5
        TAB_Adv_INDvsSR_Dis_Min = -2.5
        TAB_Adv_INDvsSR_Dis_Max = 2.5
        '
        'FMT
        TAB_Adv_FMT_PH__Min = 0
        TAB_Adv_FMT_PH__Max = 1
        ' The scale factor range is 1 ± 0.2.
        TAB_Adv_FMT_SF__Min = 0.8
        TAB_Adv_FMT_SF__Max = 1.2
        ' This range is symmetric about zero and uses TAB_DIC_IGCC_FMT_AngRange as it stands when
        ' this routine runs.
        TAB_Adv_FMT_rZ__Min = -TAB_DIC_IGCC_FMT_AngRange
        TAB_Adv_FMT_rZ__Max = TAB_DIC_IGCC_FMT_AngRange
        'FT
        TAB_Adv_FT__PH__Min = 0
        TAB_Adv_FT__PH__Max = 1
        TAB_Adv_FT__tX__Min = -20
        TAB_Adv_FT__tX__Max = 20
        TAB_Adv_FT__tY__Min = -20
        TAB_Adv_FT__tY__Max = 20

    End Sub
    ''' <summary>
    ''' Refreshes the form through four routines in a fixed sequence.
    ''' TAB_Adv___Update_GUI___Units_and_MinMax is given an empty string.
    ''' </summary>
    Private Sub TAB_Adv___Update_GUI()
        'Cette sous-routine est appelée apres qu'un utilisateur ai clicki un sur node dans la treeview xxx
        'Les fonctions suivante permettent de mettre-à-jour les différents parmètres utilisateurs afin de 
        'les adapté à chacune des entreés.
        'Le critère de mise-à-jour se fait dans le type de résultats souhaité est soit le maximum, le mini,
        'ou des valeurs comprises dans une tolérance...
        '---------------------------------------------
        'EN: This subroutine is called after a user has clicked on a node in the xxx treeview
        'The following functions are used to update the various user parameters.
        'The update criterion is based on the desired type of results, which can be the maximum, the minimum,
        'or values within a tolerance.

        TAB_Adv___Update_GUI___Matpass()

        TAB_Adv___Update_GUI___CB_Maps_to_Plot()

        TAB_Adv___Update_GUI___Units_and_MinMax("")

        TAB_Adv___Update_GUI___PlotOptions()


    End Sub



End Class
