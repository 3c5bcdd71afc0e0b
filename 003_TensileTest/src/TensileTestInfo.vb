''' <summary>
''' A window that shows one tensile test's details and lets the user rename it. The constructor
''' fills fixed labels from the test, its sample and its acquisition parameters. It then scans the
''' acquisition object's properties by reflection and adds one table row for each DataSet that holds
''' a value. Finally it sizes the window to fit the table. The stored test reference is shared with
''' the name box handler, which writes edits back to the test.
''' </summary>
Public Class TensileTestInfo

    Dim _tensileTest As TensileTest

    Public Sub New(ByRef TensileTest As TensileTest)

        ' Cet appel est requis par le concepteur.
        Me.InitializeComponent()

        ' Ajoutez une initialisation quelconque après l'appel InitializeComponent().
        _tensileTest = TensileTest

        Me.TextBox_TensileTestName.Text = _tensileTest.Name
        ' Shows the runtime class name of the test object, so a subclass name appears here rather
        ' than a stored field.
        Me.Label_MaterialType.Text = _tensileTest.GetType.Name
        Me.Label_MaterialGrade.Text = _tensileTest.Sample.Material
        Me.Label_GaugeSection.Text = _tensileTest.Sample.Section.ToString
        Me.Label_GaugeLength.Text = _tensileTest.Sample.Length.ToString
        Me.Label_Technician.Text = _tensileTest.Technician
        Me.Label_DataFileName.Text = _tensileTest.DataFileName
        Me.Label_DataLineCount.Text = _tensileTest.DataCount.ToString
        Me.Label_InfoTemperature.Text = _tensileTest.Acquisition.Parameter.Temperature.ToString
        Me.Label_InfoStrainRate.Text = _tensileTest.Acquisition.Parameter.StrainRate.ToString
        Me.Label_InfoPressure.Text = _tensileTest.Acquisition.Parameter.Pressure.ToString

        ' Counts the rows added so far and gives the row index for the next three labels.
        Dim i As Integer = 0

        For Each Props As Reflection.PropertyInfo In _tensileTest.Acquisition.GetType.GetProperties

            If TypeOf (Props.GetValue(_tensileTest.Acquisition)) Is DataSet Then

                Dim v As DataSet = Props.GetValue(_tensileTest.Acquisition)

                If v.Value IsNot Nothing Then

                    ' The first row uses the panel's existing layout; after that, RowCount grows
                    ' to i + 1, so adding the third DataSet (i = 2) sets it to 3.
                    If i > 0 Then
                        Me.TableLayoutPanel_AcquisitionProps.RowCount = i + 1
                    End If

                    Dim C0 As New Label() With {.Text = v.Name, .Dock = System.Windows.Forms.DockStyle.Fill, .Font = New Font("Segoe UI", 8.25!, FontStyle.Regular), .ForeColor = System.Drawing.Color.White, .TextAlign = ContentAlignment.MiddleRight}
                    Dim C1, C2 As New Label
                    ' Keeps only the text after the last "+", so a nested type shown as
                    ' Outer+Inner becomes Inner.
                    C1.Text = v.PhysicalQuantity.GetType.ToString.Split("+").Last
                    C1.Dock = System.Windows.Forms.DockStyle.Fill
                    C1.Font = New Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Regular)
                    C1.ForeColor = System.Drawing.Color.White
                    C1.TextAlign = ContentAlignment.MiddleCenter

                    C2.Text = v.PhysicalQuantity.Unit
                    C2.Dock = System.Windows.Forms.DockStyle.Fill
                    C2.Font = New Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Regular)
                    C2.ForeColor = System.Drawing.Color.White
                    C2.TextAlign = ContentAlignment.MiddleLeft
                    Me.TableLayoutPanel_AcquisitionProps.Controls.Add(C0, 0, i)
                    Me.TableLayoutPanel_AcquisitionProps.Controls.Add(C1, 1, i)
                    Me.TableLayoutPanel_AcquisitionProps.Controls.Add(C2, 2, i)
                    i += 1
                End If

            End If

        Next

        ' The window ends 50 pixels below the table's bottom edge, however many rows were added.
        Me.Height = Me.TableLayoutPanel_AcquisitionProps.Location.Y + Me.TableLayoutPanel_AcquisitionProps.Height + 50

    End Sub

    Private Sub TextBox_TensileTestName_TextChanged(sender As Object, e As EventArgs) Handles TextBox_TensileTestName.TextChanged
        ' Text is set in the constructor before the form's handle exists, so this check keeps that
        ' assignment from being written back to the test.
        If TextBox_TensileTestName.IsHandleCreated Then
            _tensileTest.Name = TextBox_TensileTestName.Text
        End If
    End Sub
End Class
