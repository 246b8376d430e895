<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Form1
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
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

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Me.grpNovaClasse = New System.Windows.Forms.GroupBox()
        Me.btnSalvarClasse = New System.Windows.Forms.Button()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.txtNovaClasse = New System.Windows.Forms.TextBox()
        Me.btnNovaClasse = New System.Windows.Forms.Button()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.cboClasses = New System.Windows.Forms.ComboBox()
        Me.grpAlunos = New System.Windows.Forms.GroupBox()
        Me.btnSalvarAluno = New System.Windows.Forms.Button()
        Me.btnSair = New System.Windows.Forms.Button()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.txtNovoAluno = New System.Windows.Forms.TextBox()
        Me.dgvAlunos = New System.Windows.Forms.DataGridView()
        Me.ErrorProvider1 = New System.Windows.Forms.ErrorProvider(Me.components)
        Me.grpNovaClasse.SuspendLayout()
        Me.grpAlunos.SuspendLayout()
        CType(Me.dgvAlunos, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ErrorProvider1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'grpNovaClasse
        '
        Me.grpNovaClasse.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.grpNovaClasse.Controls.Add(Me.btnSalvarClasse)
        Me.grpNovaClasse.Controls.Add(Me.Label2)
        Me.grpNovaClasse.Controls.Add(Me.txtNovaClasse)
        Me.grpNovaClasse.Controls.Add(Me.btnNovaClasse)
        Me.grpNovaClasse.Controls.Add(Me.Label1)
        Me.grpNovaClasse.Controls.Add(Me.cboClasses)
        Me.grpNovaClasse.Location = New System.Drawing.Point(43, 28)
        Me.grpNovaClasse.Name = "grpNovaClasse"
        Me.grpNovaClasse.Size = New System.Drawing.Size(522, 141)
        Me.grpNovaClasse.TabIndex = 0
        Me.grpNovaClasse.TabStop = False
        Me.grpNovaClasse.Text = "Classes"
        '
        'btnSalvarClasse
        '
        Me.btnSalvarClasse.Location = New System.Drawing.Point(389, 85)
        Me.btnSalvarClasse.Name = "btnSalvarClasse"
        Me.btnSalvarClasse.Size = New System.Drawing.Size(114, 32)
        Me.btnSalvarClasse.TabIndex = 5
        Me.btnSalvarClasse.Text = "Salvar"
        Me.btnSalvarClasse.UseVisualStyleBackColor = True
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(23, 96)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(87, 17)
        Me.Label2.TabIndex = 4
        Me.Label2.Text = "Nova Classe"
        '
        'txtNovaClasse
        '
        Me.txtNovaClasse.Location = New System.Drawing.Point(118, 91)
        Me.txtNovaClasse.Name = "txtNovaClasse"
        Me.txtNovaClasse.Size = New System.Drawing.Size(265, 22)
        Me.txtNovaClasse.TabIndex = 3
        '
        'btnNovaClasse
        '
        Me.btnNovaClasse.Location = New System.Drawing.Point(389, 31)
        Me.btnNovaClasse.Name = "btnNovaClasse"
        Me.btnNovaClasse.Size = New System.Drawing.Size(114, 32)
        Me.btnNovaClasse.TabIndex = 2
        Me.btnNovaClasse.Text = "Nova Classe"
        Me.btnNovaClasse.UseVisualStyleBackColor = True
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(23, 46)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(57, 17)
        Me.Label1.TabIndex = 1
        Me.Label1.Text = "Classes"
        '
        'cboClasses
        '
        Me.cboClasses.FormattingEnabled = True
        Me.cboClasses.Location = New System.Drawing.Point(118, 36)
        Me.cboClasses.Name = "cboClasses"
        Me.cboClasses.Size = New System.Drawing.Size(265, 24)
        Me.cboClasses.TabIndex = 0
        '
        'grpAlunos
        '
        Me.grpAlunos.Controls.Add(Me.btnSalvarAluno)
        Me.grpAlunos.Controls.Add(Me.btnSair)
        Me.grpAlunos.Controls.Add(Me.Label3)
        Me.grpAlunos.Controls.Add(Me.txtNovoAluno)
        Me.grpAlunos.Controls.Add(Me.dgvAlunos)
        Me.grpAlunos.Location = New System.Drawing.Point(43, 176)
        Me.grpAlunos.Name = "grpAlunos"
        Me.grpAlunos.Size = New System.Drawing.Size(522, 320)
        Me.grpAlunos.TabIndex = 1
        Me.grpAlunos.TabStop = False
        Me.grpAlunos.Text = "Alunos"
        '
        'btnSalvarAluno
        '
        Me.btnSalvarAluno.Location = New System.Drawing.Point(412, 273)
        Me.btnSalvarAluno.Name = "btnSalvarAluno"
        Me.btnSalvarAluno.Size = New System.Drawing.Size(89, 24)
        Me.btnSalvarAluno.TabIndex = 4
        Me.btnSalvarAluno.Text = "Salvar"
        Me.btnSalvarAluno.UseVisualStyleBackColor = True
        '
        'btnSair
        '
        Me.btnSair.Location = New System.Drawing.Point(412, 241)
        Me.btnSair.Name = "btnSair"
        Me.btnSair.Size = New System.Drawing.Size(89, 26)
        Me.btnSair.TabIndex = 3
        Me.btnSair.Text = "Sair"
        Me.btnSair.UseVisualStyleBackColor = True
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(17, 252)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(81, 17)
        Me.Label3.TabIndex = 2
        Me.Label3.Text = "Novo Aluno"
        '
        'txtNovoAluno
        '
        Me.txtNovoAluno.Location = New System.Drawing.Point(17, 275)
        Me.txtNovoAluno.Name = "txtNovoAluno"
        Me.txtNovoAluno.Size = New System.Drawing.Size(366, 22)
        Me.txtNovoAluno.TabIndex = 1
        '
        'dgvAlunos
        '
        Me.dgvAlunos.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.AllCells
        Me.dgvAlunos.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvAlunos.Location = New System.Drawing.Point(6, 21)
        Me.dgvAlunos.Name = "dgvAlunos"
        Me.dgvAlunos.RowTemplate.Height = 24
        Me.dgvAlunos.Size = New System.Drawing.Size(510, 206)
        Me.dgvAlunos.TabIndex = 0
        '
        'ErrorProvider1
        '
        Me.ErrorProvider1.ContainerControl = Me
        '
        'Form1
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(8.0!, 16.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.ActiveCaption
        Me.ClientSize = New System.Drawing.Size(608, 508)
        Me.Controls.Add(Me.grpAlunos)
        Me.Controls.Add(Me.grpNovaClasse)
        Me.Name = "Form1"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Escola - Classe e Alunos"
        Me.grpNovaClasse.ResumeLayout(False)
        Me.grpNovaClasse.PerformLayout()
        Me.grpAlunos.ResumeLayout(False)
        Me.grpAlunos.PerformLayout()
        CType(Me.dgvAlunos, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ErrorProvider1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents grpNovaClasse As System.Windows.Forms.GroupBox
    Friend WithEvents btnSalvarClasse As System.Windows.Forms.Button
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents txtNovaClasse As System.Windows.Forms.TextBox
    Friend WithEvents btnNovaClasse As System.Windows.Forms.Button
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents cboClasses As System.Windows.Forms.ComboBox
    Friend WithEvents grpAlunos As System.Windows.Forms.GroupBox
    Friend WithEvents btnSalvarAluno As System.Windows.Forms.Button
    Friend WithEvents btnSair As System.Windows.Forms.Button
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents txtNovoAluno As System.Windows.Forms.TextBox
    Friend WithEvents dgvAlunos As System.Windows.Forms.DataGridView
    Friend WithEvents ErrorProvider1 As System.Windows.Forms.ErrorProvider

End Class
