Partial Class Form1
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    Friend WithEvents metal As System.Windows.Forms.TextBox
    Friend WithEvents cristal As System.Windows.Forms.TextBox
    Friend WithEvents deut As System.Windows.Forms.TextBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents vague1 As System.Windows.Forms.Label
    Friend WithEvents vague2 As System.Windows.Forms.Label
    Friend WithEvents vague3 As System.Windows.Forms.Label
    Friend WithEvents vague4 As System.Windows.Forms.Label
    Friend WithEvents calcul As System.Windows.Forms.Button
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    Friend WithEvents nbraid As System.Windows.Forms.ComboBox
    Friend WithEvents typtrans As System.Windows.Forms.ComboBox
    Friend WithEvents Rich As System.Windows.Forms.RichTextBox
    Friend WithEvents cherch As System.Windows.Forms.Button
    Friend WithEvents vid As System.Windows.Forms.Button
    Friend WithEvents coord As System.Windows.Forms.Label
    Friend WithEvents leprog As System.Windows.Forms.Label
    Friend WithEvents count As System.Windows.Forms.Label
    Friend WithEvents fois As System.Windows.Forms.Label
    Friend WithEvents purge As System.Windows.Forms.Button
    Friend WithEvents nbvb As System.Windows.Forms.TextBox
    Friend WithEvents Label4 As System.Windows.Forms.Label

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Dim resources As System.Resources.ResourceManager = New System.Resources.ResourceManager(GetType(Form1))
        Me.metal = New System.Windows.Forms.TextBox
        Me.cristal = New System.Windows.Forms.TextBox
        Me.deut = New System.Windows.Forms.TextBox
        Me.Label1 = New System.Windows.Forms.Label
        Me.Label2 = New System.Windows.Forms.Label
        Me.Label3 = New System.Windows.Forms.Label
        Me.calcul = New System.Windows.Forms.Button
        Me.vague1 = New System.Windows.Forms.Label
        Me.vague2 = New System.Windows.Forms.Label
        Me.vague3 = New System.Windows.Forms.Label
        Me.vague4 = New System.Windows.Forms.Label
        Me.PictureBox1 = New System.Windows.Forms.PictureBox
        Me.nbraid = New System.Windows.Forms.ComboBox
        Me.typtrans = New System.Windows.Forms.ComboBox
        Me.Rich = New System.Windows.Forms.RichTextBox
        Me.cherch = New System.Windows.Forms.Button
        Me.vid = New System.Windows.Forms.Button
        Me.purge = New System.Windows.Forms.Button
        Me.coord = New System.Windows.Forms.Label
        Me.leprog = New System.Windows.Forms.Label
        Me.count = New System.Windows.Forms.Label
        Me.fois = New System.Windows.Forms.Label
        Me.nbvb = New System.Windows.Forms.TextBox
        Me.Label4 = New System.Windows.Forms.Label
        Me.SuspendLayout()
        '
        'metal
        '
        Me.metal.Location = New System.Drawing.Point(64, 32)
        Me.metal.Name = "metal"
        Me.metal.TabIndex = 0
        Me.metal.Text = ""
        '
        'cristal
        '
        Me.cristal.Location = New System.Drawing.Point(184, 32)
        Me.cristal.Name = "cristal"
        Me.cristal.TabIndex = 1
        Me.cristal.Text = ""
        '
        'deut
        '
        Me.deut.Location = New System.Drawing.Point(304, 32)
        Me.deut.Name = "deut"
        Me.deut.TabIndex = 2
        Me.deut.Text = ""
        '
        'Label1
        '
        Me.Label1.ForeColor = System.Drawing.Color.Red
        Me.Label1.Location = New System.Drawing.Point(64, 8)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(96, 16)
        Me.Label1.TabIndex = 3
        Me.Label1.Text = "Metal"
        '
        'Label2
        '
        Me.Label2.ForeColor = System.Drawing.Color.Red
        Me.Label2.Location = New System.Drawing.Point(184, 8)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(96, 16)
        Me.Label2.TabIndex = 4
        Me.Label2.Text = "Cristal"
        '
        'Label3
        '
        Me.Label3.ForeColor = System.Drawing.Color.Red
        Me.Label3.Location = New System.Drawing.Point(304, 8)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(96, 16)
        Me.Label3.TabIndex = 5
        Me.Label3.Text = "Deuterium"
        '
        'calcul
        '
        Me.calcul.Enabled = False
        Me.calcul.ForeColor = System.Drawing.Color.Red
        Me.calcul.Location = New System.Drawing.Point(528, 32)
        Me.calcul.Name = "calcul"
        Me.calcul.Size = New System.Drawing.Size(40, 24)
        Me.calcul.TabIndex = 6
        Me.calcul.Text = "Ok"
        '
        'vague1
        '
        Me.vague1.ForeColor = System.Drawing.Color.Red
        Me.vague1.Location = New System.Drawing.Point(16, 64)
        Me.vague1.Name = "vague1"
        Me.vague1.Size = New System.Drawing.Size(544, 24)
        Me.vague1.TabIndex = 7
        '
        'vague2
        '
        Me.vague2.ForeColor = System.Drawing.Color.Red
        Me.vague2.Location = New System.Drawing.Point(16, 88)
        Me.vague2.Name = "vague2"
        Me.vague2.Size = New System.Drawing.Size(544, 24)
        Me.vague2.TabIndex = 8
        '
        'vague3
        '
        Me.vague3.ForeColor = System.Drawing.Color.Red
        Me.vague3.Location = New System.Drawing.Point(16, 112)
        Me.vague3.Name = "vague3"
        Me.vague3.Size = New System.Drawing.Size(544, 24)
        Me.vague3.TabIndex = 9
        '
        'vague4
        '
        Me.vague4.ForeColor = System.Drawing.Color.Red
        Me.vague4.Location = New System.Drawing.Point(16, 136)
        Me.vague4.Name = "vague4"
        Me.vague4.Size = New System.Drawing.Size(544, 24)
        Me.vague4.TabIndex = 10
        '
        'PictureBox1
        '
        Me.PictureBox1.Image = CType(resources.GetObject("PictureBox1.Image"), System.Drawing.Image)
        Me.PictureBox1.Location = New System.Drawing.Point(504, 168)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(64, 48)
        Me.PictureBox1.TabIndex = 11
        Me.PictureBox1.TabStop = False
        '
        'nbraid
        '
        Me.nbraid.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.nbraid.Items.AddRange(New Object() {"1", "2", "3"})
        Me.nbraid.Location = New System.Drawing.Point(8, 32)
        Me.nbraid.Name = "nbraid"
        Me.nbraid.Size = New System.Drawing.Size(40, 21)
        Me.nbraid.TabIndex = 12
        '
        'typtrans
        '
        Me.typtrans.BackColor = System.Drawing.SystemColors.Menu
        Me.typtrans.DropDownWidth = 104
        Me.typtrans.Items.AddRange(New Object() {"Recycleurs", "Transports légers", "Transports lourds"})
        Me.typtrans.Location = New System.Drawing.Point(416, 32)
        Me.typtrans.Name = "typtrans"
        Me.typtrans.Size = New System.Drawing.Size(104, 21)
        Me.typtrans.Sorted = True
        Me.typtrans.TabIndex = 13
        '
        'Rich
        '
        Me.Rich.Location = New System.Drawing.Point(8, 160)
        Me.Rich.Name = "Rich"
        Me.Rich.Size = New System.Drawing.Size(432, 24)
        Me.Rich.TabIndex = 14
        Me.Rich.Text = ""
        '
        'cherch
        '
        Me.cherch.Location = New System.Drawing.Point(448, 160)
        Me.cherch.Name = "cherch"
        Me.cherch.Size = New System.Drawing.Size(48, 24)
        Me.cherch.TabIndex = 15
        Me.cherch.Text = "Lire"
        '
        'vid
        '
        Me.vid.Location = New System.Drawing.Point(448, 192)
        Me.vid.Name = "vid"
        Me.vid.Size = New System.Drawing.Size(48, 23)
        Me.vid.TabIndex = 17
        Me.vid.Text = "effacer"
        '
        'purge
        '
        Me.purge.Location = New System.Drawing.Point(296, 192)
        Me.purge.Name = "purge"
        Me.purge.Size = New System.Drawing.Size(96, 24)
        Me.purge.TabIndex = 18
        Me.purge.Text = "Vider la base"
        '
        'coord
        '
        Me.coord.Location = New System.Drawing.Point(168, 200)
        Me.coord.Name = "coord"
        Me.coord.Size = New System.Drawing.Size(56, 16)
        Me.coord.TabIndex = 20
        '
        'leprog
        '
        Me.leprog.Location = New System.Drawing.Point(8, 200)
        Me.leprog.Name = "leprog"
        Me.leprog.Size = New System.Drawing.Size(160, 16)
        Me.leprog.TabIndex = 21
        Me.leprog.Text = "Le programme a été utilisé sur"
        Me.leprog.Visible = False
        '
        'count
        '
        Me.count.Location = New System.Drawing.Point(224, 200)
        Me.count.Name = "count"
        Me.count.Size = New System.Drawing.Size(16, 16)
        Me.count.TabIndex = 22
        '
        'fois
        '
        Me.fois.Location = New System.Drawing.Point(240, 200)
        Me.fois.Name = "fois"
        Me.fois.Size = New System.Drawing.Size(32, 16)
        Me.fois.TabIndex = 23
        Me.fois.Text = "fois."
        Me.fois.Visible = False
        '
        'nbvb
        '
        Me.nbvb.Location = New System.Drawing.Point(504, 8)
        Me.nbvb.Name = "nbvb"
        Me.nbvb.Size = New System.Drawing.Size(64, 20)
        Me.nbvb.TabIndex = 24
        Me.nbvb.Text = "0"
        '
        'Label4
        '
        Me.Label4.Location = New System.Drawing.Point(416, 8)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(88, 16)
        Me.Label4.TabIndex = 25
        Me.Label4.Text = "Nombre de Vb :"
        '
        'Form1
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.BackColor = System.Drawing.Color.Black
        Me.ClientSize = New System.Drawing.Size(576, 222)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.nbvb)
        Me.Controls.Add(Me.fois)
        Me.Controls.Add(Me.count)
        Me.Controls.Add(Me.leprog)
        Me.Controls.Add(Me.coord)
        Me.Controls.Add(Me.purge)
        Me.Controls.Add(Me.vid)
        Me.Controls.Add(Me.cherch)
        Me.Controls.Add(Me.Rich)
        Me.Controls.Add(Me.typtrans)
        Me.Controls.Add(Me.nbraid)
        Me.Controls.Add(Me.PictureBox1)
        Me.Controls.Add(Me.vague4)
        Me.Controls.Add(Me.vague3)
        Me.Controls.Add(Me.vague2)
        Me.Controls.Add(Me.vague1)
        Me.Controls.Add(Me.calcul)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.deut)
        Me.Controls.Add(Me.cristal)
        Me.Controls.Add(Me.metal)
        Me.ForeColor = System.Drawing.Color.Red
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "Form1"
        Me.Text = "Combien vais je voler cette fois ci ?"
        Me.ResumeLayout(False)

    End Sub
End Class
