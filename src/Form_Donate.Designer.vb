<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Form_Donate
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
        Me.Label_Info = New System.Windows.Forms.Label()
        Me.Button_PayPal = New System.Windows.Forms.Button()
        Me.Button_Mobile = New System.Windows.Forms.Button()
        Me.Label_Email = New System.Windows.Forms.Label()
        Me.TB_Email = New System.Windows.Forms.TextBox()
        Me.Label_TID = New System.Windows.Forms.Label()
        Me.TB_TID = New System.Windows.Forms.TextBox()
        Me.Button_Register = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'Label_Info
        '
        Me.Label_Info.BackColor = System.Drawing.Color.Transparent
        Me.Label_Info.ForeColor = System.Drawing.Color.Black
        Me.Label_Info.Location = New System.Drawing.Point(12, 9)
        Me.Label_Info.Name = "Label_Info"
        Me.Label_Info.Size = New System.Drawing.Size(415, 42)
        Me.Label_Info.TabIndex = 0
        Me.Label_Info.Text = "Label_Info"
        '
        'Button_PayPal
        '
        Me.Button_PayPal.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Button_PayPal.Location = New System.Drawing.Point(12, 58)
        Me.Button_PayPal.Name = "Button_PayPal"
        Me.Button_PayPal.Size = New System.Drawing.Size(200, 30)
        Me.Button_PayPal.TabIndex = 1
        Me.Button_PayPal.Text = "Donate with PayPal"
        Me.Button_PayPal.UseVisualStyleBackColor = True
        '
        'Button_Mobile
        '
        Me.Button_Mobile.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Button_Mobile.Location = New System.Drawing.Point(227, 58)
        Me.Button_Mobile.Name = "Button_Mobile"
        Me.Button_Mobile.Size = New System.Drawing.Size(200, 30)
        Me.Button_Mobile.TabIndex = 2
        Me.Button_Mobile.Text = "Donate by mobile"
        Me.Button_Mobile.UseVisualStyleBackColor = True
        '
        'Label_Email
        '
        Me.Label_Email.Location = New System.Drawing.Point(12, 103)
        Me.Label_Email.Name = "Label_Email"
        Me.Label_Email.Size = New System.Drawing.Size(92, 18)
        Me.Label_Email.TabIndex = 3
        Me.Label_Email.Text = "Email:"
        '
        'TB_Email
        '
        Me.TB_Email.Location = New System.Drawing.Point(110, 100)
        Me.TB_Email.Name = "TB_Email"
        Me.TB_Email.Size = New System.Drawing.Size(317, 20)
        Me.TB_Email.TabIndex = 4
        '
        'Label_TID
        '
        Me.Label_TID.Location = New System.Drawing.Point(12, 129)
        Me.Label_TID.Name = "Label_TID"
        Me.Label_TID.Size = New System.Drawing.Size(92, 18)
        Me.Label_TID.TabIndex = 5
        Me.Label_TID.Text = "Transaction ID:"
        '
        'TB_TID
        '
        Me.TB_TID.Location = New System.Drawing.Point(110, 126)
        Me.TB_TID.Name = "TB_TID"
        Me.TB_TID.Size = New System.Drawing.Size(317, 20)
        Me.TB_TID.TabIndex = 6
        '
        'Button_Register
        '
        Me.Button_Register.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Button_Register.Location = New System.Drawing.Point(227, 155)
        Me.Button_Register.Name = "Button_Register"
        Me.Button_Register.Size = New System.Drawing.Size(200, 30)
        Me.Button_Register.TabIndex = 7
        Me.Button_Register.Text = "Register"
        Me.Button_Register.UseVisualStyleBackColor = True
        '
        'Form_Donate
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.White
        Me.ClientSize = New System.Drawing.Size(439, 197)
        Me.Controls.Add(Me.Button_Register)
        Me.Controls.Add(Me.TB_TID)
        Me.Controls.Add(Me.Label_TID)
        Me.Controls.Add(Me.TB_Email)
        Me.Controls.Add(Me.Label_Email)
        Me.Controls.Add(Me.Button_Mobile)
        Me.Controls.Add(Me.Button_PayPal)
        Me.Controls.Add(Me.Label_Info)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "Form_Donate"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Donate and register"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Label_Info As System.Windows.Forms.Label
    Friend WithEvents Button_PayPal As System.Windows.Forms.Button
    Friend WithEvents Button_Mobile As System.Windows.Forms.Button
    Friend WithEvents Label_Email As System.Windows.Forms.Label
    Friend WithEvents TB_Email As System.Windows.Forms.TextBox
    Friend WithEvents Label_TID As System.Windows.Forms.Label
    Friend WithEvents TB_TID As System.Windows.Forms.TextBox
    Friend WithEvents Button_Register As System.Windows.Forms.Button
End Class
