<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Form_Bundle
    Inherits System.Windows.Forms.Form

    'Form esegue l'override del metodo Dispose per pulire l'elenco dei componenti.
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
    'Non modificarla nell'editor del codice.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.ProgressBar_DWL = New System.Windows.Forms.ProgressBar
        Me.Button_Install_Bundle = New System.Windows.Forms.Button
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.Label4 = New System.Windows.Forms.Label
        Me.TB_Proxy_Password = New System.Windows.Forms.TextBox
        Me.Label3 = New System.Windows.Forms.Label
        Me.TB_Proxy_Port = New System.Windows.Forms.TextBox
        Me.Label2 = New System.Windows.Forms.Label
        Me.TB_Proxy_User = New System.Windows.Forms.TextBox
        Me.Label1 = New System.Windows.Forms.Label
        Me.TB_Proxy_URL = New System.Windows.Forms.TextBox
        Me.Label_Info = New System.Windows.Forms.Label
        Me.Button_Cancel = New System.Windows.Forms.Button
        Me.GroupBox1.SuspendLayout()
        Me.SuspendLayout()
        '
        'ProgressBar_DWL
        '
        Me.ProgressBar_DWL.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ProgressBar_DWL.Location = New System.Drawing.Point(9, 37)
        Me.ProgressBar_DWL.Name = "ProgressBar_DWL"
        Me.ProgressBar_DWL.Size = New System.Drawing.Size(362, 13)
        Me.ProgressBar_DWL.TabIndex = 0
        '
        'Button_Install_Bundle
        '
        Me.Button_Install_Bundle.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Button_Install_Bundle.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Button_Install_Bundle.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button_Install_Bundle.Location = New System.Drawing.Point(9, 10)
        Me.Button_Install_Bundle.Name = "Button_Install_Bundle"
        Me.Button_Install_Bundle.Size = New System.Drawing.Size(291, 23)
        Me.Button_Install_Bundle.TabIndex = 114
        Me.Button_Install_Bundle.Text = "waiting installation bundle..."
        Me.Button_Install_Bundle.UseVisualStyleBackColor = True
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.Label4)
        Me.GroupBox1.Controls.Add(Me.TB_Proxy_Password)
        Me.GroupBox1.Controls.Add(Me.Label3)
        Me.GroupBox1.Controls.Add(Me.TB_Proxy_Port)
        Me.GroupBox1.Controls.Add(Me.Label2)
        Me.GroupBox1.Controls.Add(Me.TB_Proxy_User)
        Me.GroupBox1.Controls.Add(Me.Label1)
        Me.GroupBox1.Controls.Add(Me.TB_Proxy_URL)
        Me.GroupBox1.Location = New System.Drawing.Point(9, 160)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(362, 78)
        Me.GroupBox1.TabIndex = 115
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Proxy config"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(178, 48)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(53, 13)
        Me.Label4.TabIndex = 7
        Me.Label4.Text = "Password"
        '
        'TB_Proxy_Password
        '
        Me.TB_Proxy_Password.Location = New System.Drawing.Point(237, 45)
        Me.TB_Proxy_Password.Name = "TB_Proxy_Password"
        Me.TB_Proxy_Password.PasswordChar = Global.Microsoft.VisualBasic.ChrW(42)
        Me.TB_Proxy_Password.Size = New System.Drawing.Size(111, 20)
        Me.TB_Proxy_Password.TabIndex = 3
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(256, 22)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(26, 13)
        Me.Label3.TabIndex = 5
        Me.Label3.Text = "Port"
        '
        'TB_Proxy_Port
        '
        Me.TB_Proxy_Port.Location = New System.Drawing.Point(291, 19)
        Me.TB_Proxy_Port.Name = "TB_Proxy_Port"
        Me.TB_Proxy_Port.Size = New System.Drawing.Size(57, 20)
        Me.TB_Proxy_Port.TabIndex = 1
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(10, 48)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(29, 13)
        Me.Label2.TabIndex = 3
        Me.Label2.Text = "User"
        '
        'TB_Proxy_User
        '
        Me.TB_Proxy_User.Location = New System.Drawing.Point(45, 45)
        Me.TB_Proxy_User.Name = "TB_Proxy_User"
        Me.TB_Proxy_User.Size = New System.Drawing.Size(120, 20)
        Me.TB_Proxy_User.TabIndex = 2
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(10, 22)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(29, 13)
        Me.Label1.TabIndex = 1
        Me.Label1.Text = "URL"
        '
        'TB_Proxy_URL
        '
        Me.TB_Proxy_URL.Location = New System.Drawing.Point(45, 19)
        Me.TB_Proxy_URL.Name = "TB_Proxy_URL"
        Me.TB_Proxy_URL.Size = New System.Drawing.Size(193, 20)
        Me.TB_Proxy_URL.TabIndex = 0
        '
        'Label_Info
        '
        Me.Label_Info.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label_Info.BackColor = System.Drawing.Color.Gold
        Me.Label_Info.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label_Info.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label_Info.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label_Info.ForeColor = System.Drawing.Color.Black
        Me.Label_Info.Location = New System.Drawing.Point(3, 57)
        Me.Label_Info.Name = "Label_Info"
        Me.Label_Info.Size = New System.Drawing.Size(376, 91)
        Me.Label_Info.TabIndex = 116
        Me.Label_Info.Text = "To register the software you should install at least a software offered by one o" & _
            "f our advertiser." & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "To continue with " & _
            "the unregistered version, simply skip the installation."
        Me.Label_Info.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Button_Cancel
        '
        Me.Button_Cancel.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Button_Cancel.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Button_Cancel.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button_Cancel.Location = New System.Drawing.Point(310, 10)
        Me.Button_Cancel.Name = "Button_Cancel"
        Me.Button_Cancel.Size = New System.Drawing.Size(61, 23)
        Me.Button_Cancel.TabIndex = 117
        Me.Button_Cancel.Text = "Cancel"
        Me.Button_Cancel.UseVisualStyleBackColor = True
        '
        'Form_Bundle
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(384, 154)
        Me.Controls.Add(Me.Button_Cancel)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.Button_Install_Bundle)
        Me.Controls.Add(Me.ProgressBar_DWL)
        Me.Controls.Add(Me.Label_Info)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "Form_Bundle"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "%PRG NAME% - Bundle Download"
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents ProgressBar_DWL As System.Windows.Forms.ProgressBar
    Friend WithEvents Button_Install_Bundle As System.Windows.Forms.Button
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents TB_Proxy_URL As System.Windows.Forms.TextBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents TB_Proxy_Password As System.Windows.Forms.TextBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents TB_Proxy_Port As System.Windows.Forms.TextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents TB_Proxy_User As System.Windows.Forms.TextBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label_Info As System.Windows.Forms.Label
    Friend WithEvents Button_Cancel As System.Windows.Forms.Button
End Class
