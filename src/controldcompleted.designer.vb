<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class controldcompleted
    Inherits System.Windows.Forms.UserControl

    'UserControl esegue l'override del metodo Dispose per pulire l'elenco dei componenti.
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

    'Richiesto da Progettazione Windows Form
    Private components As System.ComponentModel.IContainer

    'NOTA: la procedura che segue è richiesta da Progettazione Windows Form
    'Può essere modificata in Progettazione Windows Form.  
    'Non modificarla utilizzando l'editor del codice.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(controldcompleted))
        Me.ListDX = New System.Windows.Forms.ListView()
        Me.Timex = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.Filename = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.CmdClear_search = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'ListDX
        '
        Me.ListDX.Activation = System.Windows.Forms.ItemActivation.OneClick
        Me.ListDX.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.Timex, Me.Filename})
        Me.ListDX.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ListDX.HoverSelection = True
        Me.ListDX.Location = New System.Drawing.Point(3, 3)
        Me.ListDX.MultiSelect = False
        Me.ListDX.Name = "ListDX"
        Me.ListDX.Size = New System.Drawing.Size(504, 128)
        Me.ListDX.TabIndex = 1
        Me.ListDX.UseCompatibleStateImageBehavior = False
        Me.ListDX.View = System.Windows.Forms.View.Details
        '
        'Timex
        '
        Me.Timex.Text = "Date"
        Me.Timex.Width = 160
        '
        'Filename
        '
        Me.Filename.Text = "Filename"
        Me.Filename.Width = 313
        '
        'CmdClear_search
        '
        Me.CmdClear_search.BackColor = System.Drawing.Color.WhiteSmoke
        Me.CmdClear_search.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CmdClear_search.Image = CType(resources.GetObject("CmdClear_search.Image"), System.Drawing.Image)
        Me.CmdClear_search.Location = New System.Drawing.Point(513, 101)
        Me.CmdClear_search.Name = "CmdClear_search"
        Me.CmdClear_search.Size = New System.Drawing.Size(33, 30)
        Me.CmdClear_search.TabIndex = 43
        Me.CmdClear_search.UseVisualStyleBackColor = False
        '
        'controldcompleted
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Inherit
        Me.Controls.Add(Me.CmdClear_search)
        Me.Controls.Add(Me.ListDX)
        Me.Name = "controldcompleted"
        Me.Size = New System.Drawing.Size(549, 148)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents ListDX As System.Windows.Forms.ListView
    Friend WithEvents Timex As System.Windows.Forms.ColumnHeader
    Friend WithEvents Filename As System.Windows.Forms.ColumnHeader
    Friend WithEvents CmdClear_search As System.Windows.Forms.Button

End Class
