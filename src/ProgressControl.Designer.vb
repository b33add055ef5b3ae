<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ProgressControl
    Inherits System.Windows.Forms.UserControl

    'UserControl will dispose the components it has.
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

    'Required by the UserControl Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the UserControl Designer
    'It can be modified using the UserControl Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.Lblfilename = New System.Windows.Forms.Label()
        Me.LblProgress = New System.Windows.Forms.Label()
        Me.Lbls = New System.Windows.Forms.Label()
        Me.LblID_0 = New System.Windows.Forms.Label()
        Me.ProgressBar_0 = New System.Windows.Forms.ProgressBar()
        Me.lblpcent_0 = New System.Windows.Forms.Label()
        Me.Lblstatus_0 = New System.Windows.Forms.Label()
        Me.Cmdcanceldown_0 = New System.Windows.Forms.Button()
        Me.LblID_1 = New System.Windows.Forms.Label()
        Me.ProgressBar_1 = New System.Windows.Forms.ProgressBar()
        Me.lblpcent_1 = New System.Windows.Forms.Label()
        Me.Lblstatus_1 = New System.Windows.Forms.Label()
        Me.Cmdcanceldown_1 = New System.Windows.Forms.Button()
        Me.LblID_2 = New System.Windows.Forms.Label()
        Me.ProgressBar_2 = New System.Windows.Forms.ProgressBar()
        Me.lblpcent_2 = New System.Windows.Forms.Label()
        Me.Lblstatus_2 = New System.Windows.Forms.Label()
        Me.Cmdcanceldown_2 = New System.Windows.Forms.Button()
        Me.LblID_3 = New System.Windows.Forms.Label()
        Me.ProgressBar_3 = New System.Windows.Forms.ProgressBar()
        Me.lblpcent_3 = New System.Windows.Forms.Label()
        Me.Lblstatus_3 = New System.Windows.Forms.Label()
        Me.Cmdcanceldown_3 = New System.Windows.Forms.Button()
        Me.LblID_4 = New System.Windows.Forms.Label()
        Me.ProgressBar_4 = New System.Windows.Forms.ProgressBar()
        Me.lblpcent_4 = New System.Windows.Forms.Label()
        Me.Lblstatus_4 = New System.Windows.Forms.Label()
        Me.Cmdcanceldown_4 = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'Lblfilename
        '
        Me.Lblfilename.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Lblfilename.Location = New System.Drawing.Point(3, 3)
        Me.Lblfilename.Name = "Lblfilename"
        Me.Lblfilename.Size = New System.Drawing.Size(290, 16)
        Me.Lblfilename.Text = "Filename"
        '
        'LblProgress
        '
        Me.LblProgress.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblProgress.Location = New System.Drawing.Point(300, 3)
        Me.LblProgress.Name = "LblProgress"
        Me.LblProgress.Size = New System.Drawing.Size(150, 16)
        Me.LblProgress.Text = "Progress"
        '
        'Lbls
        '
        Me.Lbls.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Lbls.Location = New System.Drawing.Point(520, 3)
        Me.Lbls.Name = "Lbls"
        Me.Lbls.Size = New System.Drawing.Size(90, 16)
        Me.Lbls.Text = "Status"
        '
        'LblID_0
        '
        Me.LblID_0.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblID_0.Location = New System.Drawing.Point(3, 25)
        Me.LblID_0.Name = "LblID_0"
        Me.LblID_0.Size = New System.Drawing.Size(290, 16)
        Me.LblID_0.Text = ""
        '
        'ProgressBar_0
        '
        Me.ProgressBar_0.Location = New System.Drawing.Point(300, 24)
        Me.ProgressBar_0.Name = "ProgressBar_0"
        Me.ProgressBar_0.Size = New System.Drawing.Size(150, 18)
        '
        'lblpcent_0
        '
        Me.lblpcent_0.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblpcent_0.Location = New System.Drawing.Point(455, 25)
        Me.lblpcent_0.Name = "lblpcent_0"
        Me.lblpcent_0.Size = New System.Drawing.Size(60, 16)
        Me.lblpcent_0.Text = "0/0"
        '
        'Lblstatus_0
        '
        Me.Lblstatus_0.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Lblstatus_0.Location = New System.Drawing.Point(520, 25)
        Me.Lblstatus_0.Name = "Lblstatus_0"
        Me.Lblstatus_0.Size = New System.Drawing.Size(90, 16)
        Me.Lblstatus_0.Text = ""
        '
        'Cmdcanceldown_0
        '
        Me.Cmdcanceldown_0.BackColor = System.Drawing.Color.WhiteSmoke
        Me.Cmdcanceldown_0.Location = New System.Drawing.Point(615, 22)
        Me.Cmdcanceldown_0.Name = "Cmdcanceldown_0"
        Me.Cmdcanceldown_0.Size = New System.Drawing.Size(22, 22)
        Me.Cmdcanceldown_0.Text = "X"
        Me.Cmdcanceldown_0.UseVisualStyleBackColor = False
        '
        'LblID_1
        '
        Me.LblID_1.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblID_1.Location = New System.Drawing.Point(3, 50)
        Me.LblID_1.Name = "LblID_1"
        Me.LblID_1.Size = New System.Drawing.Size(290, 16)
        Me.LblID_1.Text = ""
        '
        'ProgressBar_1
        '
        Me.ProgressBar_1.Location = New System.Drawing.Point(300, 49)
        Me.ProgressBar_1.Name = "ProgressBar_1"
        Me.ProgressBar_1.Size = New System.Drawing.Size(150, 18)
        '
        'lblpcent_1
        '
        Me.lblpcent_1.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblpcent_1.Location = New System.Drawing.Point(455, 50)
        Me.lblpcent_1.Name = "lblpcent_1"
        Me.lblpcent_1.Size = New System.Drawing.Size(60, 16)
        Me.lblpcent_1.Text = "0/0"
        '
        'Lblstatus_1
        '
        Me.Lblstatus_1.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Lblstatus_1.Location = New System.Drawing.Point(520, 50)
        Me.Lblstatus_1.Name = "Lblstatus_1"
        Me.Lblstatus_1.Size = New System.Drawing.Size(90, 16)
        Me.Lblstatus_1.Text = ""
        '
        'Cmdcanceldown_1
        '
        Me.Cmdcanceldown_1.BackColor = System.Drawing.Color.WhiteSmoke
        Me.Cmdcanceldown_1.Location = New System.Drawing.Point(615, 47)
        Me.Cmdcanceldown_1.Name = "Cmdcanceldown_1"
        Me.Cmdcanceldown_1.Size = New System.Drawing.Size(22, 22)
        Me.Cmdcanceldown_1.Text = "X"
        Me.Cmdcanceldown_1.UseVisualStyleBackColor = False
        '
        'LblID_2
        '
        Me.LblID_2.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblID_2.Location = New System.Drawing.Point(3, 75)
        Me.LblID_2.Name = "LblID_2"
        Me.LblID_2.Size = New System.Drawing.Size(290, 16)
        Me.LblID_2.Text = ""
        '
        'ProgressBar_2
        '
        Me.ProgressBar_2.Location = New System.Drawing.Point(300, 74)
        Me.ProgressBar_2.Name = "ProgressBar_2"
        Me.ProgressBar_2.Size = New System.Drawing.Size(150, 18)
        '
        'lblpcent_2
        '
        Me.lblpcent_2.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblpcent_2.Location = New System.Drawing.Point(455, 75)
        Me.lblpcent_2.Name = "lblpcent_2"
        Me.lblpcent_2.Size = New System.Drawing.Size(60, 16)
        Me.lblpcent_2.Text = "0/0"
        '
        'Lblstatus_2
        '
        Me.Lblstatus_2.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Lblstatus_2.Location = New System.Drawing.Point(520, 75)
        Me.Lblstatus_2.Name = "Lblstatus_2"
        Me.Lblstatus_2.Size = New System.Drawing.Size(90, 16)
        Me.Lblstatus_2.Text = ""
        '
        'Cmdcanceldown_2
        '
        Me.Cmdcanceldown_2.BackColor = System.Drawing.Color.WhiteSmoke
        Me.Cmdcanceldown_2.Location = New System.Drawing.Point(615, 72)
        Me.Cmdcanceldown_2.Name = "Cmdcanceldown_2"
        Me.Cmdcanceldown_2.Size = New System.Drawing.Size(22, 22)
        Me.Cmdcanceldown_2.Text = "X"
        Me.Cmdcanceldown_2.UseVisualStyleBackColor = False
        '
        'LblID_3
        '
        Me.LblID_3.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblID_3.Location = New System.Drawing.Point(3, 100)
        Me.LblID_3.Name = "LblID_3"
        Me.LblID_3.Size = New System.Drawing.Size(290, 16)
        Me.LblID_3.Text = ""
        '
        'ProgressBar_3
        '
        Me.ProgressBar_3.Location = New System.Drawing.Point(300, 99)
        Me.ProgressBar_3.Name = "ProgressBar_3"
        Me.ProgressBar_3.Size = New System.Drawing.Size(150, 18)
        '
        'lblpcent_3
        '
        Me.lblpcent_3.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblpcent_3.Location = New System.Drawing.Point(455, 100)
        Me.lblpcent_3.Name = "lblpcent_3"
        Me.lblpcent_3.Size = New System.Drawing.Size(60, 16)
        Me.lblpcent_3.Text = "0/0"
        '
        'Lblstatus_3
        '
        Me.Lblstatus_3.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Lblstatus_3.Location = New System.Drawing.Point(520, 100)
        Me.Lblstatus_3.Name = "Lblstatus_3"
        Me.Lblstatus_3.Size = New System.Drawing.Size(90, 16)
        Me.Lblstatus_3.Text = ""
        '
        'Cmdcanceldown_3
        '
        Me.Cmdcanceldown_3.BackColor = System.Drawing.Color.WhiteSmoke
        Me.Cmdcanceldown_3.Location = New System.Drawing.Point(615, 97)
        Me.Cmdcanceldown_3.Name = "Cmdcanceldown_3"
        Me.Cmdcanceldown_3.Size = New System.Drawing.Size(22, 22)
        Me.Cmdcanceldown_3.Text = "X"
        Me.Cmdcanceldown_3.UseVisualStyleBackColor = False
        '
        'LblID_4
        '
        Me.LblID_4.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblID_4.Location = New System.Drawing.Point(3, 125)
        Me.LblID_4.Name = "LblID_4"
        Me.LblID_4.Size = New System.Drawing.Size(290, 16)
        Me.LblID_4.Text = ""
        '
        'ProgressBar_4
        '
        Me.ProgressBar_4.Location = New System.Drawing.Point(300, 124)
        Me.ProgressBar_4.Name = "ProgressBar_4"
        Me.ProgressBar_4.Size = New System.Drawing.Size(150, 18)
        '
        'lblpcent_4
        '
        Me.lblpcent_4.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblpcent_4.Location = New System.Drawing.Point(455, 125)
        Me.lblpcent_4.Name = "lblpcent_4"
        Me.lblpcent_4.Size = New System.Drawing.Size(60, 16)
        Me.lblpcent_4.Text = "0/0"
        '
        'Lblstatus_4
        '
        Me.Lblstatus_4.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Lblstatus_4.Location = New System.Drawing.Point(520, 125)
        Me.Lblstatus_4.Name = "Lblstatus_4"
        Me.Lblstatus_4.Size = New System.Drawing.Size(90, 16)
        Me.Lblstatus_4.Text = ""
        '
        'Cmdcanceldown_4
        '
        Me.Cmdcanceldown_4.BackColor = System.Drawing.Color.WhiteSmoke
        Me.Cmdcanceldown_4.Location = New System.Drawing.Point(615, 122)
        Me.Cmdcanceldown_4.Name = "Cmdcanceldown_4"
        Me.Cmdcanceldown_4.Size = New System.Drawing.Size(22, 22)
        Me.Cmdcanceldown_4.Text = "X"
        Me.Cmdcanceldown_4.UseVisualStyleBackColor = False
        '
        'ProgressControl
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Inherit
        Me.Controls.Add(Me.Lblfilename)
        Me.Controls.Add(Me.LblProgress)
        Me.Controls.Add(Me.Lbls)
        Me.Controls.Add(Me.LblID_0)
        Me.Controls.Add(Me.ProgressBar_0)
        Me.Controls.Add(Me.lblpcent_0)
        Me.Controls.Add(Me.Lblstatus_0)
        Me.Controls.Add(Me.Cmdcanceldown_0)
        Me.Controls.Add(Me.LblID_1)
        Me.Controls.Add(Me.ProgressBar_1)
        Me.Controls.Add(Me.lblpcent_1)
        Me.Controls.Add(Me.Lblstatus_1)
        Me.Controls.Add(Me.Cmdcanceldown_1)
        Me.Controls.Add(Me.LblID_2)
        Me.Controls.Add(Me.ProgressBar_2)
        Me.Controls.Add(Me.lblpcent_2)
        Me.Controls.Add(Me.Lblstatus_2)
        Me.Controls.Add(Me.Cmdcanceldown_2)
        Me.Controls.Add(Me.LblID_3)
        Me.Controls.Add(Me.ProgressBar_3)
        Me.Controls.Add(Me.lblpcent_3)
        Me.Controls.Add(Me.Lblstatus_3)
        Me.Controls.Add(Me.Cmdcanceldown_3)
        Me.Controls.Add(Me.LblID_4)
        Me.Controls.Add(Me.ProgressBar_4)
        Me.Controls.Add(Me.lblpcent_4)
        Me.Controls.Add(Me.Lblstatus_4)
        Me.Controls.Add(Me.Cmdcanceldown_4)
        Me.Name = "ProgressControl"
        Me.Size = New System.Drawing.Size(643, 148)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents Lblfilename As System.Windows.Forms.Label
    Friend WithEvents LblProgress As System.Windows.Forms.Label
    Friend WithEvents Lbls As System.Windows.Forms.Label
    Friend WithEvents LblID_0 As System.Windows.Forms.Label
    Friend WithEvents ProgressBar_0 As System.Windows.Forms.ProgressBar
    Friend WithEvents lblpcent_0 As System.Windows.Forms.Label
    Friend WithEvents Lblstatus_0 As System.Windows.Forms.Label
    Friend WithEvents Cmdcanceldown_0 As System.Windows.Forms.Button
    Friend WithEvents LblID_1 As System.Windows.Forms.Label
    Friend WithEvents ProgressBar_1 As System.Windows.Forms.ProgressBar
    Friend WithEvents lblpcent_1 As System.Windows.Forms.Label
    Friend WithEvents Lblstatus_1 As System.Windows.Forms.Label
    Friend WithEvents Cmdcanceldown_1 As System.Windows.Forms.Button
    Friend WithEvents LblID_2 As System.Windows.Forms.Label
    Friend WithEvents ProgressBar_2 As System.Windows.Forms.ProgressBar
    Friend WithEvents lblpcent_2 As System.Windows.Forms.Label
    Friend WithEvents Lblstatus_2 As System.Windows.Forms.Label
    Friend WithEvents Cmdcanceldown_2 As System.Windows.Forms.Button
    Friend WithEvents LblID_3 As System.Windows.Forms.Label
    Friend WithEvents ProgressBar_3 As System.Windows.Forms.ProgressBar
    Friend WithEvents lblpcent_3 As System.Windows.Forms.Label
    Friend WithEvents Lblstatus_3 As System.Windows.Forms.Label
    Friend WithEvents Cmdcanceldown_3 As System.Windows.Forms.Button
    Friend WithEvents LblID_4 As System.Windows.Forms.Label
    Friend WithEvents ProgressBar_4 As System.Windows.Forms.ProgressBar
    Friend WithEvents lblpcent_4 As System.Windows.Forms.Label
    Friend WithEvents Lblstatus_4 As System.Windows.Forms.Label
    Friend WithEvents Cmdcanceldown_4 As System.Windows.Forms.Button

End Class
