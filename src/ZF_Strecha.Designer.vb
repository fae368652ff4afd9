<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ZF_Strecha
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
        Me.Button1 = New System.Windows.Forms.Button()
        Me.MenuStrip1 = New System.Windows.Forms.MenuStrip()
        Me.TvarStřechyToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.PlocháStřechaToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.SedlováStřechaToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ValbováAPolovalbováStřechaToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.PultováStřechaToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ObláStřechaPřibližnýVýpočetToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.MenuStrip1.SuspendLayout()
        Me.SuspendLayout()
        '
        'Button1
        '
        Me.Button1.BackColor = System.Drawing.Color.Fuchsia
        Me.Button1.Font = New System.Drawing.Font("Arial", 16.2!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.Button1.Location = New System.Drawing.Point(12, 428)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(142, 67)
        Me.Button1.TabIndex = 0
        Me.Button1.Text = "Zavřít"
        Me.Button1.UseVisualStyleBackColor = False
        '
        'MenuStrip1
        '
        Me.MenuStrip1.Font = New System.Drawing.Font("Arial", 13.8!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.MenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.TvarStřechyToolStripMenuItem})
        Me.MenuStrip1.Location = New System.Drawing.Point(0, 0)
        Me.MenuStrip1.Name = "MenuStrip1"
        Me.MenuStrip1.Size = New System.Drawing.Size(1156, 37)
        Me.MenuStrip1.TabIndex = 1
        Me.MenuStrip1.Text = "MenuStrip1"
        '
        'TvarStřechyToolStripMenuItem
        '
        Me.TvarStřechyToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.PlocháStřechaToolStripMenuItem, Me.SedlováStřechaToolStripMenuItem, Me.ValbováAPolovalbováStřechaToolStripMenuItem, Me.PultováStřechaToolStripMenuItem, Me.ObláStřechaPřibližnýVýpočetToolStripMenuItem})
        Me.TvarStřechyToolStripMenuItem.Name = "TvarStřechyToolStripMenuItem"
        Me.TvarStřechyToolStripMenuItem.Size = New System.Drawing.Size(258, 33)
        Me.TvarStřechyToolStripMenuItem.Text = "Zadání tvaru střechy"
        '
        'PlocháStřechaToolStripMenuItem
        '
        Me.PlocháStřechaToolStripMenuItem.Name = "PlocháStřechaToolStripMenuItem"
        Me.PlocháStřechaToolStripMenuItem.Size = New System.Drawing.Size(467, 34)
        Me.PlocháStřechaToolStripMenuItem.Text = "Plochá střecha"
        '
        'SedlováStřechaToolStripMenuItem
        '
        Me.SedlováStřechaToolStripMenuItem.Name = "SedlováStřechaToolStripMenuItem"
        Me.SedlováStřechaToolStripMenuItem.Size = New System.Drawing.Size(467, 34)
        Me.SedlováStřechaToolStripMenuItem.Text = "Sedlová střecha"
        '
        'ValbováAPolovalbováStřechaToolStripMenuItem
        '
        Me.ValbováAPolovalbováStřechaToolStripMenuItem.Name = "ValbováAPolovalbováStřechaToolStripMenuItem"
        Me.ValbováAPolovalbováStřechaToolStripMenuItem.Size = New System.Drawing.Size(467, 34)
        Me.ValbováAPolovalbováStřechaToolStripMenuItem.Text = "Valbová a polovalbová střecha"
        '
        'PultováStřechaToolStripMenuItem
        '
        Me.PultováStřechaToolStripMenuItem.Name = "PultováStřechaToolStripMenuItem"
        Me.PultováStřechaToolStripMenuItem.Size = New System.Drawing.Size(467, 34)
        Me.PultováStřechaToolStripMenuItem.Text = "Pultová střecha"
        '
        'ObláStřechaPřibližnýVýpočetToolStripMenuItem
        '
        Me.ObláStřechaPřibližnýVýpočetToolStripMenuItem.Name = "ObláStřechaPřibližnýVýpočetToolStripMenuItem"
        Me.ObláStřechaPřibližnýVýpočetToolStripMenuItem.Size = New System.Drawing.Size(467, 34)
        Me.ObláStřechaPřibližnýVýpočetToolStripMenuItem.Text = "Oblá střecha - přibližný výpočet"
        '
        'Label1
        '
        Me.Label1.Font = New System.Drawing.Font("Arial", 16.2!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.Label1.ForeColor = System.Drawing.Color.Blue
        Me.Label1.Location = New System.Drawing.Point(289, 0)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(867, 37)
        Me.Label1.TabIndex = 2
        Me.Label1.Text = "Nezadáno"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'ZF_Strecha
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(10.0!, 19.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1156, 517)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.Button1)
        Me.Controls.Add(Me.MenuStrip1)
        Me.Font = New System.Drawing.Font("Arial", 10.2!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.MainMenuStrip = Me.MenuStrip1
        Me.Margin = New System.Windows.Forms.Padding(4)
        Me.Name = "ZF_Strecha"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Zadání tvaru a rozměrů střechy"
        Me.MenuStrip1.ResumeLayout(False)
        Me.MenuStrip1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents MenuStrip1 As System.Windows.Forms.MenuStrip
    Friend WithEvents TvarStřechyToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents PlocháStřechaToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents SedlováStřechaToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ValbováAPolovalbováStřechaToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents PultováStřechaToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ObláStřechaPřibližnýVýpočetToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Label1 As System.Windows.Forms.Label
End Class
