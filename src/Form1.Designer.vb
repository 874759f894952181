<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Form1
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
        Me.BtnCompleteInstallation = New System.Windows.Forms.Button()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.LblStartHelp = New System.Windows.Forms.Label()
        Me.SuspendLayout()
        '
        'BtnCompleteInstallation
        '
        Me.BtnCompleteInstallation.Location = New System.Drawing.Point(60, 52)
        Me.BtnCompleteInstallation.Name = "BtnCompleteInstallation"
        Me.BtnCompleteInstallation.Size = New System.Drawing.Size(170, 151)
        Me.BtnCompleteInstallation.TabIndex = 0
        Me.BtnCompleteInstallation.Text = "Thankyou for downloading, please click here to complete the installation. When i" & _
            "nstalled fully , please restart the program. Thankyou."
        Me.BtnCompleteInstallation.UseVisualStyleBackColor = True
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(11, 14)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(264, 13)
        Me.Label1.TabIndex = 1
        Me.Label1.Text = "Thankyou for using the Pelsanex.co.uk MP3 Recorder"
        Me.Label1.Visible = False
        '
        'LblStartHelp
        '
        Me.LblStartHelp.AutoSize = True
        Me.LblStartHelp.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblStartHelp.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.LblStartHelp.Location = New System.Drawing.Point(47, 52)
        Me.LblStartHelp.Margin = New System.Windows.Forms.Padding(3)
        Me.LblStartHelp.MaximumSize = New System.Drawing.Size(200, 200)
        Me.LblStartHelp.Name = "LblStartHelp"
        Me.LblStartHelp.Size = New System.Drawing.Size(197, 108)
        Me.LblStartHelp.TabIndex = 2
        Me.LblStartHelp.Text = "Select where you want to save your files first, then when you're ready to record " & _
            "your PC speakers, click ""Start Recording""."
        Me.LblStartHelp.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.LblStartHelp.Visible = False
        '
        'Form1
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.ClientSize = New System.Drawing.Size(292, 266)
        Me.Controls.Add(Me.LblStartHelp)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.BtnCompleteInstallation)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "Form1"
        Me.Opacity = 0.98R
        Me.RightToLeftLayout = True
        Me.ShowIcon = False
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Pelsanex.co.uk MP3 Recorder"
        Me.TransparencyKey = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents BtnCompleteInstallation As System.Windows.Forms.Button
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents LblStartHelp As System.Windows.Forms.Label

End Class
