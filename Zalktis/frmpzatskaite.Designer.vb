<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class frmpzatskaite
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()>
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
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Me.Command1 = New System.Windows.Forms.Button()
        Me.Command2 = New System.Windows.Forms.Button()
        Me.Command3 = New System.Windows.Forms.Button()
        Me.Command4 = New System.Windows.Forms.Button()
        Me.Command5 = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'Command1
        '
        Me.Command1.Location = New System.Drawing.Point(30, 15)
        Me.Command1.Name = "Command1"
        Me.Command1.Size = New System.Drawing.Size(240, 40)
        Me.Command1.TabIndex = 0
        Me.Command1.Text = "Preču apgrozījumu pārskats"
        Me.Command1.UseVisualStyleBackColor = True
        '
        'Command2
        '
        Me.Command2.Location = New System.Drawing.Point(30, 61)
        Me.Command2.Name = "Command2"
        Me.Command2.Size = New System.Drawing.Size(240, 40)
        Me.Command2.TabIndex = 1
        Me.Command2.Text = "Preču kustības pārskats"
        Me.Command2.UseVisualStyleBackColor = True
        '
        'Command3
        '
        Me.Command3.Location = New System.Drawing.Point(30, 107)
        Me.Command3.Name = "Command3"
        Me.Command3.Size = New System.Drawing.Size(240, 40)
        Me.Command3.TabIndex = 2
        Me.Command3.Text = "Realizācijas apgrozījumu pārskats"
        Me.Command3.UseVisualStyleBackColor = True
        '
        'Command4
        '
        Me.Command4.Location = New System.Drawing.Point(30, 153)
        Me.Command4.Name = "Command4"
        Me.Command4.Size = New System.Drawing.Size(240, 40)
        Me.Command4.TabIndex = 3
        Me.Command4.Text = "Preču kustības pārskats pa kontiem"
        Me.Command4.UseVisualStyleBackColor = True
        '
        'Command5
        '
        Me.Command5.Location = New System.Drawing.Point(30, 199)
        Me.Command5.Name = "Command5"
        Me.Command5.Size = New System.Drawing.Size(240, 40)
        Me.Command5.TabIndex = 4
        Me.Command5.Text = "Krājumu inventarizācijas akts"
        Me.Command5.UseVisualStyleBackColor = True
        '
        'frmpzatskaite
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(300, 255)
        Me.Controls.Add(Me.Command1)
        Me.Controls.Add(Me.Command2)
        Me.Controls.Add(Me.Command3)
        Me.Controls.Add(Me.Command4)
        Me.Controls.Add(Me.Command5)
        Me.Name = "frmpzatskaite"
        Me.Text = "Noliktavas atskaites"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Public WithEvents Command1 As System.Windows.Forms.Button
    Public WithEvents Command2 As System.Windows.Forms.Button
    Public WithEvents Command3 As System.Windows.Forms.Button
    Public WithEvents Command4 As System.Windows.Forms.Button
    Public WithEvents Command5 As System.Windows.Forms.Button
End Class
