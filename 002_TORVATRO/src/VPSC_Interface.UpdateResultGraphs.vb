' Records each simulation step's von Mises strain, stress components, slip activities, Taylor
' factor, spins and velocity gradient into arrays that grow by step. It rebinds four charts and a
' results grid against strain, and it saves one snapshot of each chart and of the 3D view on every
' plotted step. update_interface_graphs takes a 1-based step number and resizes the shared arrays
' to that many steps. It refills the long histories from module arrays indexed by step, and it
' accumulates a deformation tensor that it passes to actualise_element_matiere. ConvertToBitmap
' supplies the WPF render used for the 3D snapshot.
Imports System.Windows.Threading
Imports System.Windows.Forms.DataVisualization.Charting
Imports System.IO
Imports System.Drawing
Imports TORVATRO.ModulepublicDeclarations
Imports System.Speech.Synthesis
Imports TORVATRO.Public_Methods

Partial Public Class VPSC_Interface
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' istep is 1-based and must be at least 1, and the grid must already hold at least istep rows.
    ''' When plotstress is False, only nbstep is refreshed and messages are pumped. avstr is stored
    ''' in vonmisesstress but not plotted here. stepinc scales the velocity-gradient increment added
    ''' to ladef, and totaldef is doubled before it is passed on.
    ''' </summary>
    Public Sub update_interface_graphs(ByVal istep As Integer, ByVal epsil As Single, ByVal avstr As Single, ByVal S11 As Single, ByVal S22 As Single, ByVal S33 As Single, ByVal S12 As Single, ByVal S31 As Single, ByVal S23 As Single, ByVal plotstress As Boolean, ByVal totaldef As Single, ByVal stepinc As Single)

        ' Refreshed on every call, even when plotting is skipped.
        nbstep = ModulepublicDeclarations.nbstep_VPSC

        If plotstress = True Then

            ' ReDim Preserve keeps earlier steps and adds slots up to istep. Slots from calls that
            ' skipped plotting stay 0, because new Single elements default to zero. For example,
            ' if only steps 1 and 3 are plotted, index 1 holds 0 and plots at strain 0.
            ReDim Preserve lesstep(istep - 1), vonmisesstrain(istep - 1), vonmisesstress(istep - 1), ST11(istep - 1), ST22(istep - 1), ST33(istep - 1), ST12(istep - 1), ST31(istep - 1), ST23(istep - 1)
            lesstep(istep - 1) = istep
            vonmisesstrain(istep - 1) = epsil
            vonmisesstress(istep - 1) = avstr
            ST11(istep - 1) = S11
            ST22(istep - 1) = S22
            ST33(istep - 1) = S33
            ST12(istep - 1) = S12
            ST31(istep - 1) = S31
            ST23(istep - 1) = S23

            ' Series 0 to 5 take 11, 22, 33, 12, 31 and 23 in that order. All share the strain
            ' array as X, so every Y array must have the same length as it.
            Chart_strain_stress.Series(0).Points.DataBindXY(vonmisesstrain, ST11)
            Chart_strain_stress.Series(1).Points.DataBindXY(vonmisesstrain, ST22)
            Chart_strain_stress.Series(2).Points.DataBindXY(vonmisesstrain, ST33)
            Chart_strain_stress.Series(3).Points.DataBindXY(vonmisesstrain, ST12)
            Chart_strain_stress.Series(4).Points.DataBindXY(vonmisesstrain, ST31)
            Chart_strain_stress.Series(5).Points.DataBindXY(vonmisesstrain, ST23)
            Chart_strain_stress.ChartAreas(0).AxisX.Minimum = 0
            ' The axis ends at the largest strain rounded up to two decimals, with five ticks. For
            ' example, a maximum of 0.347 gives a maximum of 0.35 and an interval of 0.07.
            Chart_strain_stress.ChartAreas(0).AxisX.Maximum = Math.Ceiling(Public_Functions.Maxifromarray1D(vonmisesstrain) * 100) / 100
            Chart_strain_stress.ChartAreas(0).AxisX.Interval = Math.Round((Chart_strain_stress.ChartAreas(0).AxisX.Maximum - Chart_strain_stress.ChartAreas(0).AxisX.Minimum) / 5, 2)


            ' Row istep-1 is indexed directly, so a grid with fewer rows raises an out-of-range
            ' error. Columns 0 to 6 mirror the stress series order.
            Me.DataGridView_strain_stress.Rows(istep - 1).Cells(0).Value = vonmisesstrain(istep - 1)
            Me.DataGridView_strain_stress.Rows(istep - 1).Cells(1).Value = ST11(istep - 1)
            Me.DataGridView_strain_stress.Rows(istep - 1).Cells(2).Value = ST22(istep - 1)
            Me.DataGridView_strain_stress.Rows(istep - 1).Cells(3).Value = ST33(istep - 1)
            Me.DataGridView_strain_stress.Rows(istep - 1).Cells(4).Value = ST12(istep - 1)
            Me.DataGridView_strain_stress.Rows(istep - 1).Cells(5).Value = ST31(istep - 1)
            Me.DataGridView_strain_stress.Rows(istep - 1).Cells(6).Value = ST23(istep - 1)

            ReDim Preserve vonmisesstrainacti(istep - 1)
            ReDim Preserve acti(istep - 1)

            vonmisesstrainacti(istep - 1) = epsil
            ' For each component, numbered from 1 to nbcomp, the whole activity history
            ' activite(i, 1..istep) is copied into acti. Grid column i+20 is rewritten for every
            ' earlier row, so component 1 lands in column 21. acti is reused for each component
            ' before its series is bound.
            For i = 1 To nbcomp
                For j = 1 To istep
                    acti(j - 1) = activite(i, j)
                    Me.DataGridView_strain_stress.Rows(j - 1).Cells(i + 20).Value = acti(j - 1)
                Next
                Chart_activite.Series(i - 1).Points.DataBindXY(vonmisesstrainacti, acti)
            Next

            ' Uses the same strain-based X range as the stress chart, so the charts share an X
            ' scale.
            Chart_activite.ChartAreas(0).AxisX.Minimum = 0
            Chart_activite.ChartAreas(0).AxisX.Maximum = Math.Ceiling(Public_Functions.Maxifromarray1D(vonmisesstrain) * 100) / 100
            Chart_activite.ChartAreas(0).AxisX.Interval = Math.Round((Chart_activite.ChartAreas(0).AxisX.Maximum - Chart_activite.ChartAreas(0).AxisX.Minimum) / 5, 2)

            ' The Y range is fixed at 0 to 100 whatever the data holds, unlike the X axis, which
            ' follows the strain.
            Chart_activite.ChartAreas(0).AxisY.Minimum = 0
            Chart_activite.ChartAreas(0).AxisY.Maximum = 100

            ReDim Preserve vonmisesstrainacti(istep - 1)
            ReDim Preserve Averagetaylorfactor(istep - 1)
            ReDim Preserve AveragePlasticSpin(istep - 1)
            ReDim Preserve AverageOmega1(istep - 1)
            ReDim Preserve AverageOmega2(istep - 1)
            ReDim Preserve AverageOmega3(istep - 1)
            ReDim Preserve velograd00(istep - 1)
            ReDim Preserve velograd01(istep - 1)
            ReDim Preserve velograd02(istep - 1)
            ReDim Preserve velograd10(istep - 1)
            ReDim Preserve velograd11(istep - 1)
            ReDim Preserve velograd12(istep - 1)
            ReDim Preserve velograd20(istep - 1)
            ReDim Preserve velograd21(istep - 1)
            ReDim Preserve velograd22(istep - 1)

            Averagetaylorfactor(istep - 1) = epsil
            ' These histories are copied in full from the 1-based step arrays on every call.
            ' Values for steps where plotting was skipped still appear here, unlike the stress
            ' arrays. velocity_grad_VPSC is indexed as row, column, step, with 0-based row and
            ' column.
            For i = 1 To istep
                Averagetaylorfactor(i - 1) = Averagetaylorfactor_VPSC(i)
                AveragePlasticSpin(i - 1) = AveragePlasticSpin_VPSC(i)
                AverageOmega1(i - 1) = AverageOmega1_VPSC(i)
                AverageOmega2(i - 1) = AverageOmega2_VPSC(i)
                AverageOmega3(i - 1) = AverageOmega3_VPSC(i)
                velograd00(i - 1) = velocity_grad_VPSC(0, 0, i)
                velograd01(i - 1) = velocity_grad_VPSC(0, 1, i)
                velograd02(i - 1) = velocity_grad_VPSC(0, 2, i)
                velograd10(i - 1) = velocity_grad_VPSC(1, 0, i)
                velograd11(i - 1) = velocity_grad_VPSC(1, 1, i)
                velograd12(i - 1) = velocity_grad_VPSC(1, 2, i)
                velograd20(i - 1) = velocity_grad_VPSC(2, 0, i)
                velograd21(i - 1) = velocity_grad_VPSC(2, 1, i)
                velograd22(i - 1) = velocity_grad_VPSC(2, 2, i)
            Next

            ' X uses vonmisesstrainacti, which holds the same epsil values as vonmisesstrain,
            ' while the axis range comes from vonmisesstrain.
            Chart_Taylor_PlasPower.Series(0).Points.DataBindXY(vonmisesstrainacti, Averagetaylorfactor)
            Chart_Taylor_PlasPower.Series(1).Points.DataBindXY(vonmisesstrainacti, AveragePlasticSpin)
            Chart_Taylor_PlasPower.Series(2).Points.DataBindXY(vonmisesstrainacti, AverageOmega1)
            Chart_Taylor_PlasPower.Series(3).Points.DataBindXY(vonmisesstrainacti, AverageOmega2)
            Chart_Taylor_PlasPower.Series(4).Points.DataBindXY(vonmisesstrainacti, AverageOmega3)

            Chart_Taylor_PlasPower.ChartAreas(0).AxisX.Minimum = 0

            Chart_Taylor_PlasPower.ChartAreas(0).AxisX.Maximum = Math.Ceiling(Public_Functions.Maxifromarray1D(vonmisesstrain) * 100) / 100
            Chart_Taylor_PlasPower.ChartAreas(0).AxisX.Interval = Math.Round((Chart_Taylor_PlasPower.ChartAreas(0).AxisX.Maximum - Chart_Taylor_PlasPower.ChartAreas(0).AxisX.Minimum) / 5, 2)


            ' Series index equals 3 × row + column of the gradient component.
            Chart_Velocity_Gradient.Series(0).Points.DataBindXY(vonmisesstrainacti, velograd00)
            Chart_Velocity_Gradient.Series(1).Points.DataBindXY(vonmisesstrainacti, velograd01)
            Chart_Velocity_Gradient.Series(2).Points.DataBindXY(vonmisesstrainacti, velograd02)
            Chart_Velocity_Gradient.Series(3).Points.DataBindXY(vonmisesstrainacti, velograd10)
            Chart_Velocity_Gradient.Series(4).Points.DataBindXY(vonmisesstrainacti, velograd11)
            Chart_Velocity_Gradient.Series(5).Points.DataBindXY(vonmisesstrainacti, velograd12)
            Chart_Velocity_Gradient.Series(6).Points.DataBindXY(vonmisesstrainacti, velograd20)
            Chart_Velocity_Gradient.Series(7).Points.DataBindXY(vonmisesstrainacti, velograd21)
            Chart_Velocity_Gradient.Series(8).Points.DataBindXY(vonmisesstrainacti, velograd22)

            Chart_Velocity_Gradient.ChartAreas(0).AxisX.Minimum = 0

            Chart_Velocity_Gradient.ChartAreas(0).AxisX.Maximum = Math.Ceiling(Public_Functions.Maxifromarray1D(vonmisesstrain) * 100) / 100
            Chart_Velocity_Gradient.ChartAreas(0).AxisX.Interval = Math.Round((Chart_Velocity_Gradient.ChartAreas(0).AxisX.Maximum - Chart_Velocity_Gradient.ChartAreas(0).AxisX.Minimum) / 5, 2)

            ' Each entry adds the symmetric part 0.5·(L_ab + L_ba) of the current gradient times
            ' stepinc, so ladef is a running total across calls. Rows and columns 0 and 1 are
            ' swapped relative to the gradient: ladef(1,1) takes component 0,0 and ladef(0,0)
            ' takes 1,1. For example, velograd00 = 0.5 with stepinc = 0.02 adds 0.5·(0.5+0.5)·0.02
            ' = 0.01 to ladef(1,1).
            ladef(1, 1) = ladef(1, 1) + 0.5 * (velograd00(istep - 1) + velograd00(istep - 1)) * stepinc
            ladef(1, 0) = ladef(1, 0) + 0.5 * (velograd10(istep - 1) + velograd01(istep - 1)) * stepinc
            ladef(1, 2) = ladef(1, 2) + 0.5 * (velograd02(istep - 1) + velograd20(istep - 1)) * stepinc
            ladef(0, 1) = ladef(0, 1) + 0.5 * (velograd10(istep - 1) + velograd01(istep - 1)) * stepinc
            ladef(0, 0) = ladef(0, 0) + 0.5 * (velograd11(istep - 1) + velograd11(istep - 1)) * stepinc
            ladef(0, 2) = ladef(0, 2) + 0.5 * (velograd12(istep - 1) + velograd21(istep - 1)) * stepinc
            ladef(2, 1) = ladef(2, 1) + 0.5 * (velograd20(istep - 1) + velograd02(istep - 1)) * stepinc
            ladef(2, 0) = ladef(2, 0) + 0.5 * (velograd21(istep - 1) + velograd12(istep - 1)) * stepinc
            ladef(2, 2) = ladef(2, 2) + 0.5 * (velograd22(istep - 1) + velograd22(istep - 1)) * stepinc

            ' DoEvents then processes pending messages, including repaints, so the controls show
            ' the new state before they are captured into bitmaps below.
            actualise_element_matiere(ladef, 2 * totaldef)
            Application.DoEvents()

            ' Each chart is drawn at its current size and appended to a list in lo_VPSC. Every
            ' plotted step therefore adds one image per chart, in step order.
            Dim bit = New Bitmap(Chart_strain_stress.Width, Chart_strain_stress.Height)
            Chart_strain_stress.DrawToBitmap(bit, New Rectangle(0, 0, Chart_strain_stress.Width, Chart_strain_stress.Height))
            lo_VPSC.ImageList_Chart_Stress.Add(bit)

            Dim bit1 = New Bitmap(Chart_Velocity_Gradient.Width, Chart_Velocity_Gradient.Height)
            Chart_Velocity_Gradient.DrawToBitmap(bit1, New Rectangle(0, 0, Chart_Velocity_Gradient.Width, Chart_Velocity_Gradient.Height))
            lo_VPSC.ImageList_Chart_VelGra.Add(bit1)

            Dim bit2 = New Bitmap(Chart_Taylor_PlasPower.Width, Chart_Taylor_PlasPower.Height)
            Chart_Taylor_PlasPower.DrawToBitmap(bit2, New Rectangle(0, 0, Chart_Taylor_PlasPower.Width, Chart_Taylor_PlasPower.Height))
            lo_VPSC.ImageList_Chart_Taylor.Add(bit2)

            Dim bit3 = New Bitmap(Chart_activite.Width, Chart_activite.Height)
            Chart_activite.DrawToBitmap(bit3, New Rectangle(0, 0, Chart_activite.Width, Chart_activite.Height))
            lo_VPSC.ImageList_Chart_Activi.Add(bit3)

            ''cargamos imagen wpf del 3D
            Dim VisualAsBitmap = ConvertToBitmap(UserControl11, 512)
            ' The PNG round trip turns the WPF RenderTargetBitmap into a System.Drawing Bitmap.
            Dim memoryStream As New MemoryStream()
            Dim encoder As New System.Windows.Media.Imaging.PngBitmapEncoder()
            encoder.Frames.Add(System.Windows.Media.Imaging.BitmapFrame.Create(VisualAsBitmap))
            encoder.Save(memoryStream)
            Dim bitmap1 As New Bitmap(memoryStream)

            ' bit4 is filled with an opaque dark colour first, so transparent pixels of the WPF
            ' render show that background. The render is then drawn at the top-left corner.
            Dim bit4 = New Bitmap(ElementHost1.Width, ElementHost1.Height, System.Drawing.Imaging.PixelFormat.Format32bppArgb)
            Dim g1 As Graphics
            g1 = Graphics.FromImage(bit4)
            Using fondo As New SolidBrush(Color.FromArgb(255, 38, 46, 54))
                g1.FillRectangle(fondo, 0, 0, ElementHost1.Width, ElementHost1.Height)
            End Using
            g1.DrawImage(bitmap1, New Point(0, 0))
            g1.Dispose()
            ' bitmap1 is disposed before memoryStream because a GDI+ Bitmap built from a stream
            ' needs that stream open for its whole lifetime. bit4 stays undisposed because the
            ' list keeps it.
            bitmap1.Dispose()
            memoryStream.Dispose()
            lo_VPSC.ImageList_Mater_Element.Add(bit4)


            ' Columns 7 to 11 hold Taylor factor, plastic spin and the three omegas. Columns 12 to
            ' 20 hold the gradient in row-major order, between the stresses (0 to 6) and the
            ' activities (21 onward).
            Me.DataGridView_strain_stress.Rows(istep - 1).Cells(7).Value = Averagetaylorfactor(istep - 1)
            Me.DataGridView_strain_stress.Rows(istep - 1).Cells(8).Value = AveragePlasticSpin(istep - 1)
            Me.DataGridView_strain_stress.Rows(istep - 1).Cells(9).Value = AverageOmega1(istep - 1)
            Me.DataGridView_strain_stress.Rows(istep - 1).Cells(10).Value = AverageOmega2(istep - 1)
            Me.DataGridView_strain_stress.Rows(istep - 1).Cells(11).Value = AverageOmega3(istep - 1)


            Me.DataGridView_strain_stress.Rows(istep - 1).Cells(12).Value = velograd00(istep - 1)
            Me.DataGridView_strain_stress.Rows(istep - 1).Cells(13).Value = velograd01(istep - 1)
            Me.DataGridView_strain_stress.Rows(istep - 1).Cells(14).Value = velograd02(istep - 1)
            Me.DataGridView_strain_stress.Rows(istep - 1).Cells(15).Value = velograd10(istep - 1)
            Me.DataGridView_strain_stress.Rows(istep - 1).Cells(16).Value = velograd11(istep - 1)
            Me.DataGridView_strain_stress.Rows(istep - 1).Cells(17).Value = velograd12(istep - 1)
            Me.DataGridView_strain_stress.Rows(istep - 1).Cells(18).Value = velograd20(istep - 1)
            Me.DataGridView_strain_stress.Rows(istep - 1).Cells(19).Value = velograd21(istep - 1)
            Me.DataGridView_strain_stress.Rows(istep - 1).Cells(20).Value = velograd22(istep - 1)


        End If
        ' Runs on every call, including when plotstress is False, so the form keeps handling input
        ' while the simulation runs.
        Application.DoEvents()

    End Sub

    ''' <summary>
    ''' Renders the visual into a bitmap the size of ElementHost1 at 96 DPI, where one
    ''' device-independent unit equals one pixel. The visual is rendered with its current layout.
    ''' </summary>
    Function ConvertToBitmap(uiElement As System.Windows.Media.Visual, resolution As Single) As System.Windows.Media.Imaging.RenderTargetBitmap
        Dim target As System.Windows.Media.Imaging.RenderTargetBitmap = New System.Windows.Media.Imaging.RenderTargetBitmap(ElementHost1.Width, ElementHost1.Height, 96, 96, System.Windows.Media.PixelFormats.[Default])
        target.Render(uiElement)
        Return target
    End Function

End Class
