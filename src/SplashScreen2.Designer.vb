<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class SplashScreen2
    Inherits System.Windows.Forms.Form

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

    Private components As System.ComponentModel.IContainer

    Friend WithEvents LabelAutoren As System.Windows.Forms.Label

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(SplashScreen2))
        Me.LabelAutoren = New System.Windows.Forms.Label()
        Me.SuspendLayout()
        '
        'LabelAutoren
        '
        Me.LabelAutoren.AutoSize = True
        Me.LabelAutoren.BackColor = System.Drawing.Color.Transparent
        Me.LabelAutoren.Font = New System.Drawing.Font("Arial", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelAutoren.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.LabelAutoren.Location = New System.Drawing.Point(6, 22)
        Me.LabelAutoren.Name = "LabelAutoren"
        Me.LabelAutoren.Size = New System.Drawing.Size(582, 408)
        Me.LabelAutoren.TabIndex = 20
        Me.LabelAutoren.Text = resources.GetString("LabelAutoren.Text")
        Me.LabelAutoren.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'SplashScreen2
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.Window
        Me.BackgroundImage = My.Resources.Resources.DorvoTraScreen1
        Me.ClientSize = New System.Drawing.Size(598, 459)
        Me.ControlBox = False
        Me.Controls.Add(Me.LabelAutoren)
        Me.ForeColor = System.Drawing.Color.Transparent
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "SplashScreen2"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

End Class
