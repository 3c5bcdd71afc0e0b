' Loads a block of VPSC model settings from a binary file that the caller has already opened under
' a Visual Basic file number. Lecture_bin reads, strictly in file order, the scalar settings and
' 3x3 tensors, then the per-family system counts, the four hardening values, and finally one
' record per slip system. Because each FileGet reads from the current file position, any change to
' the order or types of these reads shifts every later value. Glide systems fill Slip_Systems
' first and twin systems follow them.
Imports Accord.Video.FFMPEG
Imports NationalInstruments.DAQmx
Imports Accord.Math

Partial Public Class Crystal_Plasticity_EBSD
    Inherits System.Windows.Forms.Form
    Private Delegate Sub AppendOutputTextDelegate(ByVal text As String)
#Region "VPSC"
    ''' <summary>
    ''' Plain field container whose arrays are sized and filled by Lecture_bin.
    ''' </summary>
    Public Class Param_VPSC
        Public rate_sensitivity As Single
        Public Alfa As Single
        Public Flag_Hardening As Integer
        ''' <summary>
        ''' Filled row by row by Lecture_bin, (0,0) through (2,2), nine Single values in a row.
        ''' </summary>
        Public F_bar(2, 2) As Single
        Public Flag_Strain_Path As Integer
        Public Strain_inc As Single
        Public Number_inc As Integer
        Public Vel_Grad(2, 2) As Single
        Public Crystal_Sym As Integer
        Public Sym_a As Single
        Public Sym_b As Single
        Public Sym_c As Single
        Public Flag_Model As Integer
        Public Bronk_Hard_Para(2) As Single
        Public Flag_Cluster As Integer
        Public SC_inter As Single
        Public Flag_Shape As Integer
        Public Init_Grain_Shape As Integer
        Public Nb_G_Sys As Integer
        Public Nb_T_Sys As Integer
        Public Nb_Fam_G As Integer
        Public Nb_Fam_T As Integer
        ''' <summary>
        ''' Left Nothing until Lecture_bin sizes it from Nb_Fam_G, so it is only indexable after a
        ''' read with at least one family.
        ''' </summary>
        Public Nb_SysG_Fam() As Integer
        Public Nb_SysT_Fam() As Integer
        Public hardening_param(3) As Single

        ''' <summary>
        ''' Lecture_bin fills Shear, both Tau values, hkl and uvw for each entry; hkl and uvw hold
        ''' three Integers each.
        ''' </summary>
        Public Structure Slip_System
            Dim Nb_Sys As Integer
            Dim Shear As Single
            Dim Tau_S_Plus As Single
            Dim Tau_S_Moins As Single
            Dim hkl() As Integer
            Dim uvw() As Integer
        End Structure
        Public Slip_Systems() As Slip_System


        Public Sub Lecture_bin(ByVal Num_Fich As Integer)
            FileGet(Num_Fich, rate_sensitivity)
            FileGet(Num_Fich, Alfa)
            FileGet(Num_Fich, Flag_Hardening)
            FileGet(Num_Fich, F_bar(0, 0))
            FileGet(Num_Fich, F_bar(0, 1))
            FileGet(Num_Fich, F_bar(0, 2))
            FileGet(Num_Fich, F_bar(1, 0))
            FileGet(Num_Fich, F_bar(1, 1))
            FileGet(Num_Fich, F_bar(1, 2))
            FileGet(Num_Fich, F_bar(2, 0))
            FileGet(Num_Fich, F_bar(2, 1))
            FileGet(Num_Fich, F_bar(2, 2))
            FileGet(Num_Fich, Flag_Strain_Path)
            FileGet(Num_Fich, Strain_inc)
            FileGet(Num_Fich, Number_inc)
            FileGet(Num_Fich, Vel_Grad(0, 0))
            FileGet(Num_Fich, Vel_Grad(0, 1))
            FileGet(Num_Fich, Vel_Grad(0, 2))
            FileGet(Num_Fich, Vel_Grad(1, 0))
            FileGet(Num_Fich, Vel_Grad(1, 1))
            FileGet(Num_Fich, Vel_Grad(1, 2))
            FileGet(Num_Fich, Vel_Grad(2, 0))
            FileGet(Num_Fich, Vel_Grad(2, 1))
            FileGet(Num_Fich, Vel_Grad(2, 2))
            FileGet(Num_Fich, Crystal_Sym)
            FileGet(Num_Fich, Sym_a)
            FileGet(Num_Fich, Sym_b)
            FileGet(Num_Fich, Sym_c)
            FileGet(Num_Fich, Flag_Model)
            FileGet(Num_Fich, Bronk_Hard_Para(0))
            FileGet(Num_Fich, Bronk_Hard_Para(1))
            FileGet(Num_Fich, Bronk_Hard_Para(2))
            FileGet(Num_Fich, Flag_Cluster)
            FileGet(Num_Fich, SC_inter)
            FileGet(Num_Fich, Flag_Shape)
            FileGet(Num_Fich, Init_Grain_Shape)
            FileGet(Num_Fich, Nb_G_Sys)
            FileGet(Num_Fich, Nb_T_Sys)
            FileGet(Num_Fich, Nb_Fam_G)
            FileGet(Num_Fich, Nb_Fam_T)

            ' Sizes Slip_Systems; for example 12 glide plus 6 twin systems gives 18 entries,
            ' indexed 0 to 17.
            Dim Nb_Tot_Syst As Integer = Nb_G_Sys + Nb_T_Sys

            ' With zero families the array keeps its old value and nothing is read, so the file
            ' position moves straight on to the hardening values.
            If (Nb_Fam_G > 0) Then
                ReDim Nb_SysG_Fam(Nb_Fam_G - 1)
                ' Passing the whole array makes FileGet read Nb_Fam_G consecutive Integers, one
                ' count per family.
                FileGet(Num_Fich, Nb_SysG_Fam)
            End If

            If (Nb_Fam_T > 0) Then
                ReDim Nb_SysT_Fam(Nb_Fam_T - 1)
                FileGet(Num_Fich, Nb_SysT_Fam)
            End If

            FileGet(Num_Fich, hardening_param(0))
            FileGet(Num_Fich, hardening_param(1))
            FileGet(Num_Fich, hardening_param(2))
            FileGet(Num_Fich, hardening_param(3))

            ' When the total is zero, ReDim to -1 gives an empty array. Index stays in bounds only
            ' if the family counts add up to Nb_G_Sys and Nb_T_Sys.
            ReDim Slip_Systems(Nb_Tot_Syst - 1)

            Dim Index, Fam, Syst As Integer

            ' Index begins at -1 so the first increment lands on 0, and it carries over from the
            ' glide loop into the twin loop.
            Index = -1

            For Fam = 0 To Nb_Fam_G - 1
                For Syst = 0 To Nb_SysG_Fam(Fam) - 1
                    Index = Index + 1
                    ' Array members of a structure start as Nothing, so each entry gets its own
                    ' three-element hkl and uvw before they are read.
                    ReDim Slip_Systems(Index).hkl(2)
                    ReDim Slip_Systems(Index).uvw(2)
                    ' Each system record is laid out as Tau_S_Plus, Tau_S_Moins, Shear, then hkl
                    ' and uvw components.
                    FileGet(Num_Fich, Slip_Systems(Index).Tau_S_Plus)
                    FileGet(Num_Fich, Slip_Systems(Index).Tau_S_Moins)
                    FileGet(Num_Fich, Slip_Systems(Index).Shear)
                    FileGet(Num_Fich, Slip_Systems(Index).hkl(0))
                    FileGet(Num_Fich, Slip_Systems(Index).hkl(1))
                    FileGet(Num_Fich, Slip_Systems(Index).hkl(2))
                    FileGet(Num_Fich, Slip_Systems(Index).uvw(0))
                    FileGet(Num_Fich, Slip_Systems(Index).uvw(1))
                    FileGet(Num_Fich, Slip_Systems(Index).uvw(2))
                Next
            Next

            ' Twin systems continue from the last glide index; with 12 glide systems the first
            ' twin goes to index 12.
            For Fam = 0 To Nb_Fam_T - 1
                For Syst = 0 To Nb_SysT_Fam(Fam) - 1
                    Index = Index + 1
                    ReDim Slip_Systems(Index).hkl(2)
                    ReDim Slip_Systems(Index).uvw(2)
                    FileGet(Num_Fich, Slip_Systems(Index).Tau_S_Plus)
                    FileGet(Num_Fich, Slip_Systems(Index).Tau_S_Moins)
                    FileGet(Num_Fich, Slip_Systems(Index).Shear)
                    FileGet(Num_Fich, Slip_Systems(Index).hkl(0))
                    FileGet(Num_Fich, Slip_Systems(Index).hkl(1))
                    FileGet(Num_Fich, Slip_Systems(Index).hkl(2))
                    FileGet(Num_Fich, Slip_Systems(Index).uvw(0))
                    FileGet(Num_Fich, Slip_Systems(Index).uvw(1))
                    FileGet(Num_Fich, Slip_Systems(Index).uvw(2))
                Next
            Next

        End Sub

    End Class
#End Region

End Class
