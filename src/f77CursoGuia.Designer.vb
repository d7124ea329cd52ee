<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Friend Class f77CursoGuia
    Inherits VBLibrary.VB6Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()>
    Protected Overrides Sub Dispose(disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub
    'Required by the Visual Basic Form Designer
    Private components As System.ComponentModel.IContainer
    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(f77CursoGuia))
        Me.chkDesabilitado = New VBLibrary.VB6CheckBox()
        Me.cmdPList_001 = New VBLibrary.VB6CommandButton()
        Me.txCodCursoGrupo = New VBLibrary.VB6TextBox()
        Me.cmdGrupoCursos = New VBLibrary.VB6CommandButton()
        Me.Picture1 = New VBLibrary.VB6PictureBox()
        Me.LabelTit = New VBLibrary.VB6Label()
        Me.LabelTitDesc = New VBLibrary.VB6Label()
        Me.List1 = New VBLibrary.VB6ListBox()
        Me.frPesq = New VBLibrary.VB6Frame()
        Me.optBusca_001 = New VBLibrary.VB6OptionButton()
        Me.optBusca_000 = New VBLibrary.VB6OptionButton()
        Me.cmdPesquisa = New VBLibrary.VB6CommandButton()
        Me.txArgum = New VBLibrary.VB6TextBox()
        Me.Label1 = New VBLibrary.VB6Label()
        Me.Frame1 = New VBLibrary.VB6Frame()
        Me.optOrdem_001 = New VBLibrary.VB6OptionButton()
        Me.optOrdem_000 = New VBLibrary.VB6OptionButton()
        Me.CRTBAR1 = New CRToolBar80.CRTBAR()
        Me.PL1 = New CRPLst80.PL()
        Me.lblCursoCargo = New VBLibrary.VB6Label()
        Me.Label32 = New VBLibrary.VB6Label()
        Me.lblCurso = New VBLibrary.VB6Label()
        CType(Me.Picture1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Picture1.SuspendLayout()
        Me.frPesq.SuspendLayout()
        Me.Frame1.SuspendLayout()
        CType(Me.CRTBAR1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PL1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'chkDesabilitado
        '
        Me.chkDesabilitado.BackColor = System.Drawing.SystemColors.Control
        Me.chkDesabilitado.Checked = True
        Me.chkDesabilitado.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkDesabilitado.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkDesabilitado.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkDesabilitado.Location = New System.Drawing.Point(510, 328)
        Me.chkDesabilitado.Margin = New System.Windows.Forms.Padding(4)
        Me.chkDesabilitado.Name = "chkDesabilitado"
        Me.chkDesabilitado.Size = New System.Drawing.Size(278, 26)
        Me.chkDesabilitado.TabIndex = 20
        Me.chkDesabilitado.Text = "Exibe somente Cursos ativos"
        Me.chkDesabilitado.UseVisualStyleBackColor = False
        '
        'cmdPList_001
        '
        Me.cmdPList_001.BackColor = System.Drawing.SystemColors.Control
        Me.cmdPList_001.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdPList_001.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdPList_001.Location = New System.Drawing.Point(243, 106)
        Me.cmdPList_001.Margin = New System.Windows.Forms.Padding(4)
        Me.cmdPList_001.Name = "cmdPList_001"
        Me.cmdPList_001.Picture = CType(resources.GetObject("cmdPList_001.Picture"), System.Drawing.Image)
        Me.cmdPList_001.Size = New System.Drawing.Size(24, 22)
        Me.cmdPList_001.TabIndex = 17
        Me.cmdPList_001.Text = "..."
        Me.cmdPList_001.UseVisualStyleBackColor = False
        '
        'txCodCursoGrupo
        '
        Me.txCodCursoGrupo.Enabled = False
        Me.txCodCursoGrupo.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txCodCursoGrupo.Location = New System.Drawing.Point(97, 107)
        Me.txCodCursoGrupo.Margin = New System.Windows.Forms.Padding(4)
        Me.txCodCursoGrupo.Name = "txCodCursoGrupo"
        Me.txCodCursoGrupo.Size = New System.Drawing.Size(138, 20)
        Me.txCodCursoGrupo.TabIndex = 16
        '
        'cmdGrupoCursos
        '
        Me.cmdGrupoCursos.BackColor = System.Drawing.SystemColors.Control
        Me.cmdGrupoCursos.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdGrupoCursos.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdGrupoCursos.HelpContextID = 805100
        Me.cmdGrupoCursos.Location = New System.Drawing.Point(536, 362)
        Me.cmdGrupoCursos.Margin = New System.Windows.Forms.Padding(4)
        Me.cmdGrupoCursos.Name = "cmdGrupoCursos"
        Me.cmdGrupoCursos.Size = New System.Drawing.Size(132, 26)
        Me.cmdGrupoCursos.TabIndex = 15
        Me.cmdGrupoCursos.Text = "Grupos de Cursos"
        Me.ToolTip1.SetToolTip(Me.cmdGrupoCursos, "Cadastro de apoio utilizado pelo módulo de Saúde Ocupacional para montagem de gráf" &
        "icos e estatísticas.")
        Me.cmdGrupoCursos.UseVisualStyleBackColor = False
        '
        'Picture1
        '
        Me.Picture1.BackColor = System.Drawing.Color.White
        Me.Picture1.BorderStyle = VBLibrary.VB6BorderStyleConstants.vbFixedSingle
        Me.Picture1.Controls.Add(Me.LabelTit)
        Me.Picture1.Controls.Add(Me.LabelTitDesc)
        Me.Picture1.Dock = System.Windows.Forms.DockStyle.Top
        Me.Picture1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Picture1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Picture1.Location = New System.Drawing.Point(0, 0)
        Me.Picture1.Margin = New System.Windows.Forms.Padding(4)
        Me.Picture1.Name = "Picture1"
        Me.Picture1.Size = New System.Drawing.Size(721, 66)
        Me.Picture1.TabIndex = 11
        '
        'LabelTit
        '
        Me.LabelTit.AutoSize = True
        Me.LabelTit.BackColor = System.Drawing.SystemColors.Control
        Me.LabelTit.BackStyle = VBLibrary.VB6BackStyleConstants.vbTransparent
        Me.LabelTit.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelTit.ForeColor = System.Drawing.SystemColors.ControlText
        Me.LabelTit.Location = New System.Drawing.Point(18, 6)
        Me.LabelTit.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.LabelTit.Name = "LabelTit"
        Me.LabelTit.Size = New System.Drawing.Size(117, 13)
        Me.LabelTit.TabIndex = 13
        Me.LabelTit.Text = "Cadastro de Cursos"
        '
        'LabelTitDesc
        '
        Me.LabelTitDesc.AutoSize = True
        Me.LabelTitDesc.BackColor = System.Drawing.SystemColors.Control
        Me.LabelTitDesc.BackStyle = VBLibrary.VB6BackStyleConstants.vbTransparent
        Me.LabelTitDesc.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelTitDesc.ForeColor = System.Drawing.SystemColors.ControlText
        Me.LabelTitDesc.Location = New System.Drawing.Point(42, 36)
        Me.LabelTitDesc.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.LabelTitDesc.Name = "LabelTitDesc"
        Me.LabelTitDesc.Size = New System.Drawing.Size(348, 13)
        Me.LabelTitDesc.TabIndex = 12
        Me.LabelTitDesc.Text = "Cadastro de Cursos de Treinamento que podem ter Eventos agendados."
        '
        'List1
        '
        Me.List1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.List1.Location = New System.Drawing.Point(6, 131)
        Me.List1.Margin = New System.Windows.Forms.Padding(4)
        Me.List1.Name = "List1"
        Me.List1.Size = New System.Drawing.Size(487, 329)
        Me.List1.TabIndex = 10
        '
        'frPesq
        '
        Me.frPesq.BackColor = System.Drawing.SystemColors.Control
        Me.frPesq.Controls.Add(Me.optBusca_001)
        Me.frPesq.Controls.Add(Me.optBusca_000)
        Me.frPesq.Controls.Add(Me.cmdPesquisa)
        Me.frPesq.Controls.Add(Me.txArgum)
        Me.frPesq.Controls.Add(Me.Label1)
        Me.frPesq.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.frPesq.ForeColor = System.Drawing.SystemColors.ControlText
        Me.frPesq.Location = New System.Drawing.Point(501, 131)
        Me.frPesq.Margin = New System.Windows.Forms.Padding(4)
        Me.frPesq.Name = "frPesq"
        Me.frPesq.Padding = New System.Windows.Forms.Padding(4)
        Me.frPesq.Size = New System.Drawing.Size(210, 142)
        Me.frPesq.TabIndex = 4
        Me.frPesq.TabStop = False
        Me.frPesq.Text = "Modo de Busca"
        '
        'optBusca_001
        '
        Me.optBusca_001.BackColor = System.Drawing.SystemColors.Control
        Me.optBusca_001.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.optBusca_001.ForeColor = System.Drawing.SystemColors.ControlText
        Me.optBusca_001.Location = New System.Drawing.Point(12, 41)
        Me.optBusca_001.Margin = New System.Windows.Forms.Padding(4)
        Me.optBusca_001.Name = "optBusca_001"
        Me.optBusca_001.Size = New System.Drawing.Size(187, 15)
        Me.optBusca_001.TabIndex = 9
        Me.optBusca_001.TabStop = True
        Me.optBusca_001.Text = "Pelo título"
        Me.optBusca_001.UseVisualStyleBackColor = False
        '
        'optBusca_000
        '
        Me.optBusca_000.BackColor = System.Drawing.SystemColors.Control
        Me.optBusca_000.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.optBusca_000.ForeColor = System.Drawing.SystemColors.ControlText
        Me.optBusca_000.Location = New System.Drawing.Point(12, 20)
        Me.optBusca_000.Margin = New System.Windows.Forms.Padding(4)
        Me.optBusca_000.Name = "optBusca_000"
        Me.optBusca_000.Size = New System.Drawing.Size(141, 15)
        Me.optBusca_000.TabIndex = 8
        Me.optBusca_000.TabStop = True
        Me.optBusca_000.Text = "&Total"
        Me.optBusca_000.UseVisualStyleBackColor = False
        '
        'cmdPesquisa
        '
        Me.cmdPesquisa.BackColor = System.Drawing.SystemColors.Control
        Me.cmdPesquisa.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdPesquisa.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdPesquisa.Location = New System.Drawing.Point(137, 110)
        Me.cmdPesquisa.Margin = New System.Windows.Forms.Padding(4)
        Me.cmdPesquisa.Name = "cmdPesquisa"
        Me.cmdPesquisa.Size = New System.Drawing.Size(63, 23)
        Me.cmdPesquisa.TabIndex = 7
        Me.cmdPesquisa.Text = "&Busca"
        Me.cmdPesquisa.UseVisualStyleBackColor = False
        '
        'txArgum
        '
        Me.txArgum.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txArgum.Location = New System.Drawing.Point(12, 82)
        Me.txArgum.Margin = New System.Windows.Forms.Padding(4)
        Me.txArgum.Name = "txArgum"
        Me.txArgum.Size = New System.Drawing.Size(187, 20)
        Me.txArgum.TabIndex = 6
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.BackColor = System.Drawing.SystemColors.Control
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label1.Location = New System.Drawing.Point(9, 63)
        Me.Label1.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(58, 13)
        Me.Label1.TabIndex = 5
        Me.Label1.Text = "Argumento"
        '
        'Frame1
        '
        Me.Frame1.BackColor = System.Drawing.SystemColors.Control
        Me.Frame1.Controls.Add(Me.optOrdem_001)
        Me.Frame1.Controls.Add(Me.optOrdem_000)
        Me.Frame1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Frame1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Frame1.Location = New System.Drawing.Point(501, 281)
        Me.Frame1.Margin = New System.Windows.Forms.Padding(4)
        Me.Frame1.Name = "Frame1"
        Me.Frame1.Padding = New System.Windows.Forms.Padding(4)
        Me.Frame1.Size = New System.Drawing.Size(210, 39)
        Me.Frame1.TabIndex = 0
        Me.Frame1.TabStop = False
        Me.Frame1.Text = "Ordem"
        '
        'optOrdem_001
        '
        Me.optOrdem_001.BackColor = System.Drawing.SystemColors.Control
        Me.optOrdem_001.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.optOrdem_001.ForeColor = System.Drawing.SystemColors.ControlText
        Me.optOrdem_001.Location = New System.Drawing.Point(122, 17)
        Me.optOrdem_001.Margin = New System.Windows.Forms.Padding(4)
        Me.optOrdem_001.Name = "optOrdem_001"
        Me.optOrdem_001.Size = New System.Drawing.Size(86, 15)
        Me.optOrdem_001.TabIndex = 2
        Me.optOrdem_001.TabStop = True
        Me.optOrdem_001.Text = "Título"
        Me.optOrdem_001.UseVisualStyleBackColor = False
        '
        'optOrdem_000
        '
        Me.optOrdem_000.BackColor = System.Drawing.SystemColors.Control
        Me.optOrdem_000.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.optOrdem_000.ForeColor = System.Drawing.SystemColors.ControlText
        Me.optOrdem_000.Location = New System.Drawing.Point(15, 17)
        Me.optOrdem_000.Margin = New System.Windows.Forms.Padding(4)
        Me.optOrdem_000.Name = "optOrdem_000"
        Me.optOrdem_000.Size = New System.Drawing.Size(92, 15)
        Me.optOrdem_000.TabIndex = 1
        Me.optOrdem_000.TabStop = True
        Me.optOrdem_000.Text = "Código"
        Me.optOrdem_000.UseVisualStyleBackColor = False
        '
        'CRTBAR1
        '
        Me.CRTBAR1.Align = VBLibrary.VBRUN.AlignConstants.vbAlignTop
        Me.CRTBAR1.AutoRedraw = True
        Me.CRTBAR1.BackColor = System.Drawing.SystemColors.Control
        Me.CRTBAR1.Dock = System.Windows.Forms.DockStyle.Top
        Me.CRTBAR1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CRTBAR1.Location = New System.Drawing.Point(0, 66)
        Me.CRTBAR1.Margin = New System.Windows.Forms.Padding(4)
        Me.CRTBAR1.Name = "CRTBAR1"
        Me.CRTBAR1.Size = New System.Drawing.Size(721, 39)
        Me.CRTBAR1.TabIndex = 14
        '
        'PL1
        '
        Me.PL1.AutoRedraw = True
        Me.PL1.BackColor = System.Drawing.SystemColors.Control
        Me.PL1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.PL1.InvisibleAtRuntime = True
        Me.PL1.KeyPreview = True
        Me.PL1.Location = New System.Drawing.Point(586, 396)
        Me.PL1.Margin = New System.Windows.Forms.Padding(4)
        Me.PL1.Name = "PL1"
        Me.PL1.Size = New System.Drawing.Size(22, 22)
        Me.PL1.TabIndex = 21
        '
        'lblCursoCargo
        '
        Me.lblCursoCargo.BackColor = System.Drawing.Color.White
        Me.lblCursoCargo.BorderStyle = VBLibrary.VB6BorderStyleConstants.vbFixedSingle
        Me.lblCursoCargo.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblCursoCargo.ForeColor = System.Drawing.SystemColors.WindowText
        Me.lblCursoCargo.Location = New System.Drawing.Point(273, 107)
        Me.lblCursoCargo.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblCursoCargo.Name = "lblCursoCargo"
        Me.lblCursoCargo.Size = New System.Drawing.Size(436, 19)
        Me.lblCursoCargo.TabIndex = 19
        Me.lblCursoCargo.Text = "Curso"
        '
        'Label32
        '
        Me.Label32.AutoSize = True
        Me.Label32.BackColor = System.Drawing.SystemColors.Control
        Me.Label32.BackStyle = VBLibrary.VB6BackStyleConstants.vbTransparent
        Me.Label32.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label32.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label32.Location = New System.Drawing.Point(3, 109)
        Me.Label32.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label32.Name = "Label32"
        Me.Label32.Size = New System.Drawing.Size(86, 13)
        Me.Label32.TabIndex = 18
        Me.Label32.Text = "Grupo de Cursos"
        '
        'lblCurso
        '
        Me.lblCurso.BackColor = System.Drawing.SystemColors.Control
        Me.lblCurso.BorderStyle = VBLibrary.VB6BorderStyleConstants.vbFixedSingle
        Me.lblCurso.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblCurso.ForeColor = System.Drawing.Color.Blue
        Me.lblCurso.Location = New System.Drawing.Point(6, 464)
        Me.lblCurso.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblCurso.Name = "lblCurso"
        Me.lblCurso.Size = New System.Drawing.Size(487, 16)
        Me.lblCurso.TabIndex = 3
        '
        'f77CursoGuia
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.AutoSize = True
        Me.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.BorderStyle = VBLibrary.VBRUN.FormBorderStyleConstants.vbFixedSingle
        Me.ClientSize = New System.Drawing.Size(721, 486)
        Me.Controls.Add(Me.CRTBAR1)
        Me.Controls.Add(Me.Picture1)
        Me.Controls.Add(Me.chkDesabilitado)
        Me.Controls.Add(Me.cmdPList_001)
        Me.Controls.Add(Me.txCodCursoGrupo)
        Me.Controls.Add(Me.cmdGrupoCursos)
        Me.Controls.Add(Me.List1)
        Me.Controls.Add(Me.frPesq)
        Me.Controls.Add(Me.Frame1)
        Me.Controls.Add(Me.PL1)
        Me.Controls.Add(Me.lblCursoCargo)
        Me.Controls.Add(Me.Label32)
        Me.Controls.Add(Me.lblCurso)
        Me.HelpContextID = 80101000
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Location = New System.Drawing.Point(0, -3)
        Me.Margin = New System.Windows.Forms.Padding(4)
        Me.MaxButton = False
        Me.MDIChild = True
        Me.MinButton = False
        Me.MinimizeBox = False
        Me.Name = "f77CursoGuia"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.Tag = "8101000"
        Me.Text = "Cadastros"
        CType(Me.Picture1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Picture1.ResumeLayout(False)
        Me.Picture1.PerformLayout()
        Me.frPesq.ResumeLayout(False)
        Me.frPesq.PerformLayout()
        Me.Frame1.ResumeLayout(False)
        CType(Me.CRTBAR1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PL1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Public ToolTip1 As New System.Windows.Forms.ToolTip
    Public WithEvents chkDesabilitado As VBLibrary.VB6CheckBox
    Public WithEvents cmdPList_001 As VBLibrary.VB6CommandButton
    Public WithEvents txCodCursoGrupo As VBLibrary.VB6TextBox
    Public WithEvents cmdGrupoCursos As VBLibrary.VB6CommandButton
    Public WithEvents Picture1 As VBLibrary.VB6PictureBox
    Public WithEvents LabelTit As VBLibrary.VB6Label
    Public WithEvents LabelTitDesc As VBLibrary.VB6Label
    Public WithEvents List1 As VBLibrary.VB6ListBox
    Public WithEvents frPesq As VBLibrary.VB6Frame
    Public WithEvents optBusca_001 As VBLibrary.VB6OptionButton
    Public WithEvents optBusca_000 As VBLibrary.VB6OptionButton
    Public WithEvents cmdPesquisa As VBLibrary.VB6CommandButton
    Public WithEvents txArgum As VBLibrary.VB6TextBox
    Public WithEvents Label1 As VBLibrary.VB6Label
    Public WithEvents Frame1 As VBLibrary.VB6Frame
    Public WithEvents optOrdem_001 As VBLibrary.VB6OptionButton
    Public WithEvents optOrdem_000 As VBLibrary.VB6OptionButton
    Public WithEvents CRTBAR1 As CRToolBar80.CRTBAR
    Public WithEvents PL1 As CRPLst80.PL
    Public WithEvents lblCursoCargo As VBLibrary.VB6Label
    Public WithEvents Label32 As VBLibrary.VB6Label
    Public WithEvents lblCurso As VBLibrary.VB6Label
End Class
