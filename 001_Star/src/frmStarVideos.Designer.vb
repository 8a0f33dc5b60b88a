<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmStarVideos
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
        Me.lblVideos = New System.Windows.Forms.Label
        Me.lstVideos = New System.Windows.Forms.ListBox
        Me.SuspendLayout()
        '
        'lblVideos
        '
        Me.lblVideos.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblVideos.Location = New System.Drawing.Point(20, 15)
        Me.lblVideos.Name = "lblVideos"
        Me.lblVideos.Size = New System.Drawing.Size(600, 20)
        Me.lblVideos.TabIndex = 0
        Me.lblVideos.Text = "Double-click a training video to watch it"
        '
        'lstVideos
        '
        Me.lstVideos.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.lstVideos.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lstVideos.ItemHeight = 16
        Me.lstVideos.Location = New System.Drawing.Point(20, 42)
        Me.lstVideos.Name = "lstVideos"
        Me.lstVideos.Size = New System.Drawing.Size(500, 404)
        Me.lstVideos.Sorted = True
        Me.lstVideos.TabIndex = 1
        '
        'frmStarVideos
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(640, 460)
        Me.ControlBox = False
        Me.Controls.Add(Me.lstVideos)
        Me.Controls.Add(Me.lblVideos)
        Me.Name = "frmStarVideos"
        Me.Text = "Training Videos"
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents lblVideos As System.Windows.Forms.Label
    Friend WithEvents lstVideos As System.Windows.Forms.ListBox
End Class
