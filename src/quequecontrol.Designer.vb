<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class quequecontrol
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(quequecontrol))
        Me.CmdViewURL = New System.Windows.Forms.Button()
        Me.CmdUpList = New System.Windows.Forms.Button()
        Me.CmdDownList = New System.Windows.Forms.Button()
        Me.CmdCancelQ = New System.Windows.Forms.Button()
        Me.ListQueue = New System.Windows.Forms.ListView()
        Me.URLsQx = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.SuspendLayout()
        '
        'CmdViewURL
        '
        Me.CmdViewURL.BackColor = System.Drawing.Color.WhiteSmoke
        Me.CmdViewURL.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CmdViewURL.Image = CType(resources.GetObject("CmdViewURL.Image"), System.Drawing.Image)
        Me.CmdViewURL.Location = New System.Drawing.Point(513, 3)
        Me.CmdViewURL.Name = "CmdViewURL"
        Me.CmdViewURL.Size = New System.Drawing.Size(33, 33)
        Me.CmdViewURL.TabIndex = 76
        Me.CmdViewURL.UseVisualStyleBackColor = False
        '
        'CmdUpList
        '
        Me.CmdUpList.BackColor = System.Drawing.Color.WhiteSmoke
        Me.CmdUpList.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CmdUpList.Image = CType(resources.GetObject("CmdUpList.Image"), System.Drawing.Image)
        Me.CmdUpList.Location = New System.Drawing.Point(434, 3)
        Me.CmdUpList.Name = "CmdUpList"
        Me.CmdUpList.Size = New System.Drawing.Size(33, 33)
        Me.CmdUpList.TabIndex = 74
        Me.CmdUpList.UseVisualStyleBackColor = False
        '
        'CmdDownList
        '
        Me.CmdDownList.BackColor = System.Drawing.Color.WhiteSmoke
        Me.CmdDownList.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CmdDownList.Image = CType(resources.GetObject("CmdDownList.Image"), System.Drawing.Image)
        Me.CmdDownList.Location = New System.Drawing.Point(434, 33)
        Me.CmdDownList.Name = "CmdDownList"
        Me.CmdDownList.Size = New System.Drawing.Size(33, 33)
        Me.CmdDownList.TabIndex = 73
        Me.CmdDownList.UseVisualStyleBackColor = False
        '
        'CmdCancelQ
        '
        Me.CmdCancelQ.BackColor = System.Drawing.Color.WhiteSmoke
        Me.CmdCancelQ.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CmdCancelQ.Image = CType(resources.GetObject("CmdCancelQ.Image"), System.Drawing.Image)
        Me.CmdCancelQ.Location = New System.Drawing.Point(434, 101)
        Me.CmdCancelQ.Name = "CmdCancelQ"
        Me.CmdCancelQ.Size = New System.Drawing.Size(33, 33)
        Me.CmdCancelQ.TabIndex = 72
        Me.CmdCancelQ.UseVisualStyleBackColor = False
        '
        'ListQueue
        '
        Me.ListQueue.Activation = System.Windows.Forms.ItemActivation.OneClick
        Me.ListQueue.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.URLsQx})
        Me.ListQueue.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ListQueue.HoverSelection = True
        Me.ListQueue.Location = New System.Drawing.Point(3, 3)
        Me.ListQueue.MultiSelect = False
        Me.ListQueue.Name = "ListQueue"
        Me.ListQueue.Size = New System.Drawing.Size(425, 131)
        Me.ListQueue.TabIndex = 79
        Me.ListQueue.UseCompatibleStateImageBehavior = False
        Me.ListQueue.View = System.Windows.Forms.View.Details
        '
        'URLsQx
        '
        Me.URLsQx.Text = "URLs in queue"
        Me.URLsQx.Width = 420
        '
        'quequecontrol
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Inherit
        Me.Controls.Add(Me.ListQueue)
        Me.Controls.Add(Me.CmdViewURL)
        Me.Controls.Add(Me.CmdUpList)
        Me.Controls.Add(Me.CmdDownList)
        Me.Controls.Add(Me.CmdCancelQ)
        Me.Name = "quequecontrol"
        Me.Size = New System.Drawing.Size(549, 148)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents CmdViewURL As System.Windows.Forms.Button
    Friend WithEvents CmdUpList As System.Windows.Forms.Button
    Friend WithEvents CmdDownList As System.Windows.Forms.Button
    Friend WithEvents CmdCancelQ As System.Windows.Forms.Button
    Friend WithEvents ListQueue As System.Windows.Forms.ListView
    Friend WithEvents URLsQx As System.Windows.Forms.ColumnHeader

End Class
