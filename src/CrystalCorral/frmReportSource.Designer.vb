Namespace CrystalCorral
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmReportSource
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
        Me.cbDSN = New System.Windows.Forms.ComboBox()
        Me.SuspendLayout()
        '
        'cbDSN
        '
        Me.cbDSN.Dock = System.Windows.Forms.DockStyle.Top
        Me.cbDSN.FormattingEnabled = True
        Me.cbDSN.Location = New System.Drawing.Point(0, 0)
        Me.cbDSN.Name = "cbDSN"
        Me.cbDSN.Size = New System.Drawing.Size(284, 21)
        Me.cbDSN.Sorted = True
        Me.cbDSN.TabIndex = 5
        '
        'frmReportSource
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(284, 22)
        Me.Controls.Add(Me.cbDSN)
        Me.Name = "frmReportSource"
        Me.Text = "Choose DNS"
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents cbDSN As System.Windows.Forms.ComboBox
End Class
End Namespace
