<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FormConfig
    Inherits System.Windows.Forms.Form

    'Form remplace la méthode Dispose pour nettoyer la liste des composants.
    <System.Diagnostics.DebuggerNonUserCode()> _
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
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.TabControl1 = New System.Windows.Forms.TabControl()
        Me.TabPage1 = New System.Windows.Forms.TabPage()
        Me.cbLangs = New System.Windows.Forms.ComboBox()
        Me.cbSoftImages = New System.Windows.Forms.ComboBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.cbSoftGestion = New System.Windows.Forms.ComboBox()
        Me.chkTopmost = New System.Windows.Forms.CheckBox()
        Me.chkAutostart = New System.Windows.Forms.CheckBox()
        Me.TabPage2 = New System.Windows.Forms.TabPage()
        Me.btAjouter = New System.Windows.Forms.Button()
        Me.btExport = New System.Windows.Forms.Button()
        Me.btImport = New System.Windows.Forms.Button()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.LabelLinkType = New System.Windows.Forms.Label()
        Me.lblChamps3 = New System.Windows.Forms.Label()
        Me.cbLinkTypes = New System.Windows.Forms.ComboBox()
        Me.lblChamps2 = New System.Windows.Forms.Label()
        Me.btAnnuler = New System.Windows.Forms.Button()
        Me.btTest = New System.Windows.Forms.Button()
        Me.txtSecu = New System.Windows.Forms.TextBox()
        Me.lblChamps = New System.Windows.Forms.Label()
        Me.btSuppr = New System.Windows.Forms.Button()
        Me.txtNaissance = New System.Windows.Forms.TextBox()
        Me.txtDossier = New System.Windows.Forms.TextBox()
        Me.txtPrenom = New System.Windows.Forms.TextBox()
        Me.btEnreg = New System.Windows.Forms.Button()
        Me.txtNom = New System.Windows.Forms.TextBox()
        Me.rdSecu = New System.Windows.Forms.RadioButton()
        Me.PictureBox1 = New System.Windows.Forms.PictureBox()
        Me.rdNaissance = New System.Windows.Forms.RadioButton()
        Me.rdDossier = New System.Windows.Forms.RadioButton()
        Me.rdPrenom = New System.Windows.Forms.RadioButton()
        Me.rdNom = New System.Windows.Forms.RadioButton()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.LabelChemin = New System.Windows.Forms.Label()
        Me.txtDirSoft = New System.Windows.Forms.TextBox()
        Me.txtNomSoft = New System.Windows.Forms.TextBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.lstUserApplications = New System.Windows.Forms.ListView()
        Me.ColumnHeader1 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.btCancel = New System.Windows.Forms.Button()
        Me.btValid = New System.Windows.Forms.Button()
        Me.OpenFileDialog1 = New System.Windows.Forms.OpenFileDialog()
        Me.SaveFileDialog1 = New System.Windows.Forms.SaveFileDialog()
        Me.TabControl1.SuspendLayout()
        Me.TabPage1.SuspendLayout()
        Me.TabPage2.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox1.SuspendLayout()
        Me.SuspendLayout()
        '
        'TabControl1
        '
        Me.TabControl1.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TabControl1.Controls.Add(Me.TabPage1)
        Me.TabControl1.Controls.Add(Me.TabPage2)
        Me.TabControl1.Location = New System.Drawing.Point(0, 21)
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.SelectedIndex = 0
        Me.TabControl1.Size = New System.Drawing.Size(711, 454)
        Me.TabControl1.TabIndex = 0
        '
        'TabPage1
        '
        Me.TabPage1.BackColor = System.Drawing.SystemColors.Control
        Me.TabPage1.Controls.Add(Me.cbLangs)
        Me.TabPage1.Controls.Add(Me.cbSoftImages)
        Me.TabPage1.Controls.Add(Me.Label4)
        Me.TabPage1.Controls.Add(Me.Label5)
        Me.TabPage1.Controls.Add(Me.Label3)
        Me.TabPage1.Controls.Add(Me.cbSoftGestion)
        Me.TabPage1.Controls.Add(Me.chkTopmost)
        Me.TabPage1.Controls.Add(Me.chkAutostart)
        Me.TabPage1.Location = New System.Drawing.Point(4, 22)
        Me.TabPage1.Name = "TabPage1"
        Me.TabPage1.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage1.Size = New System.Drawing.Size(703, 428)
        Me.TabPage1.TabIndex = 0
        Me.TabPage1.Text = "Général"
        '
        'cbLangs
        '
        Me.cbLangs.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbLangs.FormattingEnabled = True
        Me.cbLangs.Location = New System.Drawing.Point(185, 107)
        Me.cbLangs.Name = "cbLangs"
        Me.cbLangs.Size = New System.Drawing.Size(121, 21)
        Me.cbLangs.TabIndex = 6
        '
        'cbSoftImages
        '
        Me.cbSoftImages.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbSoftImages.FormattingEnabled = True
        Me.cbSoftImages.Location = New System.Drawing.Point(185, 218)
        Me.cbSoftImages.Name = "cbSoftImages"
        Me.cbSoftImages.Size = New System.Drawing.Size(207, 21)
        Me.cbSoftImages.Sorted = True
        Me.cbSoftImages.TabIndex = 5
        '
        'Label4
        '
        Me.Label4.Location = New System.Drawing.Point(22, 221)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(157, 13)
        Me.Label4.TabIndex = 4
        Me.Label4.Text = "Logiciel d'imagerie"
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Label5
        '
        Me.Label5.Location = New System.Drawing.Point(20, 110)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(159, 13)
        Me.Label5.TabIndex = 3
        Me.Label5.Text = "Langage"
        Me.Label5.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Label3
        '
        Me.Label3.Location = New System.Drawing.Point(20, 167)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(159, 13)
        Me.Label3.TabIndex = 3
        Me.Label3.Text = "Logiciel de gestion"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'cbSoftGestion
        '
        Me.cbSoftGestion.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbSoftGestion.FormattingEnabled = True
        Me.cbSoftGestion.Location = New System.Drawing.Point(185, 164)
        Me.cbSoftGestion.Name = "cbSoftGestion"
        Me.cbSoftGestion.Size = New System.Drawing.Size(207, 21)
        Me.cbSoftGestion.TabIndex = 2
        '
        'chkTopmost
        '
        Me.chkTopmost.Location = New System.Drawing.Point(29, 59)
        Me.chkTopmost.Name = "chkTopmost"
        Me.chkTopmost.Size = New System.Drawing.Size(363, 17)
        Me.chkTopmost.TabIndex = 1
        Me.chkTopmost.Text = "Fenêtre toujours au premier plan"
        Me.chkTopmost.UseVisualStyleBackColor = True
        '
        'chkAutostart
        '
        Me.chkAutostart.Location = New System.Drawing.Point(29, 36)
        Me.chkAutostart.Name = "chkAutostart"
        Me.chkAutostart.Size = New System.Drawing.Size(363, 17)
        Me.chkAutostart.TabIndex = 0
        Me.chkAutostart.Text = "Exécuter au démarrage de Windows"
        Me.chkAutostart.UseVisualStyleBackColor = True
        '
        'TabPage2
        '
        Me.TabPage2.BackColor = System.Drawing.SystemColors.Control
        Me.TabPage2.Controls.Add(Me.btAjouter)
        Me.TabPage2.Controls.Add(Me.btExport)
        Me.TabPage2.Controls.Add(Me.btImport)
        Me.TabPage2.Controls.Add(Me.GroupBox2)
        Me.TabPage2.Controls.Add(Me.GroupBox1)
        Me.TabPage2.Controls.Add(Me.lstUserApplications)
        Me.TabPage2.Location = New System.Drawing.Point(4, 22)
        Me.TabPage2.Name = "TabPage2"
        Me.TabPage2.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage2.Size = New System.Drawing.Size(703, 428)
        Me.TabPage2.TabIndex = 1
        Me.TabPage2.Text = "Applications"
        '
        'btAjouter
        '
        Me.btAjouter.Location = New System.Drawing.Point(269, 373)
        Me.btAjouter.Name = "btAjouter"
        Me.btAjouter.Size = New System.Drawing.Size(75, 23)
        Me.btAjouter.TabIndex = 5
        Me.btAjouter.Text = "Ajouter"
        Me.btAjouter.UseVisualStyleBackColor = True
        '
        'btExport
        '
        Me.btExport.Location = New System.Drawing.Point(136, 373)
        Me.btExport.Name = "btExport"
        Me.btExport.Size = New System.Drawing.Size(75, 23)
        Me.btExport.TabIndex = 9
        Me.btExport.Text = "Exporter"
        Me.btExport.UseVisualStyleBackColor = True
        '
        'btImport
        '
        Me.btImport.Location = New System.Drawing.Point(46, 373)
        Me.btImport.Name = "btImport"
        Me.btImport.Size = New System.Drawing.Size(75, 23)
        Me.btImport.TabIndex = 8
        Me.btImport.Text = "Importer"
        Me.btImport.UseVisualStyleBackColor = True
        '
        'GroupBox2
        '
        Me.GroupBox2.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.GroupBox2.Controls.Add(Me.LabelLinkType)
        Me.GroupBox2.Controls.Add(Me.lblChamps3)
        Me.GroupBox2.Controls.Add(Me.cbLinkTypes)
        Me.GroupBox2.Controls.Add(Me.lblChamps2)
        Me.GroupBox2.Controls.Add(Me.btAnnuler)
        Me.GroupBox2.Controls.Add(Me.btTest)
        Me.GroupBox2.Controls.Add(Me.txtSecu)
        Me.GroupBox2.Controls.Add(Me.lblChamps)
        Me.GroupBox2.Controls.Add(Me.btSuppr)
        Me.GroupBox2.Controls.Add(Me.txtNaissance)
        Me.GroupBox2.Controls.Add(Me.txtDossier)
        Me.GroupBox2.Controls.Add(Me.txtPrenom)
        Me.GroupBox2.Controls.Add(Me.btEnreg)
        Me.GroupBox2.Controls.Add(Me.txtNom)
        Me.GroupBox2.Controls.Add(Me.rdSecu)
        Me.GroupBox2.Controls.Add(Me.PictureBox1)
        Me.GroupBox2.Controls.Add(Me.rdNaissance)
        Me.GroupBox2.Controls.Add(Me.rdDossier)
        Me.GroupBox2.Controls.Add(Me.rdPrenom)
        Me.GroupBox2.Controls.Add(Me.rdNom)
        Me.GroupBox2.Enabled = False
        Me.GroupBox2.Location = New System.Drawing.Point(264, 110)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(433, 297)
        Me.GroupBox2.TabIndex = 4
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "Champs"
        '
        'LabelLinkType
        '
        Me.LabelLinkType.Location = New System.Drawing.Point(9, 19)
        Me.LabelLinkType.Name = "LabelLinkType"
        Me.LabelLinkType.Size = New System.Drawing.Size(147, 18)
        Me.LabelLinkType.TabIndex = 12
        Me.LabelLinkType.Text = "Lier à QuickVision par"
        Me.LabelLinkType.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblChamps3
        '
        Me.lblChamps3.Location = New System.Drawing.Point(6, 226)
        Me.lblChamps3.Name = "lblChamps3"
        Me.lblChamps3.Size = New System.Drawing.Size(413, 35)
        Me.lblChamps3.TabIndex = 9
        Me.lblChamps3.Text = "Ces champs doivent être liés et contenir des données afin de garantir le bon fonct" & _
            "ionnement d'O-link !"
        '
        'cbLinkTypes
        '
        Me.cbLinkTypes.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbLinkTypes.FormattingEnabled = True
        Me.cbLinkTypes.Location = New System.Drawing.Point(159, 18)
        Me.cbLinkTypes.Name = "cbLinkTypes"
        Me.cbLinkTypes.Size = New System.Drawing.Size(240, 21)
        Me.cbLinkTypes.TabIndex = 11
        '
        'lblChamps2
        '
        Me.lblChamps2.Location = New System.Drawing.Point(6, 195)
        Me.lblChamps2.Name = "lblChamps2"
        Me.lblChamps2.Size = New System.Drawing.Size(413, 31)
        Me.lblChamps2.TabIndex = 9
        Me.lblChamps2.Text = "(**) Pour un lien par numéro de fiche patient, ces 3 champs doivent obligatoireme" & _
            "nt être liés avec le logiciel de gestion"
        '
        'btAnnuler
        '
        Me.btAnnuler.Location = New System.Drawing.Point(324, 263)
        Me.btAnnuler.Name = "btAnnuler"
        Me.btAnnuler.Size = New System.Drawing.Size(75, 23)
        Me.btAnnuler.TabIndex = 8
        Me.btAnnuler.Text = "Annuler"
        Me.btAnnuler.UseVisualStyleBackColor = True
        '
        'btTest
        '
        Me.btTest.Enabled = False
        Me.btTest.Location = New System.Drawing.Point(339, 135)
        Me.btTest.Name = "btTest"
        Me.btTest.Size = New System.Drawing.Size(60, 23)
        Me.btTest.TabIndex = 3
        Me.btTest.Text = "Tester"
        Me.btTest.UseVisualStyleBackColor = True
        '
        'txtSecu
        '
        Me.txtSecu.Enabled = False
        Me.txtSecu.Location = New System.Drawing.Point(219, 137)
        Me.txtSecu.Name = "txtSecu"
        Me.txtSecu.ReadOnly = True
        Me.txtSecu.Size = New System.Drawing.Size(109, 20)
        Me.txtSecu.TabIndex = 2
        '
        'lblChamps
        '
        Me.lblChamps.Location = New System.Drawing.Point(6, 162)
        Me.lblChamps.Name = "lblChamps"
        Me.lblChamps.Size = New System.Drawing.Size(413, 35)
        Me.lblChamps.TabIndex = 1
        Me.lblChamps.Text = "(*) Pour un lien par données patient, ces 2 champs doivent obligatoirement être l" & _
            "iés avec le logiciel de gestion"
        '
        'btSuppr
        '
        Me.btSuppr.Enabled = False
        Me.btSuppr.Location = New System.Drawing.Point(86, 263)
        Me.btSuppr.Name = "btSuppr"
        Me.btSuppr.Size = New System.Drawing.Size(75, 23)
        Me.btSuppr.TabIndex = 7
        Me.btSuppr.Text = "Supprimer"
        Me.btSuppr.UseVisualStyleBackColor = True
        '
        'txtNaissance
        '
        Me.txtNaissance.Enabled = False
        Me.txtNaissance.Location = New System.Drawing.Point(219, 114)
        Me.txtNaissance.Name = "txtNaissance"
        Me.txtNaissance.ReadOnly = True
        Me.txtNaissance.Size = New System.Drawing.Size(109, 20)
        Me.txtNaissance.TabIndex = 2
        '
        'txtDossier
        '
        Me.txtDossier.Enabled = False
        Me.txtDossier.Location = New System.Drawing.Point(219, 91)
        Me.txtDossier.Name = "txtDossier"
        Me.txtDossier.ReadOnly = True
        Me.txtDossier.Size = New System.Drawing.Size(109, 20)
        Me.txtDossier.TabIndex = 2
        '
        'txtPrenom
        '
        Me.txtPrenom.Enabled = False
        Me.txtPrenom.Location = New System.Drawing.Point(219, 68)
        Me.txtPrenom.Name = "txtPrenom"
        Me.txtPrenom.ReadOnly = True
        Me.txtPrenom.Size = New System.Drawing.Size(109, 20)
        Me.txtPrenom.TabIndex = 2
        '
        'btEnreg
        '
        Me.btEnreg.Enabled = False
        Me.btEnreg.Location = New System.Drawing.Point(238, 263)
        Me.btEnreg.Name = "btEnreg"
        Me.btEnreg.Size = New System.Drawing.Size(75, 23)
        Me.btEnreg.TabIndex = 6
        Me.btEnreg.Text = "Valider"
        Me.btEnreg.UseVisualStyleBackColor = True
        '
        'txtNom
        '
        Me.txtNom.Enabled = False
        Me.txtNom.Location = New System.Drawing.Point(219, 45)
        Me.txtNom.Name = "txtNom"
        Me.txtNom.ReadOnly = True
        Me.txtNom.Size = New System.Drawing.Size(109, 20)
        Me.txtNom.TabIndex = 2
        '
        'rdSecu
        '
        Me.rdSecu.Location = New System.Drawing.Point(11, 138)
        Me.rdSecu.Name = "rdSecu"
        Me.rdSecu.Size = New System.Drawing.Size(202, 17)
        Me.rdSecu.TabIndex = 0
        Me.rdSecu.TabStop = True
        Me.rdSecu.Text = "N° de sécurité sociale"
        Me.rdSecu.UseVisualStyleBackColor = True
        '
        'PictureBox1
        '
        Me.PictureBox1.BackColor = System.Drawing.Color.White
        Me.PictureBox1.BackgroundImage = My.Resources.Resources.souris
        Me.PictureBox1.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.PictureBox1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.PictureBox1.Cursor = System.Windows.Forms.Cursors.Cross
        Me.PictureBox1.Enabled = False
        Me.PictureBox1.Location = New System.Drawing.Point(339, 45)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(60, 59)
        Me.PictureBox1.TabIndex = 1
        Me.PictureBox1.TabStop = False
        '
        'rdNaissance
        '
        Me.rdNaissance.Location = New System.Drawing.Point(11, 115)
        Me.rdNaissance.Name = "rdNaissance"
        Me.rdNaissance.Size = New System.Drawing.Size(202, 17)
        Me.rdNaissance.TabIndex = 0
        Me.rdNaissance.TabStop = True
        Me.rdNaissance.Text = "Date de naissance"
        Me.rdNaissance.UseVisualStyleBackColor = True
        '
        'rdDossier
        '
        Me.rdDossier.Location = New System.Drawing.Point(11, 92)
        Me.rdDossier.Name = "rdDossier"
        Me.rdDossier.Size = New System.Drawing.Size(202, 17)
        Me.rdDossier.TabIndex = 0
        Me.rdDossier.TabStop = True
        Me.rdDossier.Text = "Numéro de dossier"
        Me.rdDossier.UseVisualStyleBackColor = True
        '
        'rdPrenom
        '
        Me.rdPrenom.Location = New System.Drawing.Point(11, 69)
        Me.rdPrenom.Name = "rdPrenom"
        Me.rdPrenom.Size = New System.Drawing.Size(202, 17)
        Me.rdPrenom.TabIndex = 0
        Me.rdPrenom.TabStop = True
        Me.rdPrenom.Text = "Prénom"
        Me.rdPrenom.UseVisualStyleBackColor = True
        '
        'rdNom
        '
        Me.rdNom.Location = New System.Drawing.Point(11, 46)
        Me.rdNom.Name = "rdNom"
        Me.rdNom.Size = New System.Drawing.Size(202, 17)
        Me.rdNom.TabIndex = 0
        Me.rdNom.TabStop = True
        Me.rdNom.Text = "Nom"
        Me.rdNom.UseVisualStyleBackColor = True
        '
        'GroupBox1
        '
        Me.GroupBox1.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.GroupBox1.Controls.Add(Me.LabelChemin)
        Me.GroupBox1.Controls.Add(Me.txtDirSoft)
        Me.GroupBox1.Controls.Add(Me.txtNomSoft)
        Me.GroupBox1.Controls.Add(Me.Label1)
        Me.GroupBox1.Enabled = False
        Me.GroupBox1.Location = New System.Drawing.Point(264, 28)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(433, 76)
        Me.GroupBox1.TabIndex = 3
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Application"
        '
        'LabelChemin
        '
        Me.LabelChemin.Location = New System.Drawing.Point(24, 43)
        Me.LabelChemin.Name = "LabelChemin"
        Me.LabelChemin.Size = New System.Drawing.Size(132, 13)
        Me.LabelChemin.TabIndex = 3
        Me.LabelChemin.Text = "Chemin"
        Me.LabelChemin.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtDirSoft
        '
        Me.txtDirSoft.Enabled = False
        Me.txtDirSoft.Location = New System.Drawing.Point(159, 40)
        Me.txtDirSoft.Name = "txtDirSoft"
        Me.txtDirSoft.ReadOnly = True
        Me.txtDirSoft.Size = New System.Drawing.Size(240, 20)
        Me.txtDirSoft.TabIndex = 2
        '
        'txtNomSoft
        '
        Me.txtNomSoft.Location = New System.Drawing.Point(159, 18)
        Me.txtNomSoft.Name = "txtNomSoft"
        Me.txtNomSoft.Size = New System.Drawing.Size(160, 20)
        Me.txtNomSoft.TabIndex = 2
        '
        'Label1
        '
        Me.Label1.Location = New System.Drawing.Point(27, 21)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(126, 13)
        Me.Label1.TabIndex = 1
        Me.Label1.Text = "Nom"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lstUserApplications
        '
        Me.lstUserApplications.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ColumnHeader1})
        Me.lstUserApplications.FullRowSelect = True
        Me.lstUserApplications.HeaderStyle = System.Windows.Forms.ColumnHeaderStyle.Nonclickable
        Me.lstUserApplications.HideSelection = False
        Me.lstUserApplications.Location = New System.Drawing.Point(8, 28)
        Me.lstUserApplications.MultiSelect = False
        Me.lstUserApplications.Name = "lstUserApplications"
        Me.lstUserApplications.ShowGroups = False
        Me.lstUserApplications.Size = New System.Drawing.Size(250, 339)
        Me.lstUserApplications.Sorting = System.Windows.Forms.SortOrder.Ascending
        Me.lstUserApplications.TabIndex = 0
        Me.lstUserApplications.UseCompatibleStateImageBehavior = False
        Me.lstUserApplications.View = System.Windows.Forms.View.Details
        '
        'ColumnHeader1
        '
        Me.ColumnHeader1.Text = "Applications"
        Me.ColumnHeader1.Width = 212
        '
        'btCancel
        '
        Me.btCancel.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.btCancel.Location = New System.Drawing.Point(592, 490)
        Me.btCancel.Name = "btCancel"
        Me.btCancel.Size = New System.Drawing.Size(111, 23)
        Me.btCancel.TabIndex = 1
        Me.btCancel.Text = "Annuler"
        Me.btCancel.UseVisualStyleBackColor = True
        '
        'btValid
        '
        Me.btValid.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btValid.Location = New System.Drawing.Point(466, 490)
        Me.btValid.Name = "btValid"
        Me.btValid.Size = New System.Drawing.Size(111, 23)
        Me.btValid.TabIndex = 1
        Me.btValid.Text = "Ok"
        Me.btValid.UseVisualStyleBackColor = True
        '
        'OpenFileDialog1
        '
        Me.OpenFileDialog1.FileName = "OpenFileDialog1"
        '
        'FormConfig
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(712, 525)
        Me.Controls.Add(Me.btValid)
        Me.Controls.Add(Me.btCancel)
        Me.Controls.Add(Me.TabControl1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "FormConfig"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Configuration"
        Me.TabControl1.ResumeLayout(False)
        Me.TabPage1.ResumeLayout(False)
        Me.TabPage2.ResumeLayout(False)
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents TabControl1 As System.Windows.Forms.TabControl
    Friend WithEvents TabPage1 As System.Windows.Forms.TabPage
    Friend WithEvents TabPage2 As System.Windows.Forms.TabPage
    Friend WithEvents lstUserApplications As System.Windows.Forms.ListView
    Friend WithEvents chkTopmost As System.Windows.Forms.CheckBox
    Friend WithEvents chkAutostart As System.Windows.Forms.CheckBox
    Friend WithEvents btCancel As System.Windows.Forms.Button
    Friend WithEvents btValid As System.Windows.Forms.Button
    Friend WithEvents txtNomSoft As System.Windows.Forms.TextBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents rdNaissance As System.Windows.Forms.RadioButton
    Friend WithEvents rdDossier As System.Windows.Forms.RadioButton
    Friend WithEvents rdPrenom As System.Windows.Forms.RadioButton
    Friend WithEvents rdNom As System.Windows.Forms.RadioButton
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    Friend WithEvents txtNom As System.Windows.Forms.TextBox
    Friend WithEvents txtNaissance As System.Windows.Forms.TextBox
    Friend WithEvents txtDossier As System.Windows.Forms.TextBox
    Friend WithEvents txtPrenom As System.Windows.Forms.TextBox
    Friend WithEvents txtDirSoft As System.Windows.Forms.TextBox
    Friend WithEvents btTest As System.Windows.Forms.Button
    Friend WithEvents btAjouter As System.Windows.Forms.Button
    Friend WithEvents btSuppr As System.Windows.Forms.Button
    Friend WithEvents btEnreg As System.Windows.Forms.Button
    Friend WithEvents txtSecu As System.Windows.Forms.TextBox
    Friend WithEvents rdSecu As System.Windows.Forms.RadioButton
    Friend WithEvents ColumnHeader1 As System.Windows.Forms.ColumnHeader
    Friend WithEvents cbSoftImages As System.Windows.Forms.ComboBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents cbSoftGestion As System.Windows.Forms.ComboBox
    Friend WithEvents btImport As System.Windows.Forms.Button
    Friend WithEvents cbLangs As System.Windows.Forms.ComboBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents btExport As System.Windows.Forms.Button
    Friend WithEvents OpenFileDialog1 As System.Windows.Forms.OpenFileDialog
    Friend WithEvents SaveFileDialog1 As System.Windows.Forms.SaveFileDialog
    Friend WithEvents lblChamps As System.Windows.Forms.Label
    Friend WithEvents btAnnuler As System.Windows.Forms.Button
    Friend WithEvents lblChamps3 As System.Windows.Forms.Label
    Friend WithEvents lblChamps2 As System.Windows.Forms.Label
    Friend WithEvents LabelLinkType As System.Windows.Forms.Label
    Friend WithEvents cbLinkTypes As System.Windows.Forms.ComboBox
    Friend WithEvents LabelChemin As System.Windows.Forms.Label
End Class
