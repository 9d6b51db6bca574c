<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmfr_pirmsdruka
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
        Me.PreviewControl1 = New FastReport.Preview.PreviewControl()
        Me.SuspendLayout()
        '
        'PreviewControl1
        '
        Me.PreviewControl1.BackColor = System.Drawing.SystemColors.AppWorkspace
        Me.PreviewControl1.Buttons = CType(((((((((((FastReport.PreviewButtons.Print Or FastReport.PreviewButtons.Save) _
            Or FastReport.PreviewButtons.Find) _
            Or FastReport.PreviewButtons.Zoom) _
            Or FastReport.PreviewButtons.Outline) _
            Or FastReport.PreviewButtons.PageSetup) _
            Or FastReport.PreviewButtons.Edit) _
            Or FastReport.PreviewButtons.Watermark) _
            Or FastReport.PreviewButtons.Navigator) _
            Or FastReport.PreviewButtons.Close) _
            Or FastReport.PreviewButtons.CopyPage) _
            Or FastReport.PreviewButtons.DeletePage, FastReport.PreviewButtons)
        Me.PreviewControl1.Clouds = FastReport.PreviewClouds.Off
        Me.PreviewControl1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.PreviewControl1.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.PreviewControl1.Location = New System.Drawing.Point(0, 0)
        Me.PreviewControl1.Name = "PreviewControl1"
        Me.PreviewControl1.PageOffset = New System.Drawing.Point(10, 10)
        Me.PreviewControl1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.PreviewControl1.SaveInitialDirectory = Nothing
        Me.PreviewControl1.Size = New System.Drawing.Size(964, 633)
        Me.PreviewControl1.TabIndex = 0
        Me.PreviewControl1.UIStyle = CType(11, FastReport.Utils.UIStyle)
        '
        'frmfr_pirmsdruka
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 16.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(964, 633)
        Me.Controls.Add(Me.PreviewControl1)
        Me.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(186, Byte))
        Me.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.Name = "frmfr_pirmsdruka"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Pirmsdrukas apskate"
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents PreviewControl1 As FastReport.Preview.PreviewControl
End Class
