<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class Traction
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
        Me.components = New System.ComponentModel.Container()
        Dim ChartArea3 As System.Windows.Forms.DataVisualization.Charting.ChartArea = New System.Windows.Forms.DataVisualization.Charting.ChartArea()
        Dim Legend3 As System.Windows.Forms.DataVisualization.Charting.Legend = New System.Windows.Forms.DataVisualization.Charting.Legend()
        Dim Series5 As System.Windows.Forms.DataVisualization.Charting.Series = New System.Windows.Forms.DataVisualization.Charting.Series()
        Dim Title4 As System.Windows.Forms.DataVisualization.Charting.Title = New System.Windows.Forms.DataVisualization.Charting.Title()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Traction))
        Me.Panel7 = New System.Windows.Forms.Panel()
        Me.Panel6 = New System.Windows.Forms.Panel()
        Me.Panel4 = New System.Windows.Forms.Panel()
        Me.Panel5 = New System.Windows.Forms.Panel()
        Me.ToolTip_echantillon = New System.Windows.Forms.ToolTip(Me.components)
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.ChkB_Lissage = New System.Windows.Forms.CheckBox()
        Me.TxtB_Epaisseur = New System.Windows.Forms.TextBox()
        Me.TxtB_Largeur = New System.Windows.Forms.TextBox()
        Me.TxtB_Longueur = New System.Windows.Forms.TextBox()
        Me.TxB_Titre = New System.Windows.Forms.TextBox()
        Me.Btn_Relecture = New System.Windows.Forms.Button()
        Me.ChkB_Legend = New System.Windows.Forms.CheckBox()
        Me.ChkB_Titre = New System.Windows.Forms.CheckBox()
        Me.ToolTip_Machine = New System.Windows.Forms.ToolTip(Me.components)
        Me.TxtB_Gamme_Extenso = New System.Windows.Forms.TextBox()
        Me.TxtB_Gamme_Force = New System.Windows.Forms.TextBox()
        Me.Stop_Button = New System.Windows.Forms.Button()
        Me.startButton = New System.Windows.Forms.Button()
        Me.Btn_Parametres_Aquisition = New System.Windows.Forms.Button()
        Me.Groupe_type_courbe = New System.Windows.Forms.GroupBox()
        Me.RdB_Rationnelle = New System.Windows.Forms.RadioButton()
        Me.RdB_Conventionnelle = New System.Windows.Forms.RadioButton()
        Me.RdB_Force_deplacement = New System.Windows.Forms.RadioButton()
        Me.Nud_Limite_Sup = New System.Windows.Forms.NumericUpDown()
        Me.Nud_Limite_Inf = New System.Windows.Forms.NumericUpDown()
        Me.NuD_Points_Lissage = New System.Windows.Forms.NumericUpDown()
        Me.Lbl_Gamme_Extenso = New System.Windows.Forms.Label()
        Me.Lbl_Gamme_Force = New System.Windows.Forms.Label()
        Me.Lbl_Info = New System.Windows.Forms.Label()
        Me.Chart1 = New System.Windows.Forms.DataVisualization.Charting.Chart()
        Me.Menu_Contextuel_Courbe = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.Copy_Clipboard = New System.Windows.Forms.ToolStripMenuItem()
        Me.Save_Image = New System.Windows.Forms.ToolStripMenuItem()
        Me.Print = New System.Windows.Forms.ToolStripMenuItem()
        Me.Panel1_Echantillon = New System.Windows.Forms.Panel()
        Me.Lbl_Epaisseur = New System.Windows.Forms.Label()
        Me.Lbl_Largeur = New System.Windows.Forms.Label()
        Me.Lbl_Longueur = New System.Windows.Forms.Label()
        Me.Lbl_Fichier = New System.Windows.Forms.Label()
        Me.Label37 = New System.Windows.Forms.Label()
        Me.Panel_Param_Machine = New System.Windows.Forms.Panel()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.Panel_Trace = New System.Windows.Forms.Panel()
        Me.ChkB_Zero = New System.Windows.Forms.CheckBox()
        Me.NUD_Taille_Symbole = New System.Windows.Forms.NumericUpDown()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.ComboBox_Type_courbe = New System.Windows.Forms.ComboBox()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.ColorLabel = New System.Windows.Forms.Label()
        Me.Button_Color = New System.Windows.Forms.Button()
        Me.Panel3 = New System.Windows.Forms.Panel()
        Me.ColorDialog1 = New System.Windows.Forms.ColorDialog()
        Me.ToolTip_Courbe = New System.Windows.Forms.ToolTip(Me.components)
        Me.Cbb_ChoixFichier = New System.Windows.Forms.ComboBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.FLP_DisplayList = New System.Windows.Forms.FlowLayoutPanel()
        Me.Cbb_ChoixTri = New System.Windows.Forms.ComboBox()
        Me.Lbl_Tri = New System.Windows.Forms.Label()
        Me.Groupe_type_courbe.SuspendLayout()
        CType(Me.Nud_Limite_Sup, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Nud_Limite_Inf, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NuD_Points_Lissage, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Chart1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Menu_Contextuel_Courbe.SuspendLayout()
        Me.Panel1_Echantillon.SuspendLayout()
        Me.Panel_Param_Machine.SuspendLayout()
        Me.Panel_Trace.SuspendLayout()
        CType(Me.NUD_Taille_Symbole, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Panel7
        '
        Me.Panel7.BackColor = System.Drawing.Color.FromArgb(CType(CType(68, Byte), Integer), CType(CType(76, Byte), Integer), CType(CType(84, Byte), Integer))
        Me.Panel7.Dock = System.Windows.Forms.DockStyle.Right
        Me.Panel7.Location = New System.Drawing.Point(1162, 0)
        Me.Panel7.Name = "Panel7"
        Me.Panel7.Size = New System.Drawing.Size(1, 683)
        Me.Panel7.TabIndex = 401
        '
        'Panel6
        '
        Me.Panel6.BackColor = System.Drawing.Color.FromArgb(CType(CType(68, Byte), Integer), CType(CType(76, Byte), Integer), CType(CType(84, Byte), Integer))
        Me.Panel6.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.Panel6.Location = New System.Drawing.Point(0, 681)
        Me.Panel6.Name = "Panel6"
        Me.Panel6.Size = New System.Drawing.Size(1162, 1)
        Me.Panel6.TabIndex = 407
        '
        'Panel4
        '
        Me.Panel4.BackColor = System.Drawing.Color.FromArgb(CType(CType(68, Byte), Integer), CType(CType(76, Byte), Integer), CType(CType(84, Byte), Integer))
        Me.Panel4.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.Panel4.Location = New System.Drawing.Point(0, 682)
        Me.Panel4.Name = "Panel4"
        Me.Panel4.Size = New System.Drawing.Size(1162, 1)
        Me.Panel4.TabIndex = 406
        '
        'Panel5
        '
        Me.Panel5.BackColor = System.Drawing.Color.FromArgb(CType(CType(68, Byte), Integer), CType(CType(76, Byte), Integer), CType(CType(84, Byte), Integer))
        Me.Panel5.Dock = System.Windows.Forms.DockStyle.Left
        Me.Panel5.Location = New System.Drawing.Point(0, 0)
        Me.Panel5.Name = "Panel5"
        Me.Panel5.Size = New System.Drawing.Size(1, 681)
        Me.Panel5.TabIndex = 409
        '
        'ToolTip_echantillon
        '
        Me.ToolTip_echantillon.Tag = "blabla"
        Me.ToolTip_echantillon.ToolTipTitle = "Paramètres de l'échantillon"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("Candara", 9.0!)
        Me.Label3.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label3.Location = New System.Drawing.Point(59, 56)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(29, 14)
        Me.Label3.TabIndex = 7
        Me.Label3.Text = "Fin :"
        Me.ToolTip_echantillon.SetToolTip(Me.Label3, "Fixe le numéro de la dernière mesure tracée")
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Candara", 9.0!)
        Me.Label2.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label2.Location = New System.Drawing.Point(44, 30)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(44, 14)
        Me.Label2.TabIndex = 6
        Me.Label2.Text = "Début :"
        Me.ToolTip_echantillon.SetToolTip(Me.Label2, "Fixe le numéro de la première mesure tracée")
        '
        'ChkB_Lissage
        '
        Me.ChkB_Lissage.AutoSize = True
        Me.ChkB_Lissage.Font = New System.Drawing.Font("Candara", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ChkB_Lissage.ForeColor = System.Drawing.Color.DodgerBlue
        Me.ChkB_Lissage.Location = New System.Drawing.Point(20, 161)
        Me.ChkB_Lissage.Name = "ChkB_Lissage"
        Me.ChkB_Lissage.Size = New System.Drawing.Size(69, 18)
        Me.ChkB_Lissage.TabIndex = 1
        Me.ChkB_Lissage.Text = "Lissage :"
        Me.ToolTip_echantillon.SetToolTip(Me.ChkB_Lissage, "Lissage (moyenne flottante)")
        Me.ChkB_Lissage.UseVisualStyleBackColor = True
        '
        'TxtB_Epaisseur
        '
        Me.TxtB_Epaisseur.BackColor = System.Drawing.Color.DodgerBlue
        Me.TxtB_Epaisseur.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TxtB_Epaisseur.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.TxtB_Epaisseur.Location = New System.Drawing.Point(115, 75)
        Me.TxtB_Epaisseur.Name = "TxtB_Epaisseur"
        Me.TxtB_Epaisseur.Size = New System.Drawing.Size(104, 20)
        Me.TxtB_Epaisseur.TabIndex = 49
        Me.TxtB_Epaisseur.Text = "1"
        Me.TxtB_Epaisseur.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ToolTip_echantillon.SetToolTip(Me.TxtB_Epaisseur, "Entrez l'épaisseur de l'échantillon (mm)")
        '
        'TxtB_Largeur
        '
        Me.TxtB_Largeur.BackColor = System.Drawing.Color.DodgerBlue
        Me.TxtB_Largeur.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TxtB_Largeur.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.TxtB_Largeur.Location = New System.Drawing.Point(115, 51)
        Me.TxtB_Largeur.Name = "TxtB_Largeur"
        Me.TxtB_Largeur.Size = New System.Drawing.Size(104, 20)
        Me.TxtB_Largeur.TabIndex = 48
        Me.TxtB_Largeur.Text = "15"
        Me.TxtB_Largeur.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ToolTip_echantillon.SetToolTip(Me.TxtB_Largeur, "Entrez la largeur de l'échantillon (mm)")
        '
        'TxtB_Longueur
        '
        Me.TxtB_Longueur.BackColor = System.Drawing.Color.DodgerBlue
        Me.TxtB_Longueur.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TxtB_Longueur.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.TxtB_Longueur.Location = New System.Drawing.Point(116, 27)
        Me.TxtB_Longueur.Name = "TxtB_Longueur"
        Me.TxtB_Longueur.Size = New System.Drawing.Size(103, 20)
        Me.TxtB_Longueur.TabIndex = 47
        Me.TxtB_Longueur.Text = "100"
        Me.TxtB_Longueur.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ToolTip_echantillon.SetToolTip(Me.TxtB_Longueur, "Entrez la longueur utile de l'échantillon (mm)")
        '
        'TxB_Titre
        '
        Me.TxB_Titre.BackColor = System.Drawing.Color.DodgerBlue
        Me.TxB_Titre.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TxB_Titre.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.TxB_Titre.Location = New System.Drawing.Point(9, 130)
        Me.TxB_Titre.Multiline = True
        Me.TxB_Titre.Name = "TxB_Titre"
        Me.TxB_Titre.Size = New System.Drawing.Size(210, 20)
        Me.TxB_Titre.TabIndex = 50
        Me.TxB_Titre.Text = "Titre Graphe"
        Me.TxB_Titre.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ToolTip_echantillon.SetToolTip(Me.TxB_Titre, "Entrez le titre du graphe")
        '
        'Btn_Relecture
        '
        Me.Btn_Relecture.BackColor = System.Drawing.Color.DodgerBlue
        Me.Btn_Relecture.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Btn_Relecture.Cursor = System.Windows.Forms.Cursors.Default
        Me.Btn_Relecture.FlatAppearance.BorderSize = 0
        Me.Btn_Relecture.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Btn_Relecture.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Btn_Relecture.ForeColor = System.Drawing.Color.GhostWhite
        Me.Btn_Relecture.Location = New System.Drawing.Point(7, 38)
        Me.Btn_Relecture.Name = "Btn_Relecture"
        Me.Btn_Relecture.Size = New System.Drawing.Size(230, 25)
        Me.Btn_Relecture.TabIndex = 419
        Me.Btn_Relecture.Text = "&Ouvrir fichier(s)"
        Me.ToolTip_Courbe.SetToolTip(Me.Btn_Relecture, "Permet de tracer les fichiers enregistrés.")
        Me.Btn_Relecture.UseVisualStyleBackColor = False
        '
        'ChkB_Legend
        '
        Me.ChkB_Legend.AutoSize = True
        Me.ChkB_Legend.Font = New System.Drawing.Font("Candara", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ChkB_Legend.ForeColor = System.Drawing.Color.DodgerBlue
        Me.ChkB_Legend.Location = New System.Drawing.Point(7, 240)
        Me.ChkB_Legend.Name = "ChkB_Legend"
        Me.ChkB_Legend.Size = New System.Drawing.Size(70, 18)
        Me.ChkB_Legend.TabIndex = 43
        Me.ChkB_Legend.Text = "Legende"
        Me.ToolTip_Courbe.SetToolTip(Me.ChkB_Legend, "Affiche / cache la légende")
        Me.ChkB_Legend.UseVisualStyleBackColor = True
        '
        'ChkB_Titre
        '
        Me.ChkB_Titre.AutoSize = True
        Me.ChkB_Titre.Font = New System.Drawing.Font("Candara", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ChkB_Titre.ForeColor = System.Drawing.Color.DodgerBlue
        Me.ChkB_Titre.Location = New System.Drawing.Point(94, 240)
        Me.ChkB_Titre.Name = "ChkB_Titre"
        Me.ChkB_Titre.Size = New System.Drawing.Size(49, 18)
        Me.ChkB_Titre.TabIndex = 44
        Me.ChkB_Titre.Text = "Titre"
        Me.ToolTip_Courbe.SetToolTip(Me.ChkB_Titre, "Affiche / cache le titre")
        Me.ChkB_Titre.UseVisualStyleBackColor = True
        '
        'ToolTip_Machine
        '
        Me.ToolTip_Machine.ToolTipTitle = "Paramètres machine"
        '
        'TxtB_Gamme_Extenso
        '
        Me.TxtB_Gamme_Extenso.BackColor = System.Drawing.Color.DodgerBlue
        Me.TxtB_Gamme_Extenso.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TxtB_Gamme_Extenso.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.TxtB_Gamme_Extenso.Location = New System.Drawing.Point(127, 54)
        Me.TxtB_Gamme_Extenso.Name = "TxtB_Gamme_Extenso"
        Me.TxtB_Gamme_Extenso.Size = New System.Drawing.Size(92, 20)
        Me.TxtB_Gamme_Extenso.TabIndex = 3
        Me.TxtB_Gamme_Extenso.Text = "100"
        Me.TxtB_Gamme_Extenso.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ToolTip_Machine.SetToolTip(Me.TxtB_Gamme_Extenso, "Entrez la gamme de déplacement selectionnée sur la console de la machine (en mm)")
        '
        'TxtB_Gamme_Force
        '
        Me.TxtB_Gamme_Force.BackColor = System.Drawing.Color.DodgerBlue
        Me.TxtB_Gamme_Force.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TxtB_Gamme_Force.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.TxtB_Gamme_Force.Location = New System.Drawing.Point(127, 29)
        Me.TxtB_Gamme_Force.Name = "TxtB_Gamme_Force"
        Me.TxtB_Gamme_Force.Size = New System.Drawing.Size(92, 20)
        Me.TxtB_Gamme_Force.TabIndex = 2
        Me.TxtB_Gamme_Force.Text = "1500"
        Me.TxtB_Gamme_Force.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ToolTip_Machine.SetToolTip(Me.TxtB_Gamme_Force, "Entrez la gamme de force selectionnée sur la console de la machine (en N)")
        '
        'Stop_Button
        '
        Me.Stop_Button.BackColor = System.Drawing.Color.DodgerBlue
        Me.Stop_Button.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Stop_Button.FlatAppearance.BorderSize = 0
        Me.Stop_Button.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Stop_Button.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Stop_Button.ForeColor = System.Drawing.Color.GhostWhite
        Me.Stop_Button.Location = New System.Drawing.Point(125, 337)
        Me.Stop_Button.Name = "Stop_Button"
        Me.Stop_Button.Size = New System.Drawing.Size(112, 25)
        Me.Stop_Button.TabIndex = 413
        Me.Stop_Button.Text = "Stop"
        Me.ToolTip_Machine.SetToolTip(Me.Stop_Button, "Arrête l'enregistrement, ne stoppe pas l'essai.")
        Me.Stop_Button.UseVisualStyleBackColor = False
        '
        'startButton
        '
        Me.startButton.BackColor = System.Drawing.Color.DodgerBlue
        Me.startButton.FlatAppearance.BorderSize = 0
        Me.startButton.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.startButton.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.startButton.ForeColor = System.Drawing.Color.GhostWhite
        Me.startButton.Location = New System.Drawing.Point(7, 337)
        Me.startButton.Name = "startButton"
        Me.startButton.Size = New System.Drawing.Size(112, 25)
        Me.startButton.TabIndex = 411
        Me.startButton.Text = "&Start"
        Me.ToolTip_Machine.SetToolTip(Me.startButton, "Demarre l'enregistrement, ne pilote pas la machine." & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Il faut démarrer l'enregistrement puis" &
        " lancer l'essai (touche GO).")
        Me.startButton.UseVisualStyleBackColor = False
        '
        'Btn_Parametres_Aquisition
        '
        Me.Btn_Parametres_Aquisition.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Btn_Parametres_Aquisition.BackColor = System.Drawing.Color.DodgerBlue
        Me.Btn_Parametres_Aquisition.BackgroundImage = My.Resources.Resources._0jtex_options
        Me.Btn_Parametres_Aquisition.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Btn_Parametres_Aquisition.FlatAppearance.BorderSize = 0
        Me.Btn_Parametres_Aquisition.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Btn_Parametres_Aquisition.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Btn_Parametres_Aquisition.ForeColor = System.Drawing.Color.GhostWhite
        Me.Btn_Parametres_Aquisition.Location = New System.Drawing.Point(10, 644)
        Me.Btn_Parametres_Aquisition.Name = "Btn_Parametres_Aquisition"
        Me.Btn_Parametres_Aquisition.Size = New System.Drawing.Size(30, 30)
        Me.Btn_Parametres_Aquisition.TabIndex = 418
        Me.ToolTip_Machine.SetToolTip(Me.Btn_Parametres_Aquisition, "Permet d'acceder aux paramètres d'acquisition, pour utilisateurs avertis!")
        Me.Btn_Parametres_Aquisition.UseVisualStyleBackColor = False
        '
        'Groupe_type_courbe
        '
        Me.Groupe_type_courbe.Controls.Add(Me.RdB_Rationnelle)
        Me.Groupe_type_courbe.Controls.Add(Me.RdB_Conventionnelle)
        Me.Groupe_type_courbe.Controls.Add(Me.RdB_Force_deplacement)
        Me.Groupe_type_courbe.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Groupe_type_courbe.Location = New System.Drawing.Point(7, 193)
        Me.Groupe_type_courbe.Name = "Groupe_type_courbe"
        Me.Groupe_type_courbe.Size = New System.Drawing.Size(215, 41)
        Me.Groupe_type_courbe.TabIndex = 8
        Me.Groupe_type_courbe.TabStop = False
        Me.Groupe_type_courbe.Text = "Courbe"
        '
        'RdB_Rationnelle
        '
        Me.RdB_Rationnelle.AutoSize = True
        Me.RdB_Rationnelle.Location = New System.Drawing.Point(160, 15)
        Me.RdB_Rationnelle.Name = "RdB_Rationnelle"
        Me.RdB_Rationnelle.Size = New System.Drawing.Size(45, 17)
        Me.RdB_Rationnelle.TabIndex = 2
        Me.RdB_Rationnelle.Text = "Rat."
        Me.ToolTip_Courbe.SetToolTip(Me.RdB_Rationnelle, "Trace la courbe de traction rationnelle (ou vraie) : Contrainte vraie (MPa) en fon" &
        "ction de la déformation vraie (%).")
        Me.RdB_Rationnelle.UseVisualStyleBackColor = True
        '
        'RdB_Conventionnelle
        '
        Me.RdB_Conventionnelle.AutoSize = True
        Me.RdB_Conventionnelle.Location = New System.Drawing.Point(78, 15)
        Me.RdB_Conventionnelle.Name = "RdB_Conventionnelle"
        Me.RdB_Conventionnelle.Size = New System.Drawing.Size(53, 17)
        Me.RdB_Conventionnelle.TabIndex = 1
        Me.RdB_Conventionnelle.Text = "Conv."
        Me.ToolTip_Courbe.SetToolTip(Me.RdB_Conventionnelle, "Trace la courbe conventionnelle : Contrainte (MPa) en fonction de la déformation " &
        "(%).")
        Me.RdB_Conventionnelle.UseVisualStyleBackColor = True
        '
        'RdB_Force_deplacement
        '
        Me.RdB_Force_deplacement.AutoSize = True
        Me.RdB_Force_deplacement.Checked = True
        Me.RdB_Force_deplacement.Location = New System.Drawing.Point(11, 16)
        Me.RdB_Force_deplacement.Name = "RdB_Force_deplacement"
        Me.RdB_Force_deplacement.Size = New System.Drawing.Size(43, 17)
        Me.RdB_Force_deplacement.TabIndex = 0
        Me.RdB_Force_deplacement.TabStop = True
        Me.RdB_Force_deplacement.Text = "F/X"
        Me.ToolTip_Courbe.SetToolTip(Me.RdB_Force_deplacement, "Trace la courbe de la Force (N) en fonction du déplacement (mm).")
        Me.RdB_Force_deplacement.UseVisualStyleBackColor = True
        '
        'Nud_Limite_Sup
        '
        Me.Nud_Limite_Sup.BackColor = System.Drawing.Color.DodgerBlue
        Me.Nud_Limite_Sup.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Nud_Limite_Sup.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.Nud_Limite_Sup.Location = New System.Drawing.Point(94, 53)
        Me.Nud_Limite_Sup.Maximum = New Decimal(New Integer() {5000, 0, 0, 0})
        Me.Nud_Limite_Sup.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.Nud_Limite_Sup.Name = "Nud_Limite_Sup"
        Me.Nud_Limite_Sup.Size = New System.Drawing.Size(97, 20)
        Me.Nud_Limite_Sup.TabIndex = 5
        Me.Nud_Limite_Sup.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ToolTip_Courbe.SetToolTip(Me.Nud_Limite_Sup, "Supprime des points à la fin de l'essai.")
        Me.Nud_Limite_Sup.Value = New Decimal(New Integer() {5000, 0, 0, 0})
        '
        'Nud_Limite_Inf
        '
        Me.Nud_Limite_Inf.BackColor = System.Drawing.Color.DodgerBlue
        Me.Nud_Limite_Inf.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Nud_Limite_Inf.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.Nud_Limite_Inf.Location = New System.Drawing.Point(94, 27)
        Me.Nud_Limite_Inf.Maximum = New Decimal(New Integer() {5000, 0, 0, 0})
        Me.Nud_Limite_Inf.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.Nud_Limite_Inf.Name = "Nud_Limite_Inf"
        Me.Nud_Limite_Inf.Size = New System.Drawing.Size(97, 20)
        Me.Nud_Limite_Inf.TabIndex = 4
        Me.Nud_Limite_Inf.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ToolTip_Courbe.SetToolTip(Me.Nud_Limite_Inf, "Supprime des points au début de l'essai.")
        Me.Nud_Limite_Inf.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'NuD_Points_Lissage
        '
        Me.NuD_Points_Lissage.BackColor = System.Drawing.Color.DodgerBlue
        Me.NuD_Points_Lissage.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NuD_Points_Lissage.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NuD_Points_Lissage.Location = New System.Drawing.Point(94, 158)
        Me.NuD_Points_Lissage.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.NuD_Points_Lissage.Name = "NuD_Points_Lissage"
        Me.NuD_Points_Lissage.Size = New System.Drawing.Size(97, 20)
        Me.NuD_Points_Lissage.TabIndex = 2
        Me.NuD_Points_Lissage.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ToolTip_Courbe.SetToolTip(Me.NuD_Points_Lissage, "Nombre de points pris en compte lors du lissage.")
        Me.NuD_Points_Lissage.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'Lbl_Gamme_Extenso
        '
        Me.Lbl_Gamme_Extenso.AutoSize = True
        Me.Lbl_Gamme_Extenso.Font = New System.Drawing.Font("Candara", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Lbl_Gamme_Extenso.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Lbl_Gamme_Extenso.Location = New System.Drawing.Point(6, 56)
        Me.Lbl_Gamme_Extenso.Name = "Lbl_Gamme_Extenso"
        Me.Lbl_Gamme_Extenso.Size = New System.Drawing.Size(117, 14)
        Me.Lbl_Gamme_Extenso.TabIndex = 1
        Me.Lbl_Gamme_Extenso.Text = "Gamme Déplacement"
        '
        'Lbl_Gamme_Force
        '
        Me.Lbl_Gamme_Force.AutoSize = True
        Me.Lbl_Gamme_Force.Font = New System.Drawing.Font("Candara", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Lbl_Gamme_Force.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Lbl_Gamme_Force.Location = New System.Drawing.Point(27, 32)
        Me.Lbl_Gamme_Force.Name = "Lbl_Gamme_Force"
        Me.Lbl_Gamme_Force.Size = New System.Drawing.Size(96, 14)
        Me.Lbl_Gamme_Force.TabIndex = 0
        Me.Lbl_Gamme_Force.Text = "Gamme Force (N)"
        '
        'Lbl_Info
        '
        Me.Lbl_Info.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Lbl_Info.AutoSize = True
        Me.Lbl_Info.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Lbl_Info.ForeColor = System.Drawing.Color.GhostWhite
        Me.Lbl_Info.Location = New System.Drawing.Point(254, 666)
        Me.Lbl_Info.Name = "Lbl_Info"
        Me.Lbl_Info.Size = New System.Drawing.Size(54, 16)
        Me.Lbl_Info.TabIndex = 415
        Me.Lbl_Info.Text = "Label1"
        '
        'Chart1
        '
        Me.Chart1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.Chart1.BackColor = System.Drawing.Color.Transparent
        ChartArea3.AxisX.IsStartedFromZero = False
        ChartArea3.AxisX.LabelStyle.ForeColor = System.Drawing.Color.GhostWhite
        ChartArea3.AxisX.LineColor = System.Drawing.Color.GhostWhite
        ChartArea3.AxisX.MajorGrid.LineColor = System.Drawing.Color.GhostWhite
        ChartArea3.AxisX.MajorGrid.LineDashStyle = System.Windows.Forms.DataVisualization.Charting.ChartDashStyle.Dash
        ChartArea3.AxisX.TitleForeColor = System.Drawing.Color.GhostWhite
        ChartArea3.AxisY.IsStartedFromZero = False
        ChartArea3.AxisY.LabelStyle.ForeColor = System.Drawing.Color.GhostWhite
        ChartArea3.AxisY.LineColor = System.Drawing.Color.GhostWhite
        ChartArea3.AxisY.MajorGrid.LineColor = System.Drawing.Color.GhostWhite
        ChartArea3.AxisY.MajorGrid.LineDashStyle = System.Windows.Forms.DataVisualization.Charting.ChartDashStyle.Dash
        ChartArea3.AxisY.TitleForeColor = System.Drawing.Color.GhostWhite
        ChartArea3.BackColor = System.Drawing.Color.Transparent
        ChartArea3.BackImageAlignment = System.Windows.Forms.DataVisualization.Charting.ChartImageAlignmentStyle.Center
        ChartArea3.BackImageWrapMode = System.Windows.Forms.DataVisualization.Charting.ChartImageWrapMode.Unscaled
        ChartArea3.IsSameFontSizeForAllAxes = True
        ChartArea3.Name = "ChartArea1"
        Me.Chart1.ChartAreas.Add(ChartArea3)
        Me.Chart1.ContextMenuStrip = Me.Menu_Contextuel_Courbe
        Legend3.DockedToChartArea = "ChartArea1"
        Legend3.Enabled = False
        Legend3.Name = "Legend1"
        Legend3.Title = "Légende"
        Me.Chart1.Legends.Add(Legend3)
        Me.Chart1.Location = New System.Drawing.Point(250, 80)
        Me.Chart1.Name = "Chart1"
        Series5.ChartArea = "ChartArea1"
        Series5.ChartType = System.Windows.Forms.DataVisualization.Charting.SeriesChartType.Line
        Series5.LabelForeColor = System.Drawing.Color.GhostWhite
        Series5.Legend = "Legend1"
        Series5.Name = "Series1"
        Me.Chart1.Series.Add(Series5)
        Me.Chart1.Size = New System.Drawing.Size(898, 583)
        Me.Chart1.TabIndex = 414
        Me.Chart1.Text = "Chart1"
        Title4.Font = New System.Drawing.Font("Microsoft Sans Serif", 21.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Title4.ForeColor = System.Drawing.Color.DodgerBlue
        Title4.Name = "Title1"
        Title4.TextStyle = System.Windows.Forms.DataVisualization.Charting.TextStyle.Shadow
        Me.Chart1.Titles.Add(Title4)
        '
        'Menu_Contextuel_Courbe
        '
        Me.Menu_Contextuel_Courbe.ImageScalingSize = New System.Drawing.Size(20, 20)
        Me.Menu_Contextuel_Courbe.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.Copy_Clipboard, Me.Save_Image, Me.Print})
        Me.Menu_Contextuel_Courbe.Name = "Menu_Contextuel_Courbe"
        Me.Menu_Contextuel_Courbe.Size = New System.Drawing.Size(212, 70)
        '
        'Copy_Clipboard
        '
        Me.Copy_Clipboard.Name = "Copy_Clipboard"
        Me.Copy_Clipboard.Size = New System.Drawing.Size(211, 22)
        Me.Copy_Clipboard.Text = "Copier dans presse-papier"
        '
        'Save_Image
        '
        Me.Save_Image.Name = "Save_Image"
        Me.Save_Image.Size = New System.Drawing.Size(211, 22)
        Me.Save_Image.Text = "Enregistrer l'image"
        '
        'Print
        '
        Me.Print.Name = "Print"
        Me.Print.Size = New System.Drawing.Size(211, 22)
        Me.Print.Text = "Imprimer"
        '
        'Panel1_Echantillon
        '
        Me.Panel1_Echantillon.BackColor = System.Drawing.Color.FromArgb(CType(CType(43, Byte), Integer), CType(CType(51, Byte), Integer), CType(CType(59, Byte), Integer))
        Me.Panel1_Echantillon.Controls.Add(Me.TxB_Titre)
        Me.Panel1_Echantillon.Controls.Add(Me.TxtB_Epaisseur)
        Me.Panel1_Echantillon.Controls.Add(Me.TxtB_Largeur)
        Me.Panel1_Echantillon.Controls.Add(Me.TxtB_Longueur)
        Me.Panel1_Echantillon.Controls.Add(Me.Lbl_Epaisseur)
        Me.Panel1_Echantillon.Controls.Add(Me.Lbl_Largeur)
        Me.Panel1_Echantillon.Controls.Add(Me.Lbl_Longueur)
        Me.Panel1_Echantillon.Controls.Add(Me.Lbl_Fichier)
        Me.Panel1_Echantillon.Controls.Add(Me.Label37)
        Me.Panel1_Echantillon.Location = New System.Drawing.Point(7, 72)
        Me.Panel1_Echantillon.Name = "Panel1_Echantillon"
        Me.Panel1_Echantillon.Size = New System.Drawing.Size(230, 163)
        Me.Panel1_Echantillon.TabIndex = 439
        '
        'Lbl_Epaisseur
        '
        Me.Lbl_Epaisseur.AutoSize = True
        Me.Lbl_Epaisseur.Font = New System.Drawing.Font("Candara", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Lbl_Epaisseur.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Lbl_Epaisseur.Location = New System.Drawing.Point(22, 78)
        Me.Lbl_Epaisseur.Name = "Lbl_Epaisseur"
        Me.Lbl_Epaisseur.Size = New System.Drawing.Size(86, 14)
        Me.Lbl_Epaisseur.TabIndex = 46
        Me.Lbl_Epaisseur.Text = "Epaisseur (mm)"
        '
        'Lbl_Largeur
        '
        Me.Lbl_Largeur.AutoSize = True
        Me.Lbl_Largeur.Font = New System.Drawing.Font("Candara", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Lbl_Largeur.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Lbl_Largeur.Location = New System.Drawing.Point(32, 54)
        Me.Lbl_Largeur.Name = "Lbl_Largeur"
        Me.Lbl_Largeur.Size = New System.Drawing.Size(76, 14)
        Me.Lbl_Largeur.TabIndex = 45
        Me.Lbl_Largeur.Text = "Largeur (mm)"
        '
        'Lbl_Longueur
        '
        Me.Lbl_Longueur.AutoSize = True
        Me.Lbl_Longueur.Font = New System.Drawing.Font("Candara", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Lbl_Longueur.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Lbl_Longueur.Location = New System.Drawing.Point(22, 30)
        Me.Lbl_Longueur.Name = "Lbl_Longueur"
        Me.Lbl_Longueur.Size = New System.Drawing.Size(86, 14)
        Me.Lbl_Longueur.TabIndex = 44
        Me.Lbl_Longueur.Text = "Longueur (mm)"
        '
        'Lbl_Fichier
        '
        Me.Lbl_Fichier.AutoSize = True
        Me.Lbl_Fichier.Font = New System.Drawing.Font("Candara", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Lbl_Fichier.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Lbl_Fichier.Location = New System.Drawing.Point(10, 104)
        Me.Lbl_Fichier.Name = "Lbl_Fichier"
        Me.Lbl_Fichier.Size = New System.Drawing.Size(0, 18)
        Me.Lbl_Fichier.TabIndex = 43
        '
        'Label37
        '
        Me.Label37.BackColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.Label37.Dock = System.Windows.Forms.DockStyle.Top
        Me.Label37.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Label37.Font = New System.Drawing.Font("Candara", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label37.ForeColor = System.Drawing.Color.GreenYellow
        Me.Label37.Location = New System.Drawing.Point(0, 0)
        Me.Label37.Name = "Label37"
        Me.Label37.Size = New System.Drawing.Size(230, 19)
        Me.Label37.TabIndex = 42
        Me.Label37.Text = "Echantillon"
        Me.Label37.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Panel_Param_Machine
        '
        Me.Panel_Param_Machine.BackColor = System.Drawing.Color.FromArgb(CType(CType(43, Byte), Integer), CType(CType(51, Byte), Integer), CType(CType(59, Byte), Integer))
        Me.Panel_Param_Machine.Controls.Add(Me.TxtB_Gamme_Extenso)
        Me.Panel_Param_Machine.Controls.Add(Me.TxtB_Gamme_Force)
        Me.Panel_Param_Machine.Controls.Add(Me.Label9)
        Me.Panel_Param_Machine.Controls.Add(Me.Lbl_Gamme_Extenso)
        Me.Panel_Param_Machine.Controls.Add(Me.Lbl_Gamme_Force)
        Me.Panel_Param_Machine.Location = New System.Drawing.Point(7, 243)
        Me.Panel_Param_Machine.Name = "Panel_Param_Machine"
        Me.Panel_Param_Machine.Size = New System.Drawing.Size(230, 87)
        Me.Panel_Param_Machine.TabIndex = 440
        '
        'Label9
        '
        Me.Label9.BackColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.Label9.Dock = System.Windows.Forms.DockStyle.Top
        Me.Label9.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Label9.Font = New System.Drawing.Font("Candara", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label9.ForeColor = System.Drawing.Color.GreenYellow
        Me.Label9.Location = New System.Drawing.Point(0, 0)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(230, 19)
        Me.Label9.TabIndex = 42
        Me.Label9.Text = "Paramètres Machine"
        Me.Label9.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Panel_Trace
        '
        Me.Panel_Trace.BackColor = System.Drawing.Color.FromArgb(CType(CType(43, Byte), Integer), CType(CType(51, Byte), Integer), CType(CType(59, Byte), Integer))
        Me.Panel_Trace.Controls.Add(Me.ChkB_Zero)
        Me.Panel_Trace.Controls.Add(Me.ChkB_Titre)
        Me.Panel_Trace.Controls.Add(Me.ChkB_Legend)
        Me.Panel_Trace.Controls.Add(Me.NUD_Taille_Symbole)
        Me.Panel_Trace.Controls.Add(Me.Label6)
        Me.Panel_Trace.Controls.Add(Me.Groupe_type_courbe)
        Me.Panel_Trace.Controls.Add(Me.Label5)
        Me.Panel_Trace.Controls.Add(Me.Label3)
        Me.Panel_Trace.Controls.Add(Me.ComboBox_Type_courbe)
        Me.Panel_Trace.Controls.Add(Me.Label8)
        Me.Panel_Trace.Controls.Add(Me.Nud_Limite_Inf)
        Me.Panel_Trace.Controls.Add(Me.ColorLabel)
        Me.Panel_Trace.Controls.Add(Me.Label2)
        Me.Panel_Trace.Controls.Add(Me.ChkB_Lissage)
        Me.Panel_Trace.Controls.Add(Me.Nud_Limite_Sup)
        Me.Panel_Trace.Controls.Add(Me.Button_Color)
        Me.Panel_Trace.Controls.Add(Me.NuD_Points_Lissage)
        Me.Panel_Trace.Location = New System.Drawing.Point(7, 370)
        Me.Panel_Trace.Name = "Panel_Trace"
        Me.Panel_Trace.Size = New System.Drawing.Size(230, 265)
        Me.Panel_Trace.TabIndex = 441
        '
        'ChkB_Zero
        '
        Me.ChkB_Zero.AutoSize = True
        Me.ChkB_Zero.Font = New System.Drawing.Font("Candara", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ChkB_Zero.ForeColor = System.Drawing.Color.DodgerBlue
        Me.ChkB_Zero.Location = New System.Drawing.Point(172, 240)
        Me.ChkB_Zero.Name = "ChkB_Zero"
        Me.ChkB_Zero.Size = New System.Drawing.Size(49, 18)
        Me.ChkB_Zero.TabIndex = 45
        Me.ChkB_Zero.Text = "Zero"
        Me.ToolTip_Courbe.SetToolTip(Me.ChkB_Zero, "Force l'origine des axes à zéro")
        Me.ChkB_Zero.UseVisualStyleBackColor = True
        '
        'NUD_Taille_Symbole
        '
        Me.NUD_Taille_Symbole.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_Taille_Symbole.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NUD_Taille_Symbole.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_Taille_Symbole.Location = New System.Drawing.Point(95, 106)
        Me.NUD_Taille_Symbole.Maximum = New Decimal(New Integer() {10, 0, 0, 0})
        Me.NUD_Taille_Symbole.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.NUD_Taille_Symbole.Name = "NUD_Taille_Symbole"
        Me.NUD_Taille_Symbole.Size = New System.Drawing.Size(96, 20)
        Me.NUD_Taille_Symbole.TabIndex = 11
        Me.NUD_Taille_Symbole.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ToolTip_Courbe.SetToolTip(Me.NUD_Taille_Symbole, "Règle la taille des points et l'épaisseur de la ligne tracée.")
        Me.NUD_Taille_Symbole.Value = New Decimal(New Integer() {2, 0, 0, 0})
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Font = New System.Drawing.Font("Candara", 9.0!)
        Me.Label6.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label6.Location = New System.Drawing.Point(48, 110)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(40, 14)
        Me.Label6.TabIndex = 10
        Me.Label6.Text = "Taille :"
        Me.Label6.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label5
        '
        Me.Label5.BackColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.Label5.Dock = System.Windows.Forms.DockStyle.Top
        Me.Label5.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Label5.Font = New System.Drawing.Font("Candara", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.ForeColor = System.Drawing.Color.GreenYellow
        Me.Label5.Location = New System.Drawing.Point(0, 0)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(230, 19)
        Me.Label5.TabIndex = 42
        Me.Label5.Text = "Tracé"
        Me.Label5.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'ComboBox_Type_courbe
        '
        Me.ComboBox_Type_courbe.BackColor = System.Drawing.Color.DodgerBlue
        Me.ComboBox_Type_courbe.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.ComboBox_Type_courbe.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ComboBox_Type_courbe.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.ComboBox_Type_courbe.FormattingEnabled = True
        Me.ComboBox_Type_courbe.Location = New System.Drawing.Point(95, 79)
        Me.ComboBox_Type_courbe.Margin = New System.Windows.Forms.Padding(0)
        Me.ComboBox_Type_courbe.Name = "ComboBox_Type_courbe"
        Me.ComboBox_Type_courbe.Size = New System.Drawing.Size(96, 21)
        Me.ComboBox_Type_courbe.TabIndex = 9
        Me.ToolTip_Courbe.SetToolTip(Me.ComboBox_Type_courbe, "Détermine le type de courbe (ligne ou points).")
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Font = New System.Drawing.Font("Candara", 9.0!)
        Me.Label8.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label8.Location = New System.Drawing.Point(38, 83)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(50, 14)
        Me.Label8.TabIndex = 8
        Me.Label8.Text = "Courbe :"
        Me.Label8.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'ColorLabel
        '
        Me.ColorLabel.AutoSize = True
        Me.ColorLabel.Font = New System.Drawing.Font("Candara", 9.0!)
        Me.ColorLabel.ForeColor = System.Drawing.Color.DodgerBlue
        Me.ColorLabel.Location = New System.Drawing.Point(36, 136)
        Me.ColorLabel.Name = "ColorLabel"
        Me.ColorLabel.Size = New System.Drawing.Size(52, 14)
        Me.ColorLabel.TabIndex = 1
        Me.ColorLabel.Text = "Couleur :"
        Me.ColorLabel.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Button_Color
        '
        Me.Button_Color.Location = New System.Drawing.Point(95, 132)
        Me.Button_Color.Name = "Button_Color"
        Me.Button_Color.Size = New System.Drawing.Size(96, 20)
        Me.Button_Color.TabIndex = 3
        Me.ToolTip_Courbe.SetToolTip(Me.Button_Color, "Règle la couleur de la courbe ou des points.")
        Me.Button_Color.UseVisualStyleBackColor = True
        '
        'Panel3
        '
        Me.Panel3.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Panel3.BackgroundImage = My.Resources.Resources.logo_IUT_fili
        Me.Panel3.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.Panel3.Location = New System.Drawing.Point(1061, 0)
        Me.Panel3.Name = "Panel3"
        Me.Panel3.Size = New System.Drawing.Size(101, 102)
        Me.Panel3.TabIndex = 442
        '
        'ToolTip_Courbe
        '
        Me.ToolTip_Courbe.ToolTipTitle = "Paramètres de tracé"
        '
        'Cbb_ChoixFichier
        '
        Me.Cbb_ChoixFichier.BackColor = System.Drawing.Color.DodgerBlue
        Me.Cbb_ChoixFichier.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Cbb_ChoixFichier.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Cbb_ChoixFichier.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.Cbb_ChoixFichier.FormattingEnabled = True
        Me.Cbb_ChoixFichier.Location = New System.Drawing.Point(59, 9)
        Me.Cbb_ChoixFichier.Name = "Cbb_ChoixFichier"
        Me.Cbb_ChoixFichier.Size = New System.Drawing.Size(438, 21)
        Me.Cbb_ChoixFichier.TabIndex = 443
        Me.Cbb_ChoixFichier.Text = "Aucun fichier ouvert"
        Me.ToolTip_Courbe.SetToolTip(Me.Cbb_ChoixFichier, "Choix du fichier dont les parametres sont affichés")
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Candara", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label1.Location = New System.Drawing.Point(9, 11)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(41, 14)
        Me.Label1.TabIndex = 444
        Me.Label1.Text = "Fichier"
        '
        'FLP_DisplayList
        '
        Me.FLP_DisplayList.AutoScroll = True
        Me.FLP_DisplayList.Location = New System.Drawing.Point(503, 8)
        Me.FLP_DisplayList.Name = "FLP_DisplayList"
        Me.FLP_DisplayList.Size = New System.Drawing.Size(404, 66)
        Me.FLP_DisplayList.TabIndex = 448
        '
        'Cbb_ChoixTri
        '
        Me.Cbb_ChoixTri.BackColor = System.Drawing.Color.DodgerBlue
        Me.Cbb_ChoixTri.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Cbb_ChoixTri.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Cbb_ChoixTri.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.Cbb_ChoixTri.FormattingEnabled = True
        Me.Cbb_ChoixTri.Location = New System.Drawing.Point(747, 71)
        Me.Cbb_ChoixTri.Name = "Cbb_ChoixTri"
        Me.Cbb_ChoixTri.Size = New System.Drawing.Size(173, 21)
        Me.Cbb_ChoixTri.TabIndex = 0
        Me.Cbb_ChoixTri.Visible = False
        '
        'Lbl_Tri
        '
        Me.Lbl_Tri.AutoSize = True
        Me.Lbl_Tri.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Lbl_Tri.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Lbl_Tri.Location = New System.Drawing.Point(678, 75)
        Me.Lbl_Tri.Name = "Lbl_Tri"
        Me.Lbl_Tri.Size = New System.Drawing.Size(63, 13)
        Me.Lbl_Tri.TabIndex = 1
        Me.Lbl_Tri.Text = "Trier par :"
        Me.Lbl_Tri.Visible = False
        '
        'Traction
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.ClientSize = New System.Drawing.Size(1163, 683)
        Me.Controls.Add(Me.Cbb_ChoixTri)
        Me.Controls.Add(Me.Lbl_Tri)
        Me.Controls.Add(Me.FLP_DisplayList)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.Cbb_ChoixFichier)
        Me.Controls.Add(Me.Panel3)
        Me.Controls.Add(Me.Chart1)
        Me.Controls.Add(Me.Panel_Trace)
        Me.Controls.Add(Me.Panel_Param_Machine)
        Me.Controls.Add(Me.Panel1_Echantillon)
        Me.Controls.Add(Me.Btn_Relecture)
        Me.Controls.Add(Me.Btn_Parametres_Aquisition)
        Me.Controls.Add(Me.Lbl_Info)
        Me.Controls.Add(Me.Stop_Button)
        Me.Controls.Add(Me.startButton)
        Me.Controls.Add(Me.Panel5)
        Me.Controls.Add(Me.Panel6)
        Me.Controls.Add(Me.Panel4)
        Me.Controls.Add(Me.Panel7)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "Traction"
        Me.Text = "- Tensile Test Exploitation"
        Me.Groupe_type_courbe.ResumeLayout(False)
        Me.Groupe_type_courbe.PerformLayout()
        CType(Me.Nud_Limite_Sup, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Nud_Limite_Inf, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NuD_Points_Lissage, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Chart1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Menu_Contextuel_Courbe.ResumeLayout(False)
        Me.Panel1_Echantillon.ResumeLayout(False)
        Me.Panel1_Echantillon.PerformLayout()
        Me.Panel_Param_Machine.ResumeLayout(False)
        Me.Panel_Param_Machine.PerformLayout()
        Me.Panel_Trace.ResumeLayout(False)
        Me.Panel_Trace.PerformLayout()
        CType(Me.NUD_Taille_Symbole, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents Panel7 As Panel
    Friend WithEvents Panel6 As Panel
    Friend WithEvents Panel4 As Panel
    Friend WithEvents Panel5 As Panel
    Friend WithEvents Btn_Relecture As Button
    Friend WithEvents ToolTip_echantillon As ToolTip
    Friend WithEvents Label3 As Label
    Friend WithEvents Label2 As Label
    Friend WithEvents ChkB_Lissage As CheckBox
    Friend WithEvents ToolTip_Machine As ToolTip
    Friend WithEvents TxtB_Gamme_Extenso As TextBox
    Friend WithEvents TxtB_Gamme_Force As TextBox
    Friend WithEvents Groupe_type_courbe As GroupBox
    Friend WithEvents RdB_Rationnelle As RadioButton
    Friend WithEvents RdB_Conventionnelle As RadioButton
    Friend WithEvents RdB_Force_deplacement As RadioButton
    Friend WithEvents Nud_Limite_Sup As NumericUpDown
    Friend WithEvents Nud_Limite_Inf As NumericUpDown
    Friend WithEvents NuD_Points_Lissage As NumericUpDown
    Friend WithEvents Btn_Parametres_Aquisition As Button
    Friend WithEvents Lbl_Gamme_Extenso As Label
    Friend WithEvents Lbl_Gamme_Force As Label
    Friend WithEvents Lbl_Info As Label
    Friend WithEvents Chart1 As DataVisualization.Charting.Chart
    Friend WithEvents Menu_Contextuel_Courbe As ContextMenuStrip
    Friend WithEvents Copy_Clipboard As ToolStripMenuItem
    Friend WithEvents Save_Image As ToolStripMenuItem
    Friend WithEvents Print As ToolStripMenuItem
    Friend WithEvents Stop_Button As Button
    Friend WithEvents startButton As Button
    Friend WithEvents Panel1_Echantillon As Panel
    Friend WithEvents TxtB_Epaisseur As TextBox
    Friend WithEvents TxtB_Largeur As TextBox
    Friend WithEvents TxtB_Longueur As TextBox
    Friend WithEvents Lbl_Epaisseur As Label
    Friend WithEvents Lbl_Largeur As Label
    Friend WithEvents Lbl_Longueur As Label
    Friend WithEvents Lbl_Fichier As Label
    Friend WithEvents Label37 As Label
    Friend WithEvents Panel_Param_Machine As Panel
    Friend WithEvents Label9 As Label
    Friend WithEvents Panel_Trace As Panel
    Friend WithEvents Label5 As Label
    Friend WithEvents NUD_Taille_Symbole As NumericUpDown
    Friend WithEvents Label6 As Label
    Friend WithEvents ComboBox_Type_courbe As ComboBox
    Friend WithEvents Label8 As Label
    Friend WithEvents ColorLabel As Label
    Friend WithEvents Button_Color As Button
    Friend WithEvents Panel3 As Panel
    Friend WithEvents ColorDialog1 As ColorDialog
    Friend WithEvents ToolTip_Courbe As ToolTip
    Friend WithEvents TxB_Titre As TextBox
    Friend WithEvents Cbb_ChoixFichier As ComboBox
    Friend WithEvents Label1 As Label
    Friend WithEvents FLP_DisplayList As FlowLayoutPanel
    Friend WithEvents Lbl_Tri As Label
    Friend WithEvents Cbb_ChoixTri As ComboBox
    Friend WithEvents ChkB_Titre As CheckBox
    Friend WithEvents ChkB_Legend As CheckBox
    Friend WithEvents ChkB_Zero As CheckBox
End Class
