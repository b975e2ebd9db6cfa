<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmAbout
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmAbout))
        Me.rtxAbout = New System.Windows.Forms.RichTextBox
        Me.SuspendLayout()
        '
        'rtxAbout
        '
        Me.rtxAbout.BackColor = System.Drawing.SystemColors.Window
        Me.rtxAbout.Dock = System.Windows.Forms.DockStyle.Fill
        Me.rtxAbout.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.rtxAbout.Location = New System.Drawing.Point(0, 0)
        Me.rtxAbout.Name = "rtxAbout"
        Me.rtxAbout.ReadOnly = True
        Me.rtxAbout.Size = New System.Drawing.Size(527, 427)
        Me.rtxAbout.TabIndex = 1
        Me.rtxAbout.Text = resources.GetString("rtxAbout.Text")
        '
        'frmAbout
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(527, 427)
        Me.Controls.Add(Me.rtxAbout)
        Me.Name = "frmAbout"
        Me.Text = "About"
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents rtxAbout As System.Windows.Forms.RichTextBox
End Class
