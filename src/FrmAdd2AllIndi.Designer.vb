Imports System.ComponentModel
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmAdd2AllIndi
    Inherits System.Windows.Forms.Form

    'Das Formular überschreibt den Löschvorgang, um die Komponentenliste zu bereinigen.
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

    'Wird vom Windows Form-Designer benötigt.
    Private components As IContainer

    'Hinweis: Die folgende Prozedur ist für den Windows Form-Designer erforderlich.
    'Das Bearbeiten ist mit dem Windows Form-Designer möglich.  
    'Das Bearbeiten mit dem Code-Editor ist nicht möglich.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FrmAdd2AllIndi))
        Me.grpGedDatei = New System.Windows.Forms.GroupBox()
        Me.cmdEditTxtN = New System.Windows.Forms.Button()
        Me.cmdEditGed = New System.Windows.Forms.Button()
        Me.lblGedFileNew = New System.Windows.Forms.Label()
        Me.lblGedNeu = New System.Windows.Forms.Label()
        Me.txtGedDatei = New System.Windows.Forms.TextBox()
        Me.cmdGedLade = New System.Windows.Forms.Button()
        Me.StatusStrip1 = New System.Windows.Forms.StatusStrip()
        Me.tssLabel = New System.Windows.Forms.ToolStripStatusLabel()
        Me.tssLabelB = New System.Windows.Forms.ToolStripStatusLabel()
        Me.cmdStart = New System.Windows.Forms.Button()
        Me.lblCopyR = New System.Windows.Forms.Label()
        Me.cmdClose = New System.Windows.Forms.Button()
        Me.lblVersion = New System.Windows.Forms.Label()
        Me.lblExplain1 = New System.Windows.Forms.Label()
        Me.fileLade = New System.Windows.Forms.OpenFileDialog()
        Me.cmdEditLog = New System.Windows.Forms.Button()
        Me.TabMain = New System.Windows.Forms.TabControl()
        Me.tabBase = New System.Windows.Forms.TabPage()
        Me.grpTxtFiles = New System.Windows.Forms.GroupBox()
        Me.lblGed = New System.Windows.Forms.Label()
        Me.txtGedBlock = New System.Windows.Forms.TextBox()
        Me.lblIndi = New System.Windows.Forms.Label()
        Me.txtIndiBlock = New System.Windows.Forms.TextBox()
        Me.cmdGedBlockLade = New System.Windows.Forms.Button()
        Me.cmdIndiBlockLade = New System.Windows.Forms.Button()
        Me.cmdEditGedBlock = New System.Windows.Forms.Button()
        Me.cmdEditIndiBlock = New System.Windows.Forms.Button()
        Me.tabExplGen = New System.Windows.Forms.TabPage()
        Me.lblGenExpl24 = New System.Windows.Forms.Label()
        Me.cmdNeu = New System.Windows.Forms.Button()
        Me.cmdInfo = New System.Windows.Forms.Button()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.ToolTip2 = New System.Windows.Forms.ToolTip(Me.components)
        Me.cmdDiffMerge = New System.Windows.Forms.Button()
        Me.cmdWinMerge = New System.Windows.Forms.Button()
        Me.fileSave = New System.Windows.Forms.SaveFileDialog()
        Me.cmdHilfe = New System.Windows.Forms.Button()
        Me.fbdFolderDel = New System.Windows.Forms.FolderBrowserDialog()
        Me.lblTitel = New System.Windows.Forms.Label()
        Me.fbdMedienVerz = New System.Windows.Forms.FolderBrowserDialog()
        Me.grpGedDatei.SuspendLayout()
        Me.StatusStrip1.SuspendLayout()
        Me.TabMain.SuspendLayout()
        Me.tabBase.SuspendLayout()
        Me.grpTxtFiles.SuspendLayout()
        Me.tabExplGen.SuspendLayout()
        Me.SuspendLayout()
        '
        'grpGedDatei
        '
        Me.grpGedDatei.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.grpGedDatei.Controls.Add(Me.cmdEditTxtN)
        Me.grpGedDatei.Controls.Add(Me.cmdEditGed)
        Me.grpGedDatei.Controls.Add(Me.lblGedFileNew)
        Me.grpGedDatei.Controls.Add(Me.lblGedNeu)
        Me.grpGedDatei.Controls.Add(Me.txtGedDatei)
        Me.grpGedDatei.Controls.Add(Me.cmdGedLade)
        Me.grpGedDatei.ForeColor = System.Drawing.SystemColors.Highlight
        Me.grpGedDatei.Location = New System.Drawing.Point(12, 44)
        Me.grpGedDatei.Name = "grpGedDatei"
        Me.grpGedDatei.Size = New System.Drawing.Size(560, 80)
        Me.grpGedDatei.TabIndex = 11
        Me.grpGedDatei.TabStop = False
        Me.grpGedDatei.Text = "Verarbeite ged Datei"
        '
        'cmdEditTxtN
        '
        Me.cmdEditTxtN.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdEditTxtN.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdEditTxtN.Location = New System.Drawing.Point(516, 48)
        Me.cmdEditTxtN.Name = "cmdEditTxtN"
        Me.cmdEditTxtN.Size = New System.Drawing.Size(35, 24)
        Me.cmdEditTxtN.TabIndex = 9
        Me.cmdEditTxtN.Text = "Edit"
        Me.cmdEditTxtN.UseVisualStyleBackColor = True
        '
        'cmdEditGed
        '
        Me.cmdEditGed.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdEditGed.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdEditGed.Location = New System.Drawing.Point(516, 14)
        Me.cmdEditGed.Name = "cmdEditGed"
        Me.cmdEditGed.Size = New System.Drawing.Size(35, 24)
        Me.cmdEditGed.TabIndex = 8
        Me.cmdEditGed.Text = "Edit"
        Me.cmdEditGed.UseVisualStyleBackColor = True
        '
        'lblGedFileNew
        '
        Me.lblGedFileNew.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblGedFileNew.Location = New System.Drawing.Point(24, 57)
        Me.lblGedFileNew.Name = "lblGedFileNew"
        Me.lblGedFileNew.Size = New System.Drawing.Size(450, 16)
        Me.lblGedFileNew.TabIndex = 7
        Me.lblGedFileNew.Text = "..."
        '
        'lblGedNeu
        '
        Me.lblGedNeu.AutoSize = True
        Me.lblGedNeu.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblGedNeu.Location = New System.Drawing.Point(16, 40)
        Me.lblGedNeu.Name = "lblGedNeu"
        Me.lblGedNeu.Size = New System.Drawing.Size(170, 13)
        Me.lblGedNeu.TabIndex = 6
        Me.lblGedNeu.Text = "Ergebnis-Datei - gespeichert unter:"
        '
        'txtGedDatei
        '
        Me.txtGedDatei.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtGedDatei.Location = New System.Drawing.Point(12, 15)
        Me.txtGedDatei.Name = "txtGedDatei"
        Me.txtGedDatei.ReadOnly = True
        Me.txtGedDatei.Size = New System.Drawing.Size(462, 20)
        Me.txtGedDatei.TabIndex = 3
        Me.txtGedDatei.TabStop = False
        Me.txtGedDatei.WordWrap = False
        '
        'cmdGedLade
        '
        Me.cmdGedLade.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdGedLade.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.cmdGedLade.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdGedLade.Image = CType(resources.GetObject("cmdGedLade.Image"), System.Drawing.Image)
        Me.cmdGedLade.Location = New System.Drawing.Point(484, 14)
        Me.cmdGedLade.Name = "cmdGedLade"
        Me.cmdGedLade.Size = New System.Drawing.Size(23, 24)
        Me.cmdGedLade.TabIndex = 0
        '
        'StatusStrip1
        '
        Me.StatusStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tssLabel, Me.tssLabelB})
        Me.StatusStrip1.Location = New System.Drawing.Point(0, 319)
        Me.StatusStrip1.Name = "StatusStrip1"
        Me.StatusStrip1.Size = New System.Drawing.Size(614, 22)
        Me.StatusStrip1.TabIndex = 60
        Me.StatusStrip1.Text = "StatusStrip1"
        '
        'tssLabel
        '
        Me.tssLabel.Name = "tssLabel"
        Me.tssLabel.Size = New System.Drawing.Size(0, 17)
        '
        'tssLabelB
        '
        Me.tssLabelB.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Bold)
        Me.tssLabelB.Name = "tssLabelB"
        Me.tssLabelB.Size = New System.Drawing.Size(62, 17)
        Me.tssLabelB.Text = "Message1"
        Me.tssLabelB.Visible = False
        '
        'cmdStart
        '
        Me.cmdStart.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.cmdStart.Location = New System.Drawing.Point(201, 279)
        Me.cmdStart.Name = "cmdStart"
        Me.cmdStart.Size = New System.Drawing.Size(103, 24)
        Me.cmdStart.TabIndex = 55
        Me.cmdStart.Text = "&Start"
        '
        'lblCopyR
        '
        Me.lblCopyR.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.lblCopyR.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblCopyR.Location = New System.Drawing.Point(4, 304)
        Me.lblCopyR.Name = "lblCopyR"
        Me.lblCopyR.Size = New System.Drawing.Size(161, 16)
        Me.lblCopyR.TabIndex = 59
        Me.lblCopyR.Text = "©  Hans Muster,  2020-2022"
        Me.lblCopyR.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'cmdClose
        '
        Me.cmdClose.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdClose.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.cmdClose.Location = New System.Drawing.Point(509, 279)
        Me.cmdClose.Name = "cmdClose"
        Me.cmdClose.Size = New System.Drawing.Size(80, 24)
        Me.cmdClose.TabIndex = 57
        Me.cmdClose.Text = "S&chließen"
        Me.cmdClose.UseVisualStyleBackColor = True
        '
        'lblVersion
        '
        Me.lblVersion.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblVersion.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblVersion.Location = New System.Drawing.Point(475, 304)
        Me.lblVersion.Name = "lblVersion"
        Me.lblVersion.Size = New System.Drawing.Size(136, 16)
        Me.lblVersion.TabIndex = 58
        Me.lblVersion.Text = "Version:"
        Me.lblVersion.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblExplain1
        '
        Me.lblExplain1.AutoSize = True
        Me.lblExplain1.Location = New System.Drawing.Point(12, 12)
        Me.lblExplain1.Name = "lblExplain1"
        Me.lblExplain1.Size = New System.Drawing.Size(551, 26)
        Me.lblExplain1.TabIndex = 62
        Me.lblExplain1.Text = resources.GetString("lblExplain1.Text")
        '
        'cmdEditLog
        '
        Me.cmdEditLog.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdEditLog.Location = New System.Drawing.Point(410, 279)
        Me.cmdEditLog.Name = "cmdEditLog"
        Me.cmdEditLog.Size = New System.Drawing.Size(63, 24)
        Me.cmdEditLog.TabIndex = 63
        Me.cmdEditLog.Text = "&Edit Log"
        Me.cmdEditLog.UseVisualStyleBackColor = True
        '
        'TabMain
        '
        Me.TabMain.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TabMain.Controls.Add(Me.tabBase)
        Me.TabMain.Controls.Add(Me.tabExplGen)
        Me.TabMain.Location = New System.Drawing.Point(12, 30)
        Me.TabMain.Name = "TabMain"
        Me.TabMain.SelectedIndex = 0
        Me.TabMain.Size = New System.Drawing.Size(592, 240)
        Me.TabMain.TabIndex = 64
        '
        'tabBase
        '
        Me.tabBase.BackColor = System.Drawing.SystemColors.Control
        Me.tabBase.Controls.Add(Me.lblExplain1)
        Me.tabBase.Controls.Add(Me.grpTxtFiles)
        Me.tabBase.Controls.Add(Me.grpGedDatei)
        Me.tabBase.Location = New System.Drawing.Point(4, 22)
        Me.tabBase.Name = "tabBase"
        Me.tabBase.Padding = New System.Windows.Forms.Padding(3)
        Me.tabBase.Size = New System.Drawing.Size(584, 214)
        Me.tabBase.TabIndex = 0
        Me.tabBase.Text = " Basisdaten "
        '
        'grpTxtFiles
        '
        Me.grpTxtFiles.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.grpTxtFiles.Controls.Add(Me.lblGed)
        Me.grpTxtFiles.Controls.Add(Me.txtGedBlock)
        Me.grpTxtFiles.Controls.Add(Me.lblIndi)
        Me.grpTxtFiles.Controls.Add(Me.txtIndiBlock)
        Me.grpTxtFiles.Controls.Add(Me.cmdGedBlockLade)
        Me.grpTxtFiles.Controls.Add(Me.cmdIndiBlockLade)
        Me.grpTxtFiles.Controls.Add(Me.cmdEditGedBlock)
        Me.grpTxtFiles.Controls.Add(Me.cmdEditIndiBlock)
        Me.grpTxtFiles.ForeColor = System.Drawing.SystemColors.Highlight
        Me.grpTxtFiles.Location = New System.Drawing.Point(12, 125)
        Me.grpTxtFiles.Name = "grpTxtFiles"
        Me.grpTxtFiles.Size = New System.Drawing.Size(560, 80)
        Me.grpTxtFiles.TabIndex = 64
        Me.grpTxtFiles.TabStop = False
        Me.grpTxtFiles.Text = "Auswahl der Textdateien für die beiden Textblöcke"
        '
        'lblGed
        '
        Me.lblGed.AutoSize = True
        Me.lblGed.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblGed.Location = New System.Drawing.Point(9, 50)
        Me.lblGed.Name = "lblGed"
        Me.lblGed.Size = New System.Drawing.Size(61, 13)
        Me.lblGed.TabIndex = 113
        Me.lblGed.Text = " ged Block:"
        '
        'txtGedBlock
        '
        Me.txtGedBlock.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtGedBlock.Location = New System.Drawing.Point(72, 47)
        Me.txtGedBlock.Name = "txtGedBlock"
        Me.txtGedBlock.ReadOnly = True
        Me.txtGedBlock.Size = New System.Drawing.Size(402, 20)
        Me.txtGedBlock.TabIndex = 3
        Me.txtGedBlock.TabStop = False
        Me.txtGedBlock.WordWrap = False
        '
        'lblIndi
        '
        Me.lblIndi.AutoSize = True
        Me.lblIndi.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblIndi.Location = New System.Drawing.Point(9, 18)
        Me.lblIndi.Name = "lblIndi"
        Me.lblIndi.Size = New System.Drawing.Size(62, 13)
        Me.lblIndi.TabIndex = 113
        Me.lblIndi.Text = "INDI Block:"
        '
        'txtIndiBlock
        '
        Me.txtIndiBlock.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtIndiBlock.Location = New System.Drawing.Point(72, 15)
        Me.txtIndiBlock.Name = "txtIndiBlock"
        Me.txtIndiBlock.ReadOnly = True
        Me.txtIndiBlock.Size = New System.Drawing.Size(405, 20)
        Me.txtIndiBlock.TabIndex = 3
        Me.txtIndiBlock.TabStop = False
        Me.txtIndiBlock.WordWrap = False
        '
        'cmdGedBlockLade
        '
        Me.cmdGedBlockLade.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdGedBlockLade.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.cmdGedBlockLade.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdGedBlockLade.Image = CType(resources.GetObject("cmdGedBlockLade.Image"), System.Drawing.Image)
        Me.cmdGedBlockLade.Location = New System.Drawing.Point(484, 46)
        Me.cmdGedBlockLade.Name = "cmdGedBlockLade"
        Me.cmdGedBlockLade.Size = New System.Drawing.Size(23, 24)
        Me.cmdGedBlockLade.TabIndex = 0
        '
        'cmdIndiBlockLade
        '
        Me.cmdIndiBlockLade.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdIndiBlockLade.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.cmdIndiBlockLade.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdIndiBlockLade.Image = CType(resources.GetObject("cmdIndiBlockLade.Image"), System.Drawing.Image)
        Me.cmdIndiBlockLade.Location = New System.Drawing.Point(484, 14)
        Me.cmdIndiBlockLade.Name = "cmdIndiBlockLade"
        Me.cmdIndiBlockLade.Size = New System.Drawing.Size(23, 24)
        Me.cmdIndiBlockLade.TabIndex = 0
        '
        'cmdEditGedBlock
        '
        Me.cmdEditGedBlock.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdEditGedBlock.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdEditGedBlock.Location = New System.Drawing.Point(516, 46)
        Me.cmdEditGedBlock.Name = "cmdEditGedBlock"
        Me.cmdEditGedBlock.Size = New System.Drawing.Size(35, 24)
        Me.cmdEditGedBlock.TabIndex = 8
        Me.cmdEditGedBlock.Text = "Edit"
        Me.cmdEditGedBlock.UseVisualStyleBackColor = True
        '
        'cmdEditIndiBlock
        '
        Me.cmdEditIndiBlock.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdEditIndiBlock.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdEditIndiBlock.Location = New System.Drawing.Point(516, 14)
        Me.cmdEditIndiBlock.Name = "cmdEditIndiBlock"
        Me.cmdEditIndiBlock.Size = New System.Drawing.Size(35, 24)
        Me.cmdEditIndiBlock.TabIndex = 8
        Me.cmdEditIndiBlock.Text = "Edit"
        Me.cmdEditIndiBlock.UseVisualStyleBackColor = True
        '
        'tabExplGen
        '
        Me.tabExplGen.BackColor = System.Drawing.SystemColors.Control
        Me.tabExplGen.Controls.Add(Me.lblGenExpl24)
        Me.tabExplGen.Location = New System.Drawing.Point(4, 22)
        Me.tabExplGen.Name = "tabExplGen"
        Me.tabExplGen.Size = New System.Drawing.Size(584, 214)
        Me.tabExplGen.TabIndex = 4
        Me.tabExplGen.Text = " Erklärung "
        '
        'lblGenExpl24
        '
        Me.lblGenExpl24.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblGenExpl24.Location = New System.Drawing.Point(16, 16)
        Me.lblGenExpl24.Name = "lblGenExpl24"
        Me.lblGenExpl24.Size = New System.Drawing.Size(521, 36)
        Me.lblGenExpl24.TabIndex = 68
        Me.lblGenExpl24.Text = "Es erfolgt keine Prüfung der ged-Datei auf Struktur- oder Datenfehler! Hier helfen die ""GSP Analyse- und Validier-Programme""."
        '
        'cmdNeu
        '
        Me.cmdNeu.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.cmdNeu.Location = New System.Drawing.Point(73, 279)
        Me.cmdNeu.Name = "cmdNeu"
        Me.cmdNeu.Size = New System.Drawing.Size(48, 24)
        Me.cmdNeu.TabIndex = 94
        Me.cmdNeu.Text = "&Neu"
        Me.cmdNeu.UseVisualStyleBackColor = True
        '
        'cmdInfo
        '
        Me.cmdInfo.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.cmdInfo.FlatAppearance.BorderSize = 0
        Me.cmdInfo.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cmdInfo.Location = New System.Drawing.Point(132, 281)
        Me.cmdInfo.Margin = New System.Windows.Forms.Padding(0)
        Me.cmdInfo.Name = "cmdInfo"
        Me.cmdInfo.Size = New System.Drawing.Size(34, 20)
        Me.cmdInfo.TabIndex = 95
        Me.cmdInfo.Text = "Info"
        Me.cmdInfo.UseVisualStyleBackColor = True
        '
        'ToolTip1
        '
        Me.ToolTip1.AutomaticDelay = 400
        Me.ToolTip1.AutoPopDelay = 10000
        Me.ToolTip1.InitialDelay = 100
        Me.ToolTip1.ReshowDelay = 80
        '
        'ToolTip2
        '
        Me.ToolTip2.AutomaticDelay = 400
        Me.ToolTip2.AutoPopDelay = 10000
        Me.ToolTip2.InitialDelay = 100
        Me.ToolTip2.ReshowDelay = 80
        '
        'cmdDiffMerge
        '
        Me.cmdDiffMerge.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.cmdDiffMerge.Image = CType(resources.GetObject("cmdDiffMerge.Image"), System.Drawing.Image)
        Me.cmdDiffMerge.Location = New System.Drawing.Point(345, 281)
        Me.cmdDiffMerge.Name = "cmdDiffMerge"
        Me.cmdDiffMerge.Size = New System.Drawing.Size(20, 20)
        Me.cmdDiffMerge.TabIndex = 96
        Me.cmdDiffMerge.UseVisualStyleBackColor = True
        Me.cmdDiffMerge.Visible = False
        '
        'cmdWinMerge
        '
        Me.cmdWinMerge.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.cmdWinMerge.Image = CType(resources.GetObject("cmdWinMerge.Image"), System.Drawing.Image)
        Me.cmdWinMerge.Location = New System.Drawing.Point(367, 281)
        Me.cmdWinMerge.Name = "cmdWinMerge"
        Me.cmdWinMerge.Size = New System.Drawing.Size(20, 20)
        Me.cmdWinMerge.TabIndex = 97
        Me.cmdWinMerge.UseVisualStyleBackColor = True
        '
        'cmdHilfe
        '
        Me.cmdHilfe.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.cmdHilfe.Image = CType(resources.GetObject("cmdHilfe.Image"), System.Drawing.Image)
        Me.cmdHilfe.Location = New System.Drawing.Point(22, 279)
        Me.cmdHilfe.Name = "cmdHilfe"
        Me.cmdHilfe.Size = New System.Drawing.Size(28, 24)
        Me.cmdHilfe.TabIndex = 112
        Me.cmdHilfe.UseVisualStyleBackColor = True
        '
        'lblTitel
        '
        Me.lblTitel.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblTitel.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTitel.ForeColor = System.Drawing.SystemColors.Highlight
        Me.lblTitel.Location = New System.Drawing.Point(8, 6)
        Me.lblTitel.Name = "lblTitel"
        Me.lblTitel.Size = New System.Drawing.Size(600, 20)
        Me.lblTitel.TabIndex = 93
        Me.lblTitel.Text = "Zufügen Textblöcke zu INDI Datensätze + ged-Datei"
        Me.lblTitel.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'frmAdd2AllIndi
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(614, 341)
        Me.Controls.Add(Me.cmdHilfe)
        Me.Controls.Add(Me.cmdDiffMerge)
        Me.Controls.Add(Me.cmdWinMerge)
        Me.Controls.Add(Me.cmdInfo)
        Me.Controls.Add(Me.cmdNeu)
        Me.Controls.Add(Me.lblTitel)
        Me.Controls.Add(Me.TabMain)
        Me.Controls.Add(Me.cmdEditLog)
        Me.Controls.Add(Me.StatusStrip1)
        Me.Controls.Add(Me.cmdStart)
        Me.Controls.Add(Me.lblCopyR)
        Me.Controls.Add(Me.cmdClose)
        Me.Controls.Add(Me.lblVersion)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimumSize = New System.Drawing.Size(630, 380)
        Me.Name = "frmAdd2AllIndi"
        Me.Text = "GSP Special - Add2AllIndi"
        Me.grpGedDatei.ResumeLayout(False)
        Me.grpGedDatei.PerformLayout()
        Me.StatusStrip1.ResumeLayout(False)
        Me.StatusStrip1.PerformLayout()
        Me.TabMain.ResumeLayout(False)
        Me.tabBase.ResumeLayout(False)
        Me.tabBase.PerformLayout()
        Me.grpTxtFiles.ResumeLayout(False)
        Me.grpTxtFiles.PerformLayout()
        Me.tabExplGen.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents grpGedDatei As GroupBox
    Friend WithEvents cmdEditTxtN As Button
    Friend WithEvents cmdEditGed As Button
    Friend WithEvents lblGedFileNew As Label
    Friend WithEvents lblGedNeu As Label
    Friend WithEvents txtGedDatei As TextBox
    Friend WithEvents cmdGedLade As Button
    Friend WithEvents StatusStrip1 As StatusStrip
    Friend WithEvents tssLabel As ToolStripStatusLabel
    Friend WithEvents cmdStart As Button
    Friend WithEvents lblCopyR As Label
    Friend WithEvents cmdClose As Button
    Friend WithEvents lblVersion As Label
    Friend WithEvents lblExplain1 As Label
    Friend WithEvents fileLade As OpenFileDialog
    Friend WithEvents cmdEditLog As Button
    Friend WithEvents tssLabelB As ToolStripStatusLabel
    Friend WithEvents TabMain As TabControl
    Friend WithEvents tabBase As TabPage
    Friend WithEvents cmdNeu As Button
    Friend WithEvents cmdInfo As Button
    Friend WithEvents tabExplGen As TabPage
    Friend WithEvents ToolTip1 As ToolTip
    Friend WithEvents ToolTip2 As ToolTip
    Friend WithEvents cmdDiffMerge As Button
    Friend WithEvents cmdWinMerge As Button
    Friend WithEvents fileSave As SaveFileDialog
    Friend WithEvents cmdHilfe As Button
    Friend WithEvents lblGenExpl24 As Label
    Friend WithEvents fbdFolderDel As FolderBrowserDialog
    Friend WithEvents grpTxtFiles As GroupBox
    Friend WithEvents cmdEditIndiBlock As Button
    Friend WithEvents cmdIndiBlockLade As Button
    Friend WithEvents txtIndiBlock As TextBox
    Friend WithEvents lblTitel As Label
    Friend WithEvents txtGedBlock As TextBox
    Friend WithEvents cmdGedBlockLade As Button
    Friend WithEvents cmdEditGedBlock As Button
    Friend WithEvents fbdMedienVerz As FolderBrowserDialog
    Friend WithEvents lblGed As Label
    Friend WithEvents lblIndi As Label
End Class
