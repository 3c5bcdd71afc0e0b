Partial Public Class VPSC
        Public phi1point(,,) As Single      'grid of the rate of change of phi1
        Public phi0point(,,) As Single      'grid of the rate of change of phi
        Public phi2point(,,) As Single      'grid of the rate of change of phi2
        Public dphi1p_dphi1(,,) As Single     'grid of the derivative of phi1p with respect to phi1
        Public dphi0p_dphi0(,,) As Single     'grid of the derivative of phi0p with respect to phi0
        Public dphi2p_dphi2(,,) As Single   'grid of the derivative of phi2p with respect to phi2
        Public stability_param(,,) As Single  'grid of the stability parameter
        Public rate_of_change(,,) As Single   'Another stab. parameter based on the absolute value of the gradient
        Public Omega_norm(,,) As Single         'grid of the norm of the rotation vector of the crystal lattice

        ' arrays for average-field values
        Public phi1point_gr() As Single     ' average phi1 point 
        Public phi0point_gr() As Single     ' average phi0 point
        Public phi2point_gr() As Single     'average phi2 point
        Public dphi1p_dphi1_gr() As Single      'Derivative
        Public dphi0p_dphi0_gr() As Single      'Derivative
        Public dphi2p_dphi2_gr() As Single      'Derivative
        Public stability_param_gr() As Single       'Average stability parameter
        Public rate_of_change_gr() As Single        'Average stability parameter

#Region "data for plot all str,d_factor, rot rate,stress, slip...  VS steps"

        ''' <summary>
        ''' Write_MORL_Debut opens Nom_Fichier and keeps its file number in Num_Fichier, which stays
        ''' open until Write_MORL_Fin closes the file.
        ''' </summary>
        Public Nom_Fichier As String
        Public Num_Fichier As Integer
        Public ImageList_Chart_Stress As List(Of Bitmap)
        Public ImageList_Chart_VelGra As List(Of Bitmap)
        Public ImageList_Chart_Taylor As List(Of Bitmap)
        Public ImageList_Chart_Activi As List(Of Bitmap)
        Public ImageList_Mater_Element As List(Of Bitmap)
        Public ImageList_polefigures() As List(Of Bitmap)
        Public ImageList_Inverse_Pole_Figures() As List(Of Bitmap)
        Public ImageList_Euler_Sections() As List(Of Bitmap)

        ''' <summary>
        ''' Ranges across all steps read by Read_MORL; Poids is the range of volfrac. The Poids,
        ''' Taylor factor, plastic power and Omega ranges are reset to plus and minus 1E+20 at the
        ''' start of each read, so they cover only the current file.
        ''' </summary>
        Public Euler_Phi1_Max As Single
        Public Euler_Phi1_Min As Single
        Public Euler_Phi_Max As Single
        Public Euler_Phi_Min As Single
        Public Euler_Phi2_Max As Single
        Public Euler_Phi2_Min As Single
        Public Poids_Max As Single
        Public Poids_Min As Single
        Public Taylor_Factor_Max As Single
        Public Taylor_Factor_Min As Single
        Public Plastic_Power_Max As Single
        Public Plastic_Power_Min As Single
        Public Omega_1_Max As Single
        Public Omega_1_Min As Single
        Public Omega_2_Max As Single
        Public Omega_2_Min As Single
        Public Omega_3_Max As Single
        Public Omega_3_Min As Single
#End Region
End Class
