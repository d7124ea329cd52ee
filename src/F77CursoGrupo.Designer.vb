<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class f77CursoGrupo
    Inherits VBLibrary.VB6Form

    <System.Diagnostics.DebuggerNonUserCode()> _
    Public Sub New()
        MyBase.New()
        InitializeComponents()
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub InitializeComponents()
        MyBase.ObjectIsInitializing = True
        InitializeComponent()
        MyBase.ObjectIsInitializing = False
    End Sub

    'Desenvolvedor Visual Basic substituiu o método Dispose para limpar a lista de componentes.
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

    'Exigido pelo Desenvolvedor Visual Basic
    Private components As System.ComponentModel.IContainer

    'OBSERVAÇÃO: O procedimento a seguir é exigido pelo Desenvolvedor Visual Basic
    'Pode ser modificado usando o Desenvolvedor Visual Basic.  
    'Não o modifique usando o editor de códigos.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(f77CursoGrupo))
        Me.cmdVcCursos = New VBLibrary.VB6CommandButton()
        Me.frEdicao = New VBLibrary.VB6Frame()
        Me.txDenomCursoGrupo = New VBLibrary.VB6TextBox()
        Me.txCodCursoGrupo = New VBLibrary.VB6TextBox()
        Me.Label6 = New VBLibrary.VB6Label()
        Me.Label7 = New VBLibrary.VB6Label()
        Me.Picture1 = New VBLibrary.VB6PictureBox()
        Me.lblTit = New VBLibrary.VB6Label()
        Me.lblTitDesc = New VBLibrary.VB6Label()
        Me.CRTBAR1 = New CRToolBar80.CRTBAR()
        Me.grArea = New VBLibrary.VB6MSFlexGrid()
        Me.frEdicao.SuspendLayout()
        CType(Me.Picture1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Picture1.SuspendLayout()
        CType(Me.CRTBAR1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.grArea, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'cmdVcCursos
        '
        Me.cmdVcCursos.BackColor = System.Drawing.SystemColors.Control
        Me.cmdVcCursos.Enabled = False
        Me.cmdVcCursos.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdVcCursos.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdVcCursos.HelpContextID = 805100
        Me.cmdVcCursos.Location = New System.Drawing.Point(388, 456)
        Me.cmdVcCursos.Name = "cmdVcCursos"
        Me.cmdVcCursos.Size = New System.Drawing.Size(154, 22)
        Me.cmdVcCursos.TabIndex = 10
        Me.cmdVcCursos.Text = "Vinculação Cursos"
        Me.cmdVcCursos.UseVisualStyleBackColor = False
        '
        'frEdicao
        '
        Me.frEdicao.BackColor = System.Drawing.SystemColors.Control
        Me.frEdicao.Controls.Add(Me.txDenomCursoGrupo)
        Me.frEdicao.Controls.Add(Me.txCodCursoGrupo)
        Me.frEdicao.Controls.Add(Me.Label6)
        Me.frEdicao.Controls.Add(Me.Label7)
        Me.frEdicao.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.frEdicao.ForeColor = System.Drawing.SystemColors.ControlText
        Me.frEdicao.Location = New System.Drawing.Point(72, 224)
        Me.frEdicao.Name = "frEdicao"
        Me.frEdicao.Size = New System.Drawing.Size(425, 81)
        Me.frEdicao.TabIndex = 5
        Me.frEdicao.TabStop = False
        Me.frEdicao.Text = "<>"
        Me.frEdicao.Visible = False
        '
        'txDenomCursoGrupo
        '
        Me.txDenomCursoGrupo.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txDenomCursoGrupo.Location = New System.Drawing.Point(120, 48)
        Me.txDenomCursoGrupo.MaxLength = 60
        Me.txDenomCursoGrupo.Name = "txDenomCursoGrupo"
        Me.txDenomCursoGrupo.Size = New System.Drawing.Size(265, 20)
        Me.txDenomCursoGrupo.TabIndex = 7
        '
        'txCodCursoGrupo
        '
        Me.txCodCursoGrupo.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txCodCursoGrupo.Location = New System.Drawing.Point(120, 20)
        Me.txCodCursoGrupo.MaxLength = 8
        Me.txCodCursoGrupo.Name = "txCodCursoGrupo"
        Me.txCodCursoGrupo.Size = New System.Drawing.Size(147, 20)
        Me.txCodCursoGrupo.TabIndex = 6
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.BackColor = System.Drawing.SystemColors.Control
        Me.Label6.BackStyle = VBLibrary.VB6BackStyleConstants.vbTransparent
        Me.Label6.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label6.Location = New System.Drawing.Point(30, 23)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(87, 13)
        Me.Label6.TabIndex = 9
        Me.Label6.Text = "Código de Grupo"
        Me.Label6.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.BackColor = System.Drawing.SystemColors.Control
        Me.Label7.BackStyle = VBLibrary.VB6BackStyleConstants.vbTransparent
        Me.Label7.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label7.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label7.Location = New System.Drawing.Point(44, 51)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(73, 13)
        Me.Label7.TabIndex = 8
        Me.Label7.Text = "Denominação"
        Me.Label7.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Picture1
        '
        Me.Picture1.BackColor = System.Drawing.SystemColors.Window
        Me.Picture1.BorderStyle = VBLibrary.VB6BorderStyleConstants.vbFixedSingle
        Me.Picture1.Controls.Add(Me.lblTit)
        Me.Picture1.Controls.Add(Me.lblTitDesc)
        Me.Picture1.Dock = System.Windows.Forms.DockStyle.Top
        Me.Picture1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Picture1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Picture1.Location = New System.Drawing.Point(0, 0)
        Me.Picture1.Name = "Picture1"
        Me.Picture1.Size = New System.Drawing.Size(547, 49)
        Me.Picture1.TabIndex = 1
        '
        'lblTit
        '
        Me.lblTit.AutoSize = True
        Me.lblTit.BackColor = System.Drawing.SystemColors.Control
        Me.lblTit.BackStyle = VBLibrary.VB6BackStyleConstants.vbTransparent
        Me.lblTit.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTit.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblTit.Location = New System.Drawing.Point(8, 4)
        Me.lblTit.Name = "lblTit"
        Me.lblTit.Size = New System.Drawing.Size(179, 13)
        Me.lblTit.TabIndex = 3
        Me.lblTit.Text = "Cadastro de Grupos de Cursos"
        '
        'lblTitDesc
        '
        Me.lblTitDesc.AutoSize = True
        Me.lblTitDesc.BackColor = System.Drawing.SystemColors.Control
        Me.lblTitDesc.BackStyle = VBLibrary.VB6BackStyleConstants.vbTransparent
        Me.lblTitDesc.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTitDesc.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblTitDesc.Location = New System.Drawing.Point(32, 24)
        Me.lblTitDesc.Name = "lblTitDesc"
        Me.lblTitDesc.Size = New System.Drawing.Size(177, 13)
        Me.lblTitDesc.TabIndex = 2
        Me.lblTitDesc.Text = "Manutenção dos Grupos de Cursos."
        '
        'CRTBAR1
        '
        Me.CRTBAR1.Align = VBLibrary.VBRUN.AlignConstants.vbAlignTop
        Me.CRTBAR1.BackColor = System.Drawing.SystemColors.Control
        Me.CRTBAR1.Dock = System.Windows.Forms.DockStyle.Top
        Me.CRTBAR1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CRTBAR1.Location = New System.Drawing.Point(0, 49)
        Me.CRTBAR1.Name = "CRTBAR1"
        Me.CRTBAR1.Size = New System.Drawing.Size(547, 39)
        Me.CRTBAR1.TabIndex = 0
        '
        'grArea
        '
        Me.grArea.AllowBigSelection = False
        Me.grArea.AllowUserResizing = VBLibrary.MSFlexGridLib.AllowUserResizeSettings.flexResizeColumns
        Me.grArea.Appearance = VBLibrary.MSFlexGridLib.AppearanceSettings.flexFlat
        Me.grArea.BackColorBkg = System.Drawing.Color.Empty
        Me.grArea.BackColorFixed = System.Drawing.Color.Empty
        Me.grArea.BackColorSel = System.Drawing.Color.Empty
        Me.grArea.BorderStyle = VBLibrary.MSFlexGridLib.BorderStyleSettings.flexBorderNone
        Me.grArea.FixedCols = 0
        Me.grArea.FocusRect = VBLibrary.MSFlexGridLib.FocusRectSettings.flexFocusNone
        Me.grArea.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.grArea.ForeColorFixed = System.Drawing.Color.Empty
        Me.grArea.ForeColorSel = System.Drawing.Color.Red
        Me.grArea.FormatString = Nothing
        Me.grArea.GridColor = System.Drawing.Color.Empty
        Me.grArea.GridColorFixed = System.Drawing.Color.Empty
        Me.grArea.GridLines = VBLibrary.MSFlexGridLib.GridLineSettings.flexGridNone
        Me.grArea.GridLinesFixed = VBLibrary.MSFlexGridLib.GridLineSettings.flexGridNone
        Me.grArea.GridLineWidth = CType(0, Short)
        Me.grArea.HighLight = VBLibrary.MSFlexGridLib.HighLightSettings.flexHighlightNever
        Me.grArea.Location = New System.Drawing.Point(8, 96)
        Me.grArea.Name = "grArea"
        Me.grArea.Redraw = False
        Me.grArea.SelectionMode = VBLibrary.MSFlexGridLib.SelectionModeSettings.flexSelectionByRow
        Me.grArea.Size = New System.Drawing.Size(533, 350)
        Me.grArea.TabIndex = 4
        '
        'f77CursoGrupo
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.AutoSize = True
        Me.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.BorderStyle = VBLibrary.VBRUN.FormBorderStyleConstants.vbFixedSingle
        Me.ClientSize = New System.Drawing.Size(547, 486)
        Me.Controls.Add(Me.CRTBAR1)
        Me.Controls.Add(Me.Picture1)
        Me.Controls.Add(Me.cmdVcCursos)
        Me.Controls.Add(Me.frEdicao)
        Me.Controls.Add(Me.grArea)
        Me.HelpContextID = 10104000
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Location = New System.Drawing.Point(54, 73)
        Me.MaxButton = False
        Me.Name = "f77CursoGrupo"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.Tag = "1104000"
        Me.Text = "Grupos de Cursos"
        Me.frEdicao.ResumeLayout(False)
        Me.frEdicao.PerformLayout()
        CType(Me.Picture1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Picture1.ResumeLayout(False)
        Me.Picture1.PerformLayout()
        CType(Me.CRTBAR1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.grArea, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Public WithEvents cmdVcCursos As VBLibrary.VB6CommandButton
    Public WithEvents frEdicao As VBLibrary.VB6Frame
    Public WithEvents txDenomCursoGrupo As VBLibrary.VB6TextBox
    Public WithEvents txCodCursoGrupo As VBLibrary.VB6TextBox
    Public WithEvents Label6 As VBLibrary.VB6Label
    Public WithEvents Label7 As VBLibrary.VB6Label
    Public WithEvents Picture1 As VBLibrary.VB6PictureBox
    Public WithEvents lblTit As VBLibrary.VB6Label
    Public WithEvents lblTitDesc As VBLibrary.VB6Label
    Public WithEvents CRTBAR1 As CRToolBar80.CRTBAR
    Public WithEvents grArea As VBLibrary.VB6MSFlexGrid
End Class
