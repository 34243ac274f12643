<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Form4
    Inherits System.Windows.Forms.Form

    'Form reemplaza a Dispose para limpiar la lista de componentes.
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

    'Requerido por el Diseñador de Windows Forms
    Private components As System.ComponentModel.IContainer

    'NOTA: el Diseñador de Windows Forms necesita el siguiente procedimiento
    'Se puede modificar usando el Diseñador de Windows Forms.  
    'No lo modifique con el editor de código.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Form4))
        Me.ComboBoxENB = New System.Windows.Forms.ComboBox()
        Me.ComboBoxDesempenho = New System.Windows.Forms.ComboBox()
        Me.ComboBoxGraficos = New System.Windows.Forms.ComboBox()
        Me.ComboBoxDesempenhoMTA = New System.Windows.Forms.ComboBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.ButtonIniciar = New System.Windows.Forms.Button()
        Me.LabelPainel1 = New System.Windows.Forms.Label()
        Me.ButtonSelecionarPastaGTA = New System.Windows.Forms.Button()
        Me.TextBoxPastaGTA = New System.Windows.Forms.TextBox()
        Me.LabelPainel2 = New System.Windows.Forms.Label()
        Me.Timer1 = New System.Windows.Forms.Timer(Me.components)
        Me.PictureBox1 = New System.Windows.Forms.PictureBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'ComboBoxENB
        '
        Me.ComboBoxENB.FormattingEnabled = True
        Me.ComboBoxENB.Location = New System.Drawing.Point(194, 343)
        Me.ComboBoxENB.Name = "ComboBoxENB"
        Me.ComboBoxENB.Size = New System.Drawing.Size(121, 21)
        Me.ComboBoxENB.TabIndex = 3
        '
        'ComboBoxDesempenho
        '
        Me.ComboBoxDesempenho.FormattingEnabled = True
        Me.ComboBoxDesempenho.Location = New System.Drawing.Point(350, 343)
        Me.ComboBoxDesempenho.Name = "ComboBoxDesempenho"
        Me.ComboBoxDesempenho.Size = New System.Drawing.Size(121, 21)
        Me.ComboBoxDesempenho.TabIndex = 4
        '
        'ComboBoxGraficos
        '
        Me.ComboBoxGraficos.FormattingEnabled = True
        Me.ComboBoxGraficos.Location = New System.Drawing.Point(507, 343)
        Me.ComboBoxGraficos.Name = "ComboBoxGraficos"
        Me.ComboBoxGraficos.Size = New System.Drawing.Size(121, 21)
        Me.ComboBoxGraficos.TabIndex = 5
        '
        'ComboBoxDesempenhoMTA
        '
        Me.ComboBoxDesempenhoMTA.FormattingEnabled = True
        Me.ComboBoxDesempenhoMTA.Location = New System.Drawing.Point(669, 343)
        Me.ComboBoxDesempenhoMTA.Name = "ComboBoxDesempenhoMTA"
        Me.ComboBoxDesempenhoMTA.Size = New System.Drawing.Size(121, 21)
        Me.ComboBoxDesempenhoMTA.TabIndex = 6
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.BackColor = System.Drawing.Color.Black
        Me.Label1.ForeColor = System.Drawing.Color.LawnGreen
        Me.Label1.Location = New System.Drawing.Point(197, 323)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(111, 13)
        Me.Label1.TabIndex = 7
        Me.Label1.Text = "Selecionar Enb Series"
        '
        'Panel1
        '
        Me.Panel1.BackColor = System.Drawing.Color.LawnGreen
        Me.Panel1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel1.Location = New System.Drawing.Point(177, 266)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(475, 10)
        Me.Panel1.TabIndex = 11
        '
        'Panel2
        '
        Me.Panel2.BackColor = System.Drawing.Color.LawnGreen
        Me.Panel2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel2.Location = New System.Drawing.Point(177, 296)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(619, 10)
        Me.Panel2.TabIndex = 12
        '
        'ButtonIniciar
        '
        Me.ButtonIniciar.BackColor = System.Drawing.Color.LawnGreen
        Me.ButtonIniciar.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.ButtonIniciar.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ButtonIniciar.Location = New System.Drawing.Point(729, 256)
        Me.ButtonIniciar.Name = "ButtonIniciar"
        Me.ButtonIniciar.Size = New System.Drawing.Size(61, 29)
        Me.ButtonIniciar.TabIndex = 13
        Me.ButtonIniciar.Text = "Iniciar"
        Me.ButtonIniciar.UseVisualStyleBackColor = False
        '
        'LabelPainel1
        '
        Me.LabelPainel1.AutoSize = True
        Me.LabelPainel1.BackColor = System.Drawing.Color.Black
        Me.LabelPainel1.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.LabelPainel1.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.LabelPainel1.ForeColor = System.Drawing.Color.LawnGreen
        Me.LabelPainel1.Location = New System.Drawing.Point(180, 247)
        Me.LabelPainel1.Name = "LabelPainel1"
        Me.LabelPainel1.Size = New System.Drawing.Size(39, 15)
        Me.LabelPainel1.TabIndex = 14
        Me.LabelPainel1.Text = "Status"
        '
        'ButtonSelecionarPastaGTA
        '
        Me.ButtonSelecionarPastaGTA.BackColor = System.Drawing.Color.LawnGreen
        Me.ButtonSelecionarPastaGTA.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.ButtonSelecionarPastaGTA.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ButtonSelecionarPastaGTA.Location = New System.Drawing.Point(661, 256)
        Me.ButtonSelecionarPastaGTA.Name = "ButtonSelecionarPastaGTA"
        Me.ButtonSelecionarPastaGTA.Size = New System.Drawing.Size(61, 29)
        Me.ButtonSelecionarPastaGTA.TabIndex = 15
        Me.ButtonSelecionarPastaGTA.Text = "Procurar"
        Me.ButtonSelecionarPastaGTA.UseVisualStyleBackColor = False
        '
        'TextBoxPastaGTA
        '
        Me.TextBoxPastaGTA.Location = New System.Drawing.Point(805, 244)
        Me.TextBoxPastaGTA.Multiline = True
        Me.TextBoxPastaGTA.Name = "TextBoxPastaGTA"
        Me.TextBoxPastaGTA.Size = New System.Drawing.Size(18, 10)
        Me.TextBoxPastaGTA.TabIndex = 16
        '
        'LabelPainel2
        '
        Me.LabelPainel2.AutoSize = True
        Me.LabelPainel2.BackColor = System.Drawing.Color.Black
        Me.LabelPainel2.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.LabelPainel2.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.LabelPainel2.ForeColor = System.Drawing.Color.LawnGreen
        Me.LabelPainel2.Location = New System.Drawing.Point(181, 279)
        Me.LabelPainel2.Name = "LabelPainel2"
        Me.LabelPainel2.Size = New System.Drawing.Size(39, 15)
        Me.LabelPainel2.TabIndex = 17
        Me.LabelPainel2.Text = "Status"
        '
        'PictureBox1
        '
        Me.PictureBox1.Image = My.Resources.Resources.hypepainel
        Me.PictureBox1.Location = New System.Drawing.Point(-5, -1)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(813, 426)
        Me.PictureBox1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PictureBox1.TabIndex = 0
        Me.PictureBox1.TabStop = False
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.BackColor = System.Drawing.Color.Black
        Me.Label2.ForeColor = System.Drawing.Color.LawnGreen
        Me.Label2.Location = New System.Drawing.Point(347, 327)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(127, 13)
        Me.Label2.TabIndex = 18
        Me.Label2.Text = "Melhorias De Desepenho"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.BackColor = System.Drawing.Color.Black
        Me.Label3.ForeColor = System.Drawing.Color.LawnGreen
        Me.Label3.Location = New System.Drawing.Point(512, 327)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(106, 13)
        Me.Label3.TabIndex = 19
        Me.Label3.Text = "Melhorias Do Grafico"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.BackColor = System.Drawing.Color.Black
        Me.Label4.ForeColor = System.Drawing.Color.LawnGreen
        Me.Label4.Location = New System.Drawing.Point(673, 326)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(112, 13)
        Me.Label4.TabIndex = 20
        Me.Label4.Text = "Melhorias Otimizaçoes"
        '
        'GroupBox1
        '
        Me.GroupBox1.BackColor = System.Drawing.Color.Black
        Me.GroupBox1.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.GroupBox1.ForeColor = System.Drawing.Color.LawnGreen
        Me.GroupBox1.Location = New System.Drawing.Point(7, 318)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(159, 100)
        Me.GroupBox1.TabIndex = 21
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Em Breve"
        '
        'Form4
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(800, 424)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.LabelPainel2)
        Me.Controls.Add(Me.TextBoxPastaGTA)
        Me.Controls.Add(Me.ButtonSelecionarPastaGTA)
        Me.Controls.Add(Me.LabelPainel1)
        Me.Controls.Add(Me.ButtonIniciar)
        Me.Controls.Add(Me.Panel2)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.ComboBoxDesempenhoMTA)
        Me.Controls.Add(Me.ComboBoxGraficos)
        Me.Controls.Add(Me.ComboBoxDesempenho)
        Me.Controls.Add(Me.ComboBoxENB)
        Me.Controls.Add(Me.PictureBox1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "Form4"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Form4"
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents PictureBox1 As PictureBox
    Friend WithEvents ComboBoxENB As ComboBox
    Friend WithEvents ComboBoxDesempenho As ComboBox
    Friend WithEvents ComboBoxGraficos As ComboBox
    Friend WithEvents ComboBoxDesempenhoMTA As ComboBox
    Friend WithEvents Label1 As Label
    Friend WithEvents Panel1 As Panel
    Friend WithEvents Panel2 As Panel
    Friend WithEvents ButtonIniciar As Button
    Friend WithEvents LabelPainel1 As Label
    Friend WithEvents ButtonSelecionarPastaGTA As Button
    Friend WithEvents TextBoxPastaGTA As TextBox
    Friend WithEvents LabelPainel2 As Label
    Friend WithEvents Timer1 As Timer
    Friend WithEvents Label2 As Label
    Friend WithEvents Label3 As Label
    Friend WithEvents Label4 As Label
    Friend WithEvents GroupBox1 As GroupBox
End Class
