<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class AutoDice
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(AutoDice))
        Me.Button1 = New System.Windows.Forms.Button
        Me.NumofDice = New System.Windows.Forms.NumericUpDown
        Me.Label1 = New System.Windows.Forms.Label
        Me.Die4 = New System.Windows.Forms.PictureBox
        Me.Die3 = New System.Windows.Forms.PictureBox
        Me.Die2 = New System.Windows.Forms.PictureBox
        Me.Die1 = New System.Windows.Forms.PictureBox
        Me.AnimBox = New System.Windows.Forms.CheckBox
        CType(Me.NumofDice, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Die4, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Die3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Die2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Die1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Button1
        '
        Me.Button1.Location = New System.Drawing.Point(213, 7)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(61, 20)
        Me.Button1.TabIndex = 0
        Me.Button1.Text = "Roll 'Em"
        Me.Button1.UseVisualStyleBackColor = True
        '
        'NumofDice
        '
        Me.NumofDice.Location = New System.Drawing.Point(82, 7)
        Me.NumofDice.Maximum = New Decimal(New Integer() {4, 0, 0, 0})
        Me.NumofDice.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.NumofDice.Name = "NumofDice"
        Me.NumofDice.Size = New System.Drawing.Size(54, 20)
        Me.NumofDice.TabIndex = 1
        Me.NumofDice.Value = New Decimal(New Integer() {2, 0, 0, 0})
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(12, 11)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(64, 13)
        Me.Label1.TabIndex = 2
        Me.Label1.Text = "How Many?"
        '
        'Die4
        '
        Me.Die4.Image = Global.AutoDice.My.Resources.Resources.four
        Me.Die4.Location = New System.Drawing.Point(213, 33)
        Me.Die4.Name = "Die4"
        Me.Die4.Size = New System.Drawing.Size(61, 53)
        Me.Die4.TabIndex = 6
        Me.Die4.TabStop = False
        '
        'Die3
        '
        Me.Die3.Image = Global.AutoDice.My.Resources.Resources.three
        Me.Die3.Location = New System.Drawing.Point(146, 33)
        Me.Die3.Name = "Die3"
        Me.Die3.Size = New System.Drawing.Size(61, 53)
        Me.Die3.TabIndex = 5
        Me.Die3.TabStop = False
        '
        'Die2
        '
        Me.Die2.Image = Global.AutoDice.My.Resources.Resources.two
        Me.Die2.Location = New System.Drawing.Point(79, 33)
        Me.Die2.Name = "Die2"
        Me.Die2.Size = New System.Drawing.Size(61, 53)
        Me.Die2.TabIndex = 4
        Me.Die2.TabStop = False
        '
        'Die1
        '
        Me.Die1.Image = CType(resources.GetObject("Die1.Image"), System.Drawing.Image)
        Me.Die1.Location = New System.Drawing.Point(12, 33)
        Me.Die1.Name = "Die1"
        Me.Die1.Size = New System.Drawing.Size(61, 53)
        Me.Die1.TabIndex = 3
        Me.Die1.TabStop = False
        '
        'AnimBox
        '
        Me.AnimBox.AutoSize = True
        Me.AnimBox.Checked = True
        Me.AnimBox.CheckState = System.Windows.Forms.CheckState.Checked
        Me.AnimBox.Location = New System.Drawing.Point(142, 10)
        Me.AnimBox.Name = "AnimBox"
        Me.AnimBox.Size = New System.Drawing.Size(70, 17)
        Me.AnimBox.TabIndex = 7
        Me.AnimBox.Text = "Animate?"
        Me.AnimBox.UseVisualStyleBackColor = True
        '
        'AutoDice
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(286, 94)
        Me.Controls.Add(Me.AnimBox)
        Me.Controls.Add(Me.Die4)
        Me.Controls.Add(Me.Die3)
        Me.Controls.Add(Me.Die2)
        Me.Controls.Add(Me.Die1)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.NumofDice)
        Me.Controls.Add(Me.Button1)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.Name = "AutoDice"
        Me.Text = "AutoDice 1.0"
        CType(Me.NumofDice, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Die4, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Die3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Die2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Die1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents NumofDice As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Die1 As System.Windows.Forms.PictureBox
    Friend WithEvents Die2 As System.Windows.Forms.PictureBox
    Friend WithEvents Die3 As System.Windows.Forms.PictureBox
    Friend WithEvents Die4 As System.Windows.Forms.PictureBox
    Friend WithEvents AnimBox As System.Windows.Forms.CheckBox

End Class
