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
        Me.TextBox_Cost = New System.Windows.Forms.TextBox()
        Me.TextBox_Sell = New System.Windows.Forms.TextBox()
        Me.TextBox_Margin = New System.Windows.Forms.TextBox()
        Me.Label_Cost = New System.Windows.Forms.Label()
        Me.Label_Sell = New System.Windows.Forms.Label()
        Me.Label_Margin = New System.Windows.Forms.Label()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'TextBox_Cost
        '
        Me.TextBox_Cost.Location = New System.Drawing.Point(14, 15)
        Me.TextBox_Cost.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.TextBox_Cost.Name = "TextBox_Cost"
        Me.TextBox_Cost.Size = New System.Drawing.Size(116, 22)
        Me.TextBox_Cost.TabIndex = 0
        '
        'TextBox_Sell
        '
        Me.TextBox_Sell.Location = New System.Drawing.Point(14, 48)
        Me.TextBox_Sell.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.TextBox_Sell.Name = "TextBox_Sell"
        Me.TextBox_Sell.Size = New System.Drawing.Size(116, 22)
        Me.TextBox_Sell.TabIndex = 1
        '
        'TextBox_Margin
        '
        Me.TextBox_Margin.Location = New System.Drawing.Point(14, 81)
        Me.TextBox_Margin.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.TextBox_Margin.Name = "TextBox_Margin"
        Me.TextBox_Margin.Size = New System.Drawing.Size(116, 22)
        Me.TextBox_Margin.TabIndex = 2
        '
        'Label_Cost
        '
        Me.Label_Cost.AutoSize = True
        Me.Label_Cost.Font = New System.Drawing.Font("Palatino Linotype", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label_Cost.Location = New System.Drawing.Point(136, 16)
        Me.Label_Cost.Name = "Label_Cost"
        Me.Label_Cost.Size = New System.Drawing.Size(35, 18)
        Me.Label_Cost.TabIndex = 3
        Me.Label_Cost.Text = "Cost"
        '
        'Label_Sell
        '
        Me.Label_Sell.AutoSize = True
        Me.Label_Sell.Font = New System.Drawing.Font("Palatino Linotype", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label_Sell.Location = New System.Drawing.Point(136, 49)
        Me.Label_Sell.Name = "Label_Sell"
        Me.Label_Sell.Size = New System.Drawing.Size(29, 18)
        Me.Label_Sell.TabIndex = 4
        Me.Label_Sell.Text = "Sell"
        '
        'Label_Margin
        '
        Me.Label_Margin.AutoSize = True
        Me.Label_Margin.Font = New System.Drawing.Font("Palatino Linotype", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label_Margin.Location = New System.Drawing.Point(136, 82)
        Me.Label_Margin.Name = "Label_Margin"
        Me.Label_Margin.Size = New System.Drawing.Size(52, 18)
        Me.Label_Margin.TabIndex = 5
        Me.Label_Margin.Text = "Margin"
        '
        'Button1
        '
        Me.Button1.Font = New System.Drawing.Font("Palatino Linotype", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button1.Location = New System.Drawing.Point(14, 113)
        Me.Button1.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(174, 36)
        Me.Button1.TabIndex = 6
        Me.Button1.Text = "Calculate"
        Me.Button1.UseVisualStyleBackColor = True
        '
        'Form1
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 16.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(202, 164)
        Me.Controls.Add(Me.Button1)
        Me.Controls.Add(Me.Label_Margin)
        Me.Controls.Add(Me.Label_Sell)
        Me.Controls.Add(Me.Label_Cost)
        Me.Controls.Add(Me.TextBox_Margin)
        Me.Controls.Add(Me.TextBox_Sell)
        Me.Controls.Add(Me.TextBox_Cost)
        Me.Font = New System.Drawing.Font("Palatino Linotype", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.Name = "Form1"
        Me.Text = "PMCalc"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents TextBox_Cost As System.Windows.Forms.TextBox
    Friend WithEvents TextBox_Sell As System.Windows.Forms.TextBox
    Friend WithEvents TextBox_Margin As System.Windows.Forms.TextBox
    Friend WithEvents Label_Cost As System.Windows.Forms.Label
    Friend WithEvents Label_Sell As System.Windows.Forms.Label
    Friend WithEvents Label_Margin As System.Windows.Forms.Label
    Friend WithEvents Button1 As System.Windows.Forms.Button

End Class
