<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Form2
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Form2))
        Me.CopyrightCheck = New System.Windows.Forms.CheckBox()
        Me.KeywordsCheck = New System.Windows.Forms.CheckBox()
        Me.LocationCheck = New System.Windows.Forms.CheckBox()
        Me.DescCaptCheck = New System.Windows.Forms.CheckBox()
        Me.TitleCheck = New System.Windows.Forms.CheckBox()
        Me.Button2 = New System.Windows.Forms.Button()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.PictureBox1 = New System.Windows.Forms.PictureBox()
        Me.PictureBox2 = New System.Windows.Forms.PictureBox()
        Me.BackButton = New System.Windows.Forms.Button()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'CopyrightCheck
        '
        Me.CopyrightCheck.AutoSize = True
        Me.CopyrightCheck.Location = New System.Drawing.Point(137, 51)
        Me.CopyrightCheck.Name = "CopyrightCheck"
        Me.CopyrightCheck.Size = New System.Drawing.Size(136, 17)
        Me.CopyrightCheck.TabIndex = 10
        Me.CopyrightCheck.Text = "Image Copyright Notice"
        Me.CopyrightCheck.UseVisualStyleBackColor = True
        '
        'KeywordsCheck
        '
        Me.KeywordsCheck.AutoSize = True
        Me.KeywordsCheck.Location = New System.Drawing.Point(137, 28)
        Me.KeywordsCheck.Name = "KeywordsCheck"
        Me.KeywordsCheck.Size = New System.Drawing.Size(72, 17)
        Me.KeywordsCheck.TabIndex = 9
        Me.KeywordsCheck.Text = "Keywords"
        Me.KeywordsCheck.UseVisualStyleBackColor = True
        '
        'LocationCheck
        '
        Me.LocationCheck.AutoSize = True
        Me.LocationCheck.Location = New System.Drawing.Point(6, 74)
        Me.LocationCheck.Name = "LocationCheck"
        Me.LocationCheck.Size = New System.Drawing.Size(67, 17)
        Me.LocationCheck.TabIndex = 8
        Me.LocationCheck.Text = "Location"
        Me.LocationCheck.UseVisualStyleBackColor = True
        '
        'DescCaptCheck
        '
        Me.DescCaptCheck.AutoSize = True
        Me.DescCaptCheck.Location = New System.Drawing.Point(6, 51)
        Me.DescCaptCheck.Name = "DescCaptCheck"
        Me.DescCaptCheck.Size = New System.Drawing.Size(126, 17)
        Me.DescCaptCheck.TabIndex = 7
        Me.DescCaptCheck.Text = "Description / Caption"
        Me.DescCaptCheck.UseVisualStyleBackColor = True
        '
        'TitleCheck
        '
        Me.TitleCheck.AutoSize = True
        Me.TitleCheck.Location = New System.Drawing.Point(6, 28)
        Me.TitleCheck.Name = "TitleCheck"
        Me.TitleCheck.Size = New System.Drawing.Size(46, 17)
        Me.TitleCheck.TabIndex = 6
        Me.TitleCheck.Text = "Title"
        Me.TitleCheck.UseVisualStyleBackColor = True
        '
        'Button2
        '
        Me.Button2.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button2.Location = New System.Drawing.Point(51, 126)
        Me.Button2.Name = "Button2"
        Me.Button2.Size = New System.Drawing.Size(183, 33)
        Me.Button2.TabIndex = 12
        Me.Button2.Text = "Create Slideshow"
        Me.Button2.UseVisualStyleBackColor = True
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(3, 9)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(136, 16)
        Me.Label1.TabIndex = 15
        Me.Label1.Text = "Select Data Fields"
        '
        'PictureBox1
        '
        Me.PictureBox1.Cursor = System.Windows.Forms.Cursors.Hand
        Me.PictureBox1.Image = CType(resources.GetObject("PictureBox1.Image"), System.Drawing.Image)
        Me.PictureBox1.Location = New System.Drawing.Point(92, 220)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(100, 50)
        Me.PictureBox1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PictureBox1.TabIndex = 16
        Me.PictureBox1.TabStop = False
        '
        'PictureBox2
        '
        Me.PictureBox2.Cursor = System.Windows.Forms.Cursors.Hand
        Me.PictureBox2.Image = CType(resources.GetObject("PictureBox2.Image"), System.Drawing.Image)
        Me.PictureBox2.Location = New System.Drawing.Point(250, 250)
        Me.PictureBox2.Name = "PictureBox2"
        Me.PictureBox2.Size = New System.Drawing.Size(22, 20)
        Me.PictureBox2.TabIndex = 17
        Me.PictureBox2.TabStop = False
        '
        'BackButton
        '
        Me.BackButton.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BackButton.Location = New System.Drawing.Point(80, 178)
        Me.BackButton.Name = "BackButton"
        Me.BackButton.Size = New System.Drawing.Size(124, 25)
        Me.BackButton.TabIndex = 18
        Me.BackButton.Text = "Start Over"
        Me.BackButton.UseVisualStyleBackColor = True
        '
        'Form2
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(284, 297)
        Me.Controls.Add(Me.BackButton)
        Me.Controls.Add(Me.PictureBox2)
        Me.Controls.Add(Me.PictureBox1)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.Button2)
        Me.Controls.Add(Me.CopyrightCheck)
        Me.Controls.Add(Me.KeywordsCheck)
        Me.Controls.Add(Me.LocationCheck)
        Me.Controls.Add(Me.DescCaptCheck)
        Me.Controls.Add(Me.TitleCheck)
        Me.Name = "Form2"
        Me.Text = "MetaShot-ppt"
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents CopyrightCheck As System.Windows.Forms.CheckBox
    Friend WithEvents KeywordsCheck As System.Windows.Forms.CheckBox
    Friend WithEvents LocationCheck As System.Windows.Forms.CheckBox
    Friend WithEvents DescCaptCheck As System.Windows.Forms.CheckBox
    Friend WithEvents TitleCheck As System.Windows.Forms.CheckBox
    Friend WithEvents Button2 As System.Windows.Forms.Button
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox2 As System.Windows.Forms.PictureBox
    Friend WithEvents BackButton As System.Windows.Forms.Button

End Class
