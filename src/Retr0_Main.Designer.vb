<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Retr0_Main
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Retr0_Main))
        Me.TPanel = New System.Windows.Forms.Panel()
        Me.VerLabel = New System.Windows.Forms.Label()
        Me.ExitButton = New System.Windows.Forms.Label()
        Me.Retr0Label = New System.Windows.Forms.Label()
        Me.ShapeContainer2 = New Microsoft.VisualBasic.PowerPacks.ShapeContainer()
        Me.Retr0Line = New Microsoft.VisualBasic.PowerPacks.RectangleShape()
        Me.DLLabel = New System.Windows.Forms.Label()
        Me.DLLine = New Microsoft.VisualBasic.PowerPacks.RectangleShape()
        Me.ShapeContainer1 = New Microsoft.VisualBasic.PowerPacks.ShapeContainer()
        Me.Fronting = New Microsoft.VisualBasic.PowerPacks.RectangleShape()
        Me.Backing = New Microsoft.VisualBasic.PowerPacks.RectangleShape()
        Me.DLButton = New System.Windows.Forms.Button()
        Me.LPanel = New System.Windows.Forms.Panel()
        Me.RPanel = New System.Windows.Forms.Panel()
        Me.BPanel = New System.Windows.Forms.Panel()
        Me.Timer = New System.Windows.Forms.Timer(Me.components)
        Me.PGLabel = New System.Windows.Forms.Label()
        Me.TPanel.SuspendLayout()
        Me.SuspendLayout()
        '
        'TPanel
        '
        Me.TPanel.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(45, Byte), Integer), CType(CType(90, Byte), Integer))
        Me.TPanel.Controls.Add(Me.VerLabel)
        Me.TPanel.Controls.Add(Me.ExitButton)
        Me.TPanel.Controls.Add(Me.Retr0Label)
        Me.TPanel.Controls.Add(Me.ShapeContainer2)
        Me.TPanel.Dock = System.Windows.Forms.DockStyle.Top
        Me.TPanel.Location = New System.Drawing.Point(0, 0)
        Me.TPanel.Name = "TPanel"
        Me.TPanel.Size = New System.Drawing.Size(675, 48)
        Me.TPanel.TabIndex = 0
        '
        'VerLabel
        '
        Me.VerLabel.AutoSize = True
        Me.VerLabel.BackColor = System.Drawing.Color.Transparent
        Me.VerLabel.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.VerLabel.ForeColor = System.Drawing.Color.Snow
        Me.VerLabel.Location = New System.Drawing.Point(425, 23)
        Me.VerLabel.Name = "VerLabel"
        Me.VerLabel.Size = New System.Drawing.Size(58, 15)
        Me.VerLabel.TabIndex = 5
        Me.VerLabel.Text = "VERSION"
        '
        'ExitButton
        '
        Me.ExitButton.AutoSize = True
        Me.ExitButton.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(45, Byte), Integer), CType(CType(90, Byte), Integer))
        Me.ExitButton.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ExitButton.ForeColor = System.Drawing.Color.White
        Me.ExitButton.Location = New System.Drawing.Point(658, 0)
        Me.ExitButton.Name = "ExitButton"
        Me.ExitButton.Size = New System.Drawing.Size(17, 16)
        Me.ExitButton.TabIndex = 4
        Me.ExitButton.Text = "X"
        '
        'Retr0Label
        '
        Me.Retr0Label.AutoSize = True
        Me.Retr0Label.BackColor = System.Drawing.Color.Transparent
        Me.Retr0Label.Font = New System.Drawing.Font("Arial", 18.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Retr0Label.ForeColor = System.Drawing.Color.Snow
        Me.Retr0Label.Location = New System.Drawing.Point(272, 11)
        Me.Retr0Label.Name = "Retr0Label"
        Me.Retr0Label.Size = New System.Drawing.Size(130, 29)
        Me.Retr0Label.TabIndex = 0
        Me.Retr0Label.Text = "Retr0 Tool"
        '
        'ShapeContainer2
        '
        Me.ShapeContainer2.Location = New System.Drawing.Point(0, 0)
        Me.ShapeContainer2.Margin = New System.Windows.Forms.Padding(0)
        Me.ShapeContainer2.Name = "ShapeContainer2"
        Me.ShapeContainer2.Shapes.AddRange(New Microsoft.VisualBasic.PowerPacks.Shape() {Me.Retr0Line})
        Me.ShapeContainer2.Size = New System.Drawing.Size(675, 48)
        Me.ShapeContainer2.TabIndex = 1
        Me.ShapeContainer2.TabStop = False
        '
        'Retr0Line
        '
        Me.Retr0Line.BackColor = System.Drawing.Color.Snow
        Me.Retr0Line.BackStyle = Microsoft.VisualBasic.PowerPacks.BackStyle.Opaque
        Me.Retr0Line.BorderColor = System.Drawing.Color.Snow
        Me.Retr0Line.FillGradientColor = System.Drawing.Color.White
        Me.Retr0Line.Location = New System.Drawing.Point(256, 40)
        Me.Retr0Line.Name = "Retr0Line"
        Me.Retr0Line.Size = New System.Drawing.Size(165, 3)
        '
        'DLLabel
        '
        Me.DLLabel.AutoSize = True
        Me.DLLabel.Font = New System.Drawing.Font("Arial", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.DLLabel.ForeColor = System.Drawing.Color.Silver
        Me.DLLabel.Location = New System.Drawing.Point(224, 95)
        Me.DLLabel.Name = "DLLabel"
        Me.DLLabel.Size = New System.Drawing.Size(227, 24)
        Me.DLLabel.TabIndex = 1
        Me.DLLabel.Text = "Download Programs?"
        '
        'DLLine
        '
        Me.DLLine.BackColor = System.Drawing.Color.Silver
        Me.DLLine.BackStyle = Microsoft.VisualBasic.PowerPacks.BackStyle.Opaque
        Me.DLLine.BorderColor = System.Drawing.Color.Silver
        Me.DLLine.Location = New System.Drawing.Point(204, 126)
        Me.DLLine.Name = "DLLine"
        Me.DLLine.Size = New System.Drawing.Size(268, 3)
        '
        'ShapeContainer1
        '
        Me.ShapeContainer1.Location = New System.Drawing.Point(0, 0)
        Me.ShapeContainer1.Margin = New System.Windows.Forms.Padding(0)
        Me.ShapeContainer1.Name = "ShapeContainer1"
        Me.ShapeContainer1.Shapes.AddRange(New Microsoft.VisualBasic.PowerPacks.Shape() {Me.Fronting, Me.Backing, Me.DLLine})
        Me.ShapeContainer1.Size = New System.Drawing.Size(675, 320)
        Me.ShapeContainer1.TabIndex = 2
        Me.ShapeContainer1.TabStop = False
        '
        'Fronting
        '
        Me.Fronting.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(45, Byte), Integer), CType(CType(90, Byte), Integer))
        Me.Fronting.BackStyle = Microsoft.VisualBasic.PowerPacks.BackStyle.Opaque
        Me.Fronting.BorderColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(45, Byte), Integer), CType(CType(90, Byte), Integer))
        Me.Fronting.Location = New System.Drawing.Point(88, 237)
        Me.Fronting.Name = "Fronting"
        Me.Fronting.Size = New System.Drawing.Size(0, 20)
        '
        'Backing
        '
        Me.Backing.BackColor = System.Drawing.Color.Silver
        Me.Backing.BackStyle = Microsoft.VisualBasic.PowerPacks.BackStyle.Opaque
        Me.Backing.BorderColor = System.Drawing.Color.Silver
        Me.Backing.Location = New System.Drawing.Point(88, 237)
        Me.Backing.Name = "Backing"
        Me.Backing.Size = New System.Drawing.Size(500, 20)
        '
        'DLButton
        '
        Me.DLButton.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(45, Byte), Integer), CType(CType(90, Byte), Integer))
        Me.DLButton.FlatAppearance.BorderColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(45, Byte), Integer), CType(CType(90, Byte), Integer))
        Me.DLButton.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.DLButton.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.DLButton.ForeColor = System.Drawing.Color.White
        Me.DLButton.Location = New System.Drawing.Point(243, 167)
        Me.DLButton.Name = "DLButton"
        Me.DLButton.Size = New System.Drawing.Size(189, 31)
        Me.DLButton.TabIndex = 3
        Me.DLButton.Text = "Download Programs"
        Me.DLButton.UseVisualStyleBackColor = False
        '
        'LPanel
        '
        Me.LPanel.BackColor = System.Drawing.Color.Gainsboro
        Me.LPanel.Dock = System.Windows.Forms.DockStyle.Left
        Me.LPanel.Location = New System.Drawing.Point(0, 48)
        Me.LPanel.Name = "LPanel"
        Me.LPanel.Size = New System.Drawing.Size(3, 272)
        Me.LPanel.TabIndex = 4
        '
        'RPanel
        '
        Me.RPanel.BackColor = System.Drawing.Color.Gainsboro
        Me.RPanel.Dock = System.Windows.Forms.DockStyle.Right
        Me.RPanel.Location = New System.Drawing.Point(672, 48)
        Me.RPanel.Name = "RPanel"
        Me.RPanel.Size = New System.Drawing.Size(3, 272)
        Me.RPanel.TabIndex = 5
        '
        'BPanel
        '
        Me.BPanel.BackColor = System.Drawing.Color.Gainsboro
        Me.BPanel.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.BPanel.Location = New System.Drawing.Point(3, 317)
        Me.BPanel.Name = "BPanel"
        Me.BPanel.Size = New System.Drawing.Size(669, 3)
        Me.BPanel.TabIndex = 6
        '
        'Timer
        '
        Me.Timer.Interval = 50
        '
        'PGLabel
        '
        Me.PGLabel.AutoSize = True
        Me.PGLabel.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.PGLabel.ForeColor = System.Drawing.Color.Silver
        Me.PGLabel.Location = New System.Drawing.Point(312, 274)
        Me.PGLabel.Name = "PGLabel"
        Me.PGLabel.Size = New System.Drawing.Size(50, 15)
        Me.PGLabel.TabIndex = 7
        Me.PGLabel.Text = "Ready..."
        '
        'Retr0_Main
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 14.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.Snow
        Me.ClientSize = New System.Drawing.Size(675, 320)
        Me.Controls.Add(Me.PGLabel)
        Me.Controls.Add(Me.BPanel)
        Me.Controls.Add(Me.RPanel)
        Me.Controls.Add(Me.LPanel)
        Me.Controls.Add(Me.DLButton)
        Me.Controls.Add(Me.DLLabel)
        Me.Controls.Add(Me.TPanel)
        Me.Controls.Add(Me.ShapeContainer1)
        Me.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "Retr0_Main"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Retr0 Tool"
        Me.TPanel.ResumeLayout(False)
        Me.TPanel.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents TPanel As Panel
    Friend WithEvents Retr0Label As Label
    Friend WithEvents ShapeContainer2 As PowerPacks.ShapeContainer
    Friend WithEvents Retr0Line As PowerPacks.RectangleShape
    Friend WithEvents DLLabel As Label
    Friend WithEvents DLLine As PowerPacks.RectangleShape
    Friend WithEvents ShapeContainer1 As PowerPacks.ShapeContainer
    Friend WithEvents DLButton As Button
    Friend WithEvents Fronting As PowerPacks.RectangleShape
    Friend WithEvents Backing As PowerPacks.RectangleShape
    Friend WithEvents ExitButton As Label
    Friend WithEvents LPanel As Panel
    Friend WithEvents RPanel As Panel
    Friend WithEvents BPanel As Panel
    Friend WithEvents Timer As Timer
    Friend WithEvents PGLabel As Label
    Friend WithEvents VerLabel As Label
End Class
