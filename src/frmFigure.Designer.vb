<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmFigure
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmFigure))
        Me.picFigure = New System.Windows.Forms.PictureBox
        CType(Me.picFigure, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'picFigure
        '
        Me.picFigure.BackColor = System.Drawing.Color.White
        Me.picFigure.Dock = System.Windows.Forms.DockStyle.Fill
        Me.picFigure.Location = New System.Drawing.Point(0, 0)
        Me.picFigure.Name = "picFigure"
        Me.picFigure.Size = New System.Drawing.Size(500, 400)
        Me.picFigure.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.picFigure.TabIndex = 0
        Me.picFigure.TabStop = False
        ' Loads ImageLocation at once, so a missing file throws where the Question Manager catches it.
        Me.picFigure.WaitOnLoad = True
        '
        'frmFigure
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(500, 400)
        Me.Controls.Add(Me.picFigure)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.Name = "frmFigure"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Figure"
        CType(Me.picFigure, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents picFigure As System.Windows.Forms.PictureBox
End Class
