<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class References
    Inherits System.Windows.Forms.Form

    'Form remplace la méthode Dispose pour nettoyer la liste des composants.
    <System.Diagnostics.DebuggerNonUserCode()>
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Requise par le Concepteur Windows Form
    Private components As System.ComponentModel.IContainer

    'REMARQUE : la procédure suivante est requise par le Concepteur Windows Form
    'Elle peut être modifiée à l'aide du Concepteur Windows Form.  
    'Ne la modifiez pas à l'aide de l'éditeur de code.
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(References))
        Me.TextBox6 = New System.Windows.Forms.TextBox()
        Me.TextBox5 = New System.Windows.Forms.TextBox()
        Me.TextBox4 = New System.Windows.Forms.TextBox()
        Me.TextBox3 = New System.Windows.Forms.TextBox()
        Me.TextBox2 = New System.Windows.Forms.TextBox()
        Me.TextBox1 = New System.Windows.Forms.TextBox()
        Me.Panel7 = New System.Windows.Forms.Panel()
        Me.Panel6 = New System.Windows.Forms.Panel()
        Me.Panel4 = New System.Windows.Forms.Panel()
        Me.Panel5 = New System.Windows.Forms.Panel()
        Me.FlowLayoutPanel1 = New System.Windows.Forms.FlowLayoutPanel()
        Me.TextBox27 = New System.Windows.Forms.TextBox()
        Me.TextBox26 = New System.Windows.Forms.TextBox()
        Me.TextBox25 = New System.Windows.Forms.TextBox()
        Me.TextBox23 = New System.Windows.Forms.TextBox()
        Me.TextBox20 = New System.Windows.Forms.TextBox()
        Me.TextBox22 = New System.Windows.Forms.TextBox()
        Me.TextBox19 = New System.Windows.Forms.TextBox()
        Me.TextBox17 = New System.Windows.Forms.TextBox()
        Me.TextBox16 = New System.Windows.Forms.TextBox()
        Me.TextBox24 = New System.Windows.Forms.TextBox()
        Me.TextBox21 = New System.Windows.Forms.TextBox()
        Me.TextBox18 = New System.Windows.Forms.TextBox()
        Me.TextBox14 = New System.Windows.Forms.TextBox()
        Me.TextBox15 = New System.Windows.Forms.TextBox()
        Me.TextBox13 = New System.Windows.Forms.TextBox()
        Me.TextBox12 = New System.Windows.Forms.TextBox()
        Me.TextBox11 = New System.Windows.Forms.TextBox()
        Me.TextBox10 = New System.Windows.Forms.TextBox()
        Me.TextBox9 = New System.Windows.Forms.TextBox()
        Me.TextBox8 = New System.Windows.Forms.TextBox()
        Me.TextBox7 = New System.Windows.Forms.TextBox()
        Me.TextBox28 = New System.Windows.Forms.TextBox()
        Me.TextBox29 = New System.Windows.Forms.TextBox()
        Me.TextBox30 = New System.Windows.Forms.TextBox()
        Me.TextBox31 = New System.Windows.Forms.TextBox()
        Me.TextBox32 = New System.Windows.Forms.TextBox()
        Me.TextBox33 = New System.Windows.Forms.TextBox()
        Me.TextBox34 = New System.Windows.Forms.TextBox()
        Me.FlowLayoutPanel1.SuspendLayout()
        Me.SuspendLayout()
        '
        'TextBox6
        '
        Me.TextBox6.BackColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.TextBox6.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.TextBox6.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextBox6.ForeColor = System.Drawing.Color.GhostWhite
        Me.TextBox6.Location = New System.Drawing.Point(3, 66)
        Me.TextBox6.Multiline = True
        Me.TextBox6.Name = "TextBox6"
        Me.TextBox6.Size = New System.Drawing.Size(1243, 15)
        Me.TextBox6.TabIndex = 100
        Me.TextBox6.Text = resources.GetString("TextBox6.Text")
        '
        'TextBox5
        '
        Me.TextBox5.BackColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.TextBox5.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.TextBox5.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextBox5.ForeColor = System.Drawing.Color.GhostWhite
        Me.TextBox5.Location = New System.Drawing.Point(3, 45)
        Me.TextBox5.Multiline = True
        Me.TextBox5.Name = "TextBox5"
        Me.TextBox5.Size = New System.Drawing.Size(1243, 15)
        Me.TextBox5.TabIndex = 101
        Me.TextBox5.Text = "L. S. Tóth, S. Biswas, C. F. Gu, N. Verdier, Notes on representing grain size dist" &
    "ributions obtained by electron backscatter diffraction, Materials Characterizati" &
    "on 2013, 84, 67-71."
        '
        'TextBox4
        '
        Me.TextBox4.BackColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.TextBox4.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.TextBox4.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextBox4.ForeColor = System.Drawing.Color.GhostWhite
        Me.TextBox4.Location = New System.Drawing.Point(3, 24)
        Me.TextBox4.Multiline = True
        Me.TextBox4.Name = "TextBox4"
        Me.TextBox4.Size = New System.Drawing.Size(1243, 15)
        Me.TextBox4.TabIndex = 99
        Me.TextBox4.Text = "W. Pantleon, Resolving the geometrically necessary dislocation content by convent" &
    "ional electron backscattering diffraction, Scripta Materialia 2008, 58, 994-997."
        '
        'TextBox3
        '
        Me.TextBox3.BackColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.TextBox3.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.TextBox3.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextBox3.ForeColor = System.Drawing.Color.GhostWhite
        Me.TextBox3.Location = New System.Drawing.Point(3, 3)
        Me.TextBox3.Multiline = True
        Me.TextBox3.Name = "TextBox3"
        Me.TextBox3.Size = New System.Drawing.Size(1243, 15)
        Me.TextBox3.TabIndex = 97
        Me.TextBox3.Text = "N. Verdier, C. Fressengeas, N. P. Gurao, L. S. Tóth, S. Suwas, Spatial correlatio" &
    "n in grain misorientation distribution, Acta Materialia 2009, 57, 5382-5395."
        '
        'TextBox2
        '
        Me.TextBox2.BackColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.TextBox2.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.TextBox2.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextBox2.ForeColor = System.Drawing.Color.GhostWhite
        Me.TextBox2.Location = New System.Drawing.Point(3, 87)
        Me.TextBox2.Multiline = True
        Me.TextBox2.Name = "TextBox2"
        Me.TextBox2.Size = New System.Drawing.Size(1243, 15)
        Me.TextBox2.TabIndex = 98
        Me.TextBox2.Text = "N. Verdier, C. Fressengeas, Disclination densities from EBSD orientation mapping," &
    " International Journal of Solids and Structures 2013, 50, 137-146."
        '
        'TextBox1
        '
        Me.TextBox1.BackColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.TextBox1.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.TextBox1.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextBox1.ForeColor = System.Drawing.Color.GreenYellow
        Me.TextBox1.Location = New System.Drawing.Point(18, 14)
        Me.TextBox1.Multiline = True
        Me.TextBox1.Name = "TextBox1"
        Me.TextBox1.Size = New System.Drawing.Size(1120, 24)
        Me.TextBox1.TabIndex = 96
        Me.TextBox1.Text = """N. Verdier, P. Lancel, Analysis Tools for Electron and X-ray diffraction," &
    " TORVATRO - software, www.texture-tools.example, Example University - Sampletown, 2017"""
        '
        'Panel7
        '
        Me.Panel7.BackColor = System.Drawing.Color.FromArgb(CType(CType(68, Byte), Integer), CType(CType(76, Byte), Integer), CType(CType(84, Byte), Integer))
        Me.Panel7.Dock = System.Windows.Forms.DockStyle.Right
        Me.Panel7.Location = New System.Drawing.Point(1293, 0)
        Me.Panel7.Name = "Panel7"
        Me.Panel7.Size = New System.Drawing.Size(1, 553)
        Me.Panel7.TabIndex = 396
        '
        'Panel6
        '
        Me.Panel6.BackColor = System.Drawing.Color.FromArgb(CType(CType(68, Byte), Integer), CType(CType(76, Byte), Integer), CType(CType(84, Byte), Integer))
        Me.Panel6.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.Panel6.Location = New System.Drawing.Point(0, 551)
        Me.Panel6.Name = "Panel6"
        Me.Panel6.Size = New System.Drawing.Size(1293, 1)
        Me.Panel6.TabIndex = 398
        '
        'Panel4
        '
        Me.Panel4.BackColor = System.Drawing.Color.FromArgb(CType(CType(68, Byte), Integer), CType(CType(76, Byte), Integer), CType(CType(84, Byte), Integer))
        Me.Panel4.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.Panel4.Location = New System.Drawing.Point(0, 552)
        Me.Panel4.Name = "Panel4"
        Me.Panel4.Size = New System.Drawing.Size(1293, 1)
        Me.Panel4.TabIndex = 397
        '
        'Panel5
        '
        Me.Panel5.BackColor = System.Drawing.Color.FromArgb(CType(CType(68, Byte), Integer), CType(CType(76, Byte), Integer), CType(CType(84, Byte), Integer))
        Me.Panel5.Dock = System.Windows.Forms.DockStyle.Left
        Me.Panel5.Location = New System.Drawing.Point(0, 0)
        Me.Panel5.Name = "Panel5"
        Me.Panel5.Size = New System.Drawing.Size(1, 551)
        Me.Panel5.TabIndex = 399
        '
        'FlowLayoutPanel1
        '
        Me.FlowLayoutPanel1.AutoScroll = True
        Me.FlowLayoutPanel1.Controls.Add(Me.TextBox3)
        Me.FlowLayoutPanel1.Controls.Add(Me.TextBox4)
        Me.FlowLayoutPanel1.Controls.Add(Me.TextBox5)
        Me.FlowLayoutPanel1.Controls.Add(Me.TextBox6)
        Me.FlowLayoutPanel1.Controls.Add(Me.TextBox2)
        Me.FlowLayoutPanel1.Controls.Add(Me.TextBox27)
        Me.FlowLayoutPanel1.Controls.Add(Me.TextBox26)
        Me.FlowLayoutPanel1.Controls.Add(Me.TextBox25)
        Me.FlowLayoutPanel1.Controls.Add(Me.TextBox23)
        Me.FlowLayoutPanel1.Controls.Add(Me.TextBox20)
        Me.FlowLayoutPanel1.Controls.Add(Me.TextBox22)
        Me.FlowLayoutPanel1.Controls.Add(Me.TextBox19)
        Me.FlowLayoutPanel1.Controls.Add(Me.TextBox17)
        Me.FlowLayoutPanel1.Controls.Add(Me.TextBox16)
        Me.FlowLayoutPanel1.Controls.Add(Me.TextBox24)
        Me.FlowLayoutPanel1.Controls.Add(Me.TextBox21)
        Me.FlowLayoutPanel1.Controls.Add(Me.TextBox18)
        Me.FlowLayoutPanel1.Controls.Add(Me.TextBox14)
        Me.FlowLayoutPanel1.Controls.Add(Me.TextBox15)
        Me.FlowLayoutPanel1.Controls.Add(Me.TextBox13)
        Me.FlowLayoutPanel1.Controls.Add(Me.TextBox12)
        Me.FlowLayoutPanel1.Controls.Add(Me.TextBox11)
        Me.FlowLayoutPanel1.Controls.Add(Me.TextBox10)
        Me.FlowLayoutPanel1.Controls.Add(Me.TextBox9)
        Me.FlowLayoutPanel1.Controls.Add(Me.TextBox8)
        Me.FlowLayoutPanel1.Controls.Add(Me.TextBox7)
        Me.FlowLayoutPanel1.Controls.Add(Me.TextBox28)
        Me.FlowLayoutPanel1.Controls.Add(Me.TextBox29)
        Me.FlowLayoutPanel1.Controls.Add(Me.TextBox30)
        Me.FlowLayoutPanel1.Controls.Add(Me.TextBox31)
        Me.FlowLayoutPanel1.Controls.Add(Me.TextBox32)
        Me.FlowLayoutPanel1.Controls.Add(Me.TextBox33)
        Me.FlowLayoutPanel1.Controls.Add(Me.TextBox34)
        Me.FlowLayoutPanel1.Location = New System.Drawing.Point(15, 47)
        Me.FlowLayoutPanel1.Name = "FlowLayoutPanel1"
        Me.FlowLayoutPanel1.Size = New System.Drawing.Size(1267, 498)
        Me.FlowLayoutPanel1.TabIndex = 400
        '
        'TextBox27
        '
        Me.TextBox27.BackColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.TextBox27.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.TextBox27.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!)
        Me.TextBox27.ForeColor = System.Drawing.Color.GhostWhite
        Me.TextBox27.Location = New System.Drawing.Point(3, 108)
        Me.TextBox27.Name = "TextBox27"
        Me.TextBox27.Size = New System.Drawing.Size(1243, 15)
        Me.TextBox27.TabIndex = 189
        Me.TextBox27.Text = "H.J. Bunge HJ, Zur darstellung allgemeiner texturen, Z. Metallkde 1965, 56, pp.872" &
    "-874"
        '
        'TextBox26
        '
        Me.TextBox26.BackColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.TextBox26.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.TextBox26.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!)
        Me.TextBox26.ForeColor = System.Drawing.Color.GhostWhite
        Me.TextBox26.Location = New System.Drawing.Point(3, 129)
        Me.TextBox26.Name = "TextBox26"
        Me.TextBox26.Size = New System.Drawing.Size(1243, 15)
        Me.TextBox26.TabIndex = 188
        Me.TextBox26.Text = "A. Molinari, G. R. Canova, S. Ahzi, A self consistent approach of the large defor" &
    "mation polycrystal viscoplasticity, Acta Metall 1987, pp.2983-2994"
        '
        'TextBox25
        '
        Me.TextBox25.BackColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.TextBox25.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.TextBox25.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!)
        Me.TextBox25.ForeColor = System.Drawing.Color.GhostWhite
        Me.TextBox25.Location = New System.Drawing.Point(3, 150)
        Me.TextBox25.Name = "TextBox25"
        Me.TextBox25.Size = New System.Drawing.Size(1243, 15)
        Me.TextBox25.TabIndex = 187
        Me.TextBox25.Text = "A. Molinari, L. S. Toth, Tuning a self consistent viscoplastic model by finite el" &
    "ement results—I. Modeling, Acta Metall Mater 1994, pp.2453-2458"
        '
        'TextBox23
        '
        Me.TextBox23.BackColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.TextBox23.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.TextBox23.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!)
        Me.TextBox23.ForeColor = System.Drawing.Color.GhostWhite
        Me.TextBox23.Location = New System.Drawing.Point(3, 171)
        Me.TextBox23.Name = "TextBox23"
        Me.TextBox23.Size = New System.Drawing.Size(1243, 15)
        Me.TextBox23.TabIndex = 176
        Me.TextBox23.Text = "L. S. Tóth, P. Gilormini, J. J. Jonas, Tuning a self consistent viscoplastic mode" &
    "l by finite element results—I. Modeling, Acta Metallurgica 1988, 36, pp.3077-309" &
    "1"
        '
        'TextBox20
        '
        Me.TextBox20.BackColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.TextBox20.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.TextBox20.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!)
        Me.TextBox20.ForeColor = System.Drawing.Color.GhostWhite
        Me.TextBox20.Location = New System.Drawing.Point(3, 192)
        Me.TextBox20.Name = "TextBox20"
        Me.TextBox20.Size = New System.Drawing.Size(1243, 15)
        Me.TextBox20.TabIndex = 173
        Me.TextBox20.Text = "J. Baczynski, J. J. Jonas, Texture development during the torsion testing of α-ir" &
    "on and two IF steels, Acta Materialia 1996, 44, pp.4273-4288"
        '
        'TextBox22
        '
        Me.TextBox22.BackColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.TextBox22.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.TextBox22.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!)
        Me.TextBox22.ForeColor = System.Drawing.Color.GhostWhite
        Me.TextBox22.Location = New System.Drawing.Point(3, 213)
        Me.TextBox22.Name = "TextBox22"
        Me.TextBox22.Size = New System.Drawing.Size(1243, 15)
        Me.TextBox22.TabIndex = 174
        Me.TextBox22.Text = "N. Verdier, L. S. Tóth, K. W. Neale, Ideal orientations and persistence character" &
    "istics of hexagonal close packed crystals in simple shear, Acta Materialia 2007," &
    " 55, pp.2695-2705"
        '
        'TextBox19
        '
        Me.TextBox19.BackColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.TextBox19.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.TextBox19.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!)
        Me.TextBox19.ForeColor = System.Drawing.Color.GhostWhite
        Me.TextBox19.Location = New System.Drawing.Point(3, 234)
        Me.TextBox19.Name = "TextBox19"
        Me.TextBox19.Size = New System.Drawing.Size(1243, 15)
        Me.TextBox19.TabIndex = 179
        Me.TextBox19.Text = "Y. Zhou, K. W. Neale, L. S. Tóth, Analytical solutions for the ideal orientations" &
    " of fcc rolling textures, Acta Metallurgica 1991, 11, pp.2921-2930"
        '
        'TextBox17
        '
        Me.TextBox17.BackColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.TextBox17.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.TextBox17.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!)
        Me.TextBox17.ForeColor = System.Drawing.Color.GhostWhite
        Me.TextBox17.Location = New System.Drawing.Point(3, 255)
        Me.TextBox17.Name = "TextBox17"
        Me.TextBox17.Size = New System.Drawing.Size(1243, 15)
        Me.TextBox17.TabIndex = 180
        Me.TextBox17.Text = "M. Hölscher, D. Raabe, K. Lücke, Rolling and recrystallization textures of bcc st" &
    "eels, Steel Research 1991, 62, pp.567-575"
        '
        'TextBox16
        '
        Me.TextBox16.BackColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.TextBox16.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.TextBox16.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!)
        Me.TextBox16.ForeColor = System.Drawing.Color.GhostWhite
        Me.TextBox16.Location = New System.Drawing.Point(3, 276)
        Me.TextBox16.Name = "TextBox16"
        Me.TextBox16.Size = New System.Drawing.Size(1243, 15)
        Me.TextBox16.TabIndex = 177
        Me.TextBox16.Text = resources.GetString("TextBox16.Text")
        '
        'TextBox24
        '
        Me.TextBox24.BackColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.TextBox24.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.TextBox24.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!)
        Me.TextBox24.ForeColor = System.Drawing.Color.GhostWhite
        Me.TextBox24.Location = New System.Drawing.Point(3, 297)
        Me.TextBox24.Name = "TextBox24"
        Me.TextBox24.Size = New System.Drawing.Size(1243, 15)
        Me.TextBox24.TabIndex = 178
        Me.TextBox24.Text = "H.J. Bunge, 1987. Theoretical Methods of Texture Analysis. DGM Informationsgesell" &
    "schaft, Frankfurt, Germany."
        '
        'TextBox21
        '
        Me.TextBox21.BackColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.TextBox21.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.TextBox21.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!)
        Me.TextBox21.ForeColor = System.Drawing.Color.GhostWhite
        Me.TextBox21.Location = New System.Drawing.Point(3, 318)
        Me.TextBox21.Name = "TextBox21"
        Me.TextBox21.Size = New System.Drawing.Size(1243, 15)
        Me.TextBox21.TabIndex = 175
        Me.TextBox21.Text = "L. Zuo, J. Muller, C. Esling, Volume fractions of texture components in polycryst" &
    "alline materials, J. Appl. Cryst 1993, 26, pp.422-425"
        '
        'TextBox18
        '
        Me.TextBox18.BackColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.TextBox18.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.TextBox18.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!)
        Me.TextBox18.ForeColor = System.Drawing.Color.GhostWhite
        Me.TextBox18.Location = New System.Drawing.Point(3, 339)
        Me.TextBox18.Name = "TextBox18"
        Me.TextBox18.Size = New System.Drawing.Size(1243, 15)
        Me.TextBox18.TabIndex = 161
        Me.TextBox18.Text = "L. Zuo, J. Muller, C. Esling, Evalution of volume fractions of fiber-type texture" &
    " components, J. Appl. Cryst 1994, 27, pp.358-361"
        '
        'TextBox14
        '
        Me.TextBox14.BackColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.TextBox14.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.TextBox14.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!)
        Me.TextBox14.ForeColor = System.Drawing.Color.GhostWhite
        Me.TextBox14.Location = New System.Drawing.Point(3, 360)
        Me.TextBox14.Name = "TextBox14"
        Me.TextBox14.Size = New System.Drawing.Size(1243, 15)
        Me.TextBox14.TabIndex = 164
        Me.TextBox14.Text = "L. Zuo, M. Humbert, C. Esling, An effective algorithm for calculation of the Cleb" &
    "sch–Gordan coefficients, J. Appl. Cryst 1993, 26, pp.302-304"
        '
        'TextBox15
        '
        Me.TextBox15.BackColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.TextBox15.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.TextBox15.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!)
        Me.TextBox15.ForeColor = System.Drawing.Color.GhostWhite
        Me.TextBox15.Location = New System.Drawing.Point(3, 381)
        Me.TextBox15.Name = "TextBox15"
        Me.TextBox15.Size = New System.Drawing.Size(1243, 15)
        Me.TextBox15.TabIndex = 163
        Me.TextBox15.Text = "R. Guillen, C. Cossu, T. Jacquot, M. Francois, B. Bourniquel, X-ray diffraction t" &
    "exture analysis of cylindrical samples, J. Appl. Cryst. 1999, 32,pp.387-392"
        '
        'TextBox13
        '
        Me.TextBox13.BackColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.TextBox13.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.TextBox13.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!)
        Me.TextBox13.ForeColor = System.Drawing.Color.GhostWhite
        Me.TextBox13.Location = New System.Drawing.Point(3, 402)
        Me.TextBox13.Name = "TextBox13"
        Me.TextBox13.Size = New System.Drawing.Size(1243, 15)
        Me.TextBox13.TabIndex = 158
        Me.TextBox13.Text = "J.J. Heizmann, A. Vadon, D. Schlatter, J. Bessieres, Texture analysis of thin fil" &
    "ms and surface layers by low incidence angle X-ray diffraction, Advances in X-ra" &
    "y Analysis. 1989, 32,pp.285-292"
        '
        'TextBox12
        '
        Me.TextBox12.BackColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.TextBox12.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.TextBox12.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!)
        Me.TextBox12.ForeColor = System.Drawing.Color.GhostWhite
        Me.TextBox12.Location = New System.Drawing.Point(3, 423)
        Me.TextBox12.Name = "TextBox12"
        Me.TextBox12.Size = New System.Drawing.Size(1243, 15)
        Me.TextBox12.TabIndex = 157
        Me.TextBox12.Text = "M. Dahms and H. J. Bunge, The iterative series-expansion method for quantitative " &
    "texture analysis. I. General outline, J. Appl. Cryst. 1989 22, pp.439-447"
        '
        'TextBox11
        '
        Me.TextBox11.BackColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.TextBox11.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.TextBox11.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!)
        Me.TextBox11.ForeColor = System.Drawing.Color.GhostWhite
        Me.TextBox11.Location = New System.Drawing.Point(3, 444)
        Me.TextBox11.Name = "TextBox11"
        Me.TextBox11.Size = New System.Drawing.Size(1243, 15)
        Me.TextBox11.TabIndex = 160
        Me.TextBox11.Text = "Z. Liang, J. XU, F. Wang, Orientation distribution analysis of hexagonal material" &
    "s from incomplete pole figures, Mat. Sc. Eng. 1983, 60, pp.59-63"
        '
        'TextBox10
        '
        Me.TextBox10.BackColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.TextBox10.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.TextBox10.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!)
        Me.TextBox10.ForeColor = System.Drawing.Color.GhostWhite
        Me.TextBox10.Location = New System.Drawing.Point(3, 465)
        Me.TextBox10.Name = "TextBox10"
        Me.TextBox10.Size = New System.Drawing.Size(1243, 15)
        Me.TextBox10.TabIndex = 159
        Me.TextBox10.Text = "M. Humbert, F. Wagner, R. Baro, Evaluation by Computer Simulation of Certain Erro" &
    "rs in the Three Dimensional Texture Analysis, Texture of Crystalline Solids 1978" &
    ", 3, pp.27-36"
        '
        'TextBox9
        '
        Me.TextBox9.BackColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.TextBox9.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.TextBox9.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!)
        Me.TextBox9.ForeColor = System.Drawing.Color.GhostWhite
        Me.TextBox9.Location = New System.Drawing.Point(3, 486)
        Me.TextBox9.Name = "TextBox9"
        Me.TextBox9.Size = New System.Drawing.Size(1243, 15)
        Me.TextBox9.TabIndex = 170
        Me.TextBox9.Text = "M. Humbert, F. Wagner, Texture analysis from incomplete pole figures in low symme" &
    "try cases, Textures and Microstructures 1987, 7, pp.115-129"
        '
        'TextBox8
        '
        Me.TextBox8.BackColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.TextBox8.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.TextBox8.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!)
        Me.TextBox8.ForeColor = System.Drawing.Color.GhostWhite
        Me.TextBox8.Location = New System.Drawing.Point(3, 507)
        Me.TextBox8.Name = "TextBox8"
        Me.TextBox8.Size = New System.Drawing.Size(1243, 15)
        Me.TextBox8.TabIndex = 169
        Me.TextBox8.Text = "P.I. Welch, Techniques for the Determination of Complete Polefigures Using Compos" &
    "ite Specimens, Textures and Microstructures 1980, 4, pp.99-110"
        '
        'TextBox7
        '
        Me.TextBox7.BackColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.TextBox7.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.TextBox7.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!)
        Me.TextBox7.ForeColor = System.Drawing.Color.GhostWhite
        Me.TextBox7.Location = New System.Drawing.Point(3, 528)
        Me.TextBox7.Multiline = True
        Me.TextBox7.Name = "TextBox7"
        Me.TextBox7.Size = New System.Drawing.Size(1219, 36)
        Me.TextBox7.TabIndex = 172
        Me.TextBox7.Text = resources.GetString("TextBox7.Text")
        '
        'TextBox28
        '
        Me.TextBox28.BackColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.TextBox28.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.TextBox28.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!)
        Me.TextBox28.ForeColor = System.Drawing.Color.GhostWhite
        Me.TextBox28.Location = New System.Drawing.Point(3, 570)
        Me.TextBox28.Name = "TextBox28"
        Me.TextBox28.Size = New System.Drawing.Size(1243, 15)
        Me.TextBox28.TabIndex = 171
        Me.TextBox28.Text = "L.S. Toth and P. Van Houtte, Discretization techniques for orientation distributi" &
    "on functions, Textures and Microstructures 1992, 19, pp.229-244"
        '
        'TextBox29
        '
        Me.TextBox29.BackColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.TextBox29.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.TextBox29.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!)
        Me.TextBox29.ForeColor = System.Drawing.Color.GhostWhite
        Me.TextBox29.Location = New System.Drawing.Point(3, 591)
        Me.TextBox29.Name = "TextBox29"
        Me.TextBox29.Size = New System.Drawing.Size(1243, 15)
        Me.TextBox29.TabIndex = 166
        Me.TextBox29.Text = "H.J. Bunge, Determination of the Orientation Distribution Function From Isolated A" &
    "xis Density Values, Texture of Crystalline Solids 1977, 2, pp.169-174"
        '
        'TextBox30
        '
        Me.TextBox30.BackColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.TextBox30.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.TextBox30.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!)
        Me.TextBox30.ForeColor = System.Drawing.Color.GhostWhite
        Me.TextBox30.Location = New System.Drawing.Point(3, 612)
        Me.TextBox30.Name = "TextBox30"
        Me.TextBox30.Size = New System.Drawing.Size(1243, 15)
        Me.TextBox30.TabIndex = 165
        Me.TextBox30.Text = "F. Wagner,M. Humbert, J. Muller, C. Esling, Optimization of the positivity method" &
    " in quantitative texture analysis, Europhys. Lett. 1990, 11 (5), pp.479-483"
        '
        'TextBox31
        '
        Me.TextBox31.BackColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.TextBox31.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.TextBox31.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!)
        Me.TextBox31.ForeColor = System.Drawing.Color.GhostWhite
        Me.TextBox31.Location = New System.Drawing.Point(3, 633)
        Me.TextBox31.Name = "TextBox31"
        Me.TextBox31.Size = New System.Drawing.Size(1243, 15)
        Me.TextBox31.TabIndex = 168
        Me.TextBox31.Text = "F. Langouche, E. Aernoudt, P. Van Houtte, J. Appl. Cryst. 1989, 22, pp.533-538"
        '
        'TextBox32
        '
        Me.TextBox32.BackColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.TextBox32.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.TextBox32.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!)
        Me.TextBox32.ForeColor = System.Drawing.Color.GhostWhite
        Me.TextBox32.Location = New System.Drawing.Point(3, 654)
        Me.TextBox32.Name = "TextBox32"
        Me.TextBox32.Size = New System.Drawing.Size(1243, 15)
        Me.TextBox32.TabIndex = 167
        Me.TextBox32.Text = "A. Kudlicki, M Rowicka, M Gilski, Z. Otwinowski, J. of Applied Cryst. 2005, 38, p" &
    "p 501-504"
        '
        'TextBox33
        '
        Me.TextBox33.BackColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.TextBox33.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.TextBox33.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!)
        Me.TextBox33.ForeColor = System.Drawing.Color.GhostWhite
        Me.TextBox33.Location = New System.Drawing.Point(3, 675)
        Me.TextBox33.Name = "TextBox33"
        Me.TextBox33.Size = New System.Drawing.Size(1243, 15)
        Me.TextBox33.TabIndex = 190
        Me.TextBox33.Text = "A. Hasani, L. S. Tóth, N. Verdier, Principles of Non-Equal Channel Angular Extrus" &
    "ion, Journal of Engineering Materials and Technology 2010, 132, 031001-1."
        '
        'TextBox34
        '
        Me.TextBox34.BackColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.TextBox34.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.TextBox34.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!)
        Me.TextBox34.ForeColor = System.Drawing.Color.GhostWhite
        Me.TextBox34.Location = New System.Drawing.Point(3, 696)
        Me.TextBox34.Name = "TextBox34"
        Me.TextBox34.Size = New System.Drawing.Size(1243, 15)
        Me.TextBox34.TabIndex = 191
        Me.TextBox34.Text = "A. Hasani, L. S. Toth, Sh. Mardokh Rouhani, A New Flow Line Function for Modeling" &
    " Material Trajectory and Textures in Nonequal-Channel Angular Pressing,  Adv." &
    vbCrLf & "Mater. Sci. Eng. 5682585. 2019"
        '
        'References
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.ClientSize = New System.Drawing.Size(1294, 553)
        Me.Controls.Add(Me.TextBox1)
        Me.Controls.Add(Me.FlowLayoutPanel1)
        Me.Controls.Add(Me.Panel5)
        Me.Controls.Add(Me.Panel6)
        Me.Controls.Add(Me.Panel4)
        Me.Controls.Add(Me.Panel7)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.Name = "References"
        Me.Text = "- References"
        Me.FlowLayoutPanel1.ResumeLayout(False)
        Me.FlowLayoutPanel1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents TextBox6 As TextBox
    Friend WithEvents TextBox5 As TextBox
    Friend WithEvents TextBox4 As TextBox
    Friend WithEvents TextBox3 As TextBox
    Friend WithEvents TextBox2 As TextBox
    Friend WithEvents TextBox1 As TextBox
    Friend WithEvents Panel7 As Panel
    Friend WithEvents Panel6 As Panel
    Friend WithEvents Panel4 As Panel
    Friend WithEvents Panel5 As Panel
    Friend WithEvents FlowLayoutPanel1 As FlowLayoutPanel
    Friend WithEvents TextBox27 As TextBox
    Friend WithEvents TextBox26 As TextBox
    Friend WithEvents TextBox25 As TextBox
    Friend WithEvents TextBox23 As TextBox
    Friend WithEvents TextBox20 As TextBox
    Friend WithEvents TextBox22 As TextBox
    Friend WithEvents TextBox19 As TextBox
    Friend WithEvents TextBox17 As TextBox
    Friend WithEvents TextBox16 As TextBox
    Friend WithEvents TextBox24 As TextBox
    Friend WithEvents TextBox21 As TextBox
    Friend WithEvents TextBox18 As TextBox
    Friend WithEvents TextBox14 As TextBox
    Friend WithEvents TextBox15 As TextBox
    Friend WithEvents TextBox13 As TextBox
    Friend WithEvents TextBox12 As TextBox
    Friend WithEvents TextBox11 As TextBox
    Friend WithEvents TextBox10 As TextBox
    Friend WithEvents TextBox9 As TextBox
    Friend WithEvents TextBox8 As TextBox
    Friend WithEvents TextBox7 As TextBox
    Friend WithEvents TextBox28 As TextBox
    Friend WithEvents TextBox29 As TextBox
    Friend WithEvents TextBox30 As TextBox
    Friend WithEvents TextBox31 As TextBox
    Friend WithEvents TextBox32 As TextBox
    Friend WithEvents TextBox33 As TextBox
    Friend WithEvents TextBox34 As TextBox
End Class
