<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Form_Bundle_Q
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Form_Bundle_Q))
        Me.Label_Bundle = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Button_Continue = New System.Windows.Forms.Button()
        Me.Button_Donate = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'Label_Bundle
        '
        Me.Label_Bundle.BackColor = System.Drawing.Color.White
        Me.Label_Bundle.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label_Bundle.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label_Bundle.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label_Bundle.ForeColor = System.Drawing.Color.Black
        Me.Label_Bundle.Location = New System.Drawing.Point(12, 9)
        Me.Label_Bundle.Name = "Label_Bundle"
        Me.Label_Bundle.Padding = New System.Windows.Forms.Padding(3)
        Me.Label_Bundle.Size = New System.Drawing.Size(386, 169)
        Me.Label_Bundle.TabIndex = 113
        Me.Label_Bundle.Text = resources.GetString("Label_Bundle.Text")
        '
        'Label1
        '
        Me.Label1.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Label1.BackColor = System.Drawing.Color.Lavender
        Me.Label1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label1.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ForeColor = System.Drawing.Color.Black
        Me.Label1.Location = New System.Drawing.Point(-9, 228)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(429, 23)
        Me.Label1.TabIndex = 117
        Me.Label1.Text = "== this window will not be displayed anymore =="
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Button_Continue
        '
        Me.Button_Continue.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Button_Continue.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Button_Continue.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button_Continue.Location = New System.Drawing.Point(25, 185)
        Me.Button_Continue.Name = "Button_Continue"
        Me.Button_Continue.Size = New System.Drawing.Size(136, 34)
        Me.Button_Continue.TabIndex = 1
        Me.Button_Continue.Text = "CONTINUE"
        Me.Button_Continue.UseVisualStyleBackColor = True
        '
        'Button_Donate
        '
        Me.Button_Donate.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Button_Donate.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Button_Donate.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button_Donate.Location = New System.Drawing.Point(201, 185)
        Me.Button_Donate.Name = "Button_Donate"
        Me.Button_Donate.Size = New System.Drawing.Size(177, 34)
        Me.Button_Donate.TabIndex = 2
        Me.Button_Donate.Text = "Donate with PayPal"
        Me.Button_Donate.UseVisualStyleBackColor = True
        '
        'Form_Bundle_Q
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.WhiteSmoke
        Me.ClientSize = New System.Drawing.Size(406, 255)
        Me.Controls.Add(Me.Button_Donate)
        Me.Controls.Add(Me.Button_Continue)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.Label_Bundle)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "Form_Bundle_Q"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents Label_Bundle As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Button_Continue As System.Windows.Forms.Button
    Friend WithEvents Button_Donate As System.Windows.Forms.Button
End Class
