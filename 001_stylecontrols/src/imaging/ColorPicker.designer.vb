Namespace imaging
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ColorPicker
    Inherits System.Windows.Forms.UserControl

    'UserControl overrides dispose to clean up the component list.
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
        Me.Button1 = New System.Windows.Forms.Button()
        Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel()
        Me.r = New System.Windows.Forms.TrackBar()
        Me.g = New System.Windows.Forms.TrackBar()
        Me.b = New System.Windows.Forms.TrackBar()
        Me.PictureBox1 = New System.Windows.Forms.PictureBox()
        Me.TableLayoutPanel1.SuspendLayout()
        CType(Me.r, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.g, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.b, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Button1
        '
        Me.Button1.Dock = System.Windows.Forms.DockStyle.Top
        Me.Button1.Location = New System.Drawing.Point(0, 0)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(340, 23)
        Me.Button1.TabIndex = 0
        Me.Button1.Text = "click to choose color \/"
        Me.Button1.UseVisualStyleBackColor = True
        '
        'TableLayoutPanel1
        '
        Me.TableLayoutPanel1.ColumnCount = 2
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 90.0!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 10.0!))
        Me.TableLayoutPanel1.Controls.Add(Me.r, 0, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.g, 0, 1)
        Me.TableLayoutPanel1.Controls.Add(Me.b, 0, 2)
        Me.TableLayoutPanel1.Controls.Add(Me.PictureBox1, 1, 1)
        Me.TableLayoutPanel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel1.Location = New System.Drawing.Point(0, 23)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        Me.TableLayoutPanel1.RowCount = 3
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 33.33333!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 33.33333!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 33.33333!))
        Me.TableLayoutPanel1.Size = New System.Drawing.Size(340, 173)
        Me.TableLayoutPanel1.TabIndex = 1
        Me.TableLayoutPanel1.Visible = False
        '
        'r
        '
        Me.r.BackColor = System.Drawing.Color.MistyRose
        Me.r.Dock = System.Windows.Forms.DockStyle.Fill
        Me.r.LargeChange = 15
        Me.r.Location = New System.Drawing.Point(3, 3)
        Me.r.Maximum = 255
        Me.r.Name = "r"
        Me.r.Size = New System.Drawing.Size(300, 51)
        Me.r.TabIndex = 0
        Me.r.TickFrequency = 15
        '
        'g
        '
        Me.g.BackColor = System.Drawing.Color.FromArgb(CType(CType(100, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(100, Byte), Integer))
        Me.g.Dock = System.Windows.Forms.DockStyle.Fill
        Me.g.LargeChange = 15
        Me.g.Location = New System.Drawing.Point(3, 60)
        Me.g.Maximum = 255
        Me.g.Name = "g"
        Me.g.Size = New System.Drawing.Size(300, 51)
        Me.g.TabIndex = 2
        Me.g.TickFrequency = 15
        '
        'b
        '
        Me.b.BackColor = System.Drawing.Color.PaleTurquoise
        Me.b.Dock = System.Windows.Forms.DockStyle.Fill
        Me.b.LargeChange = 15
        Me.b.Location = New System.Drawing.Point(3, 117)
        Me.b.Maximum = 255
        Me.b.Name = "b"
        Me.b.Size = New System.Drawing.Size(300, 53)
        Me.b.TabIndex = 1
        Me.b.TickFrequency = 15
        '
        'PictureBox1
        '
        Me.PictureBox1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.PictureBox1.Location = New System.Drawing.Point(309, 60)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(28, 51)
        Me.PictureBox1.TabIndex = 3
        Me.PictureBox1.TabStop = False
        '
        'ColorPicker
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.TableLayoutPanel1)
        Me.Controls.Add(Me.Button1)
        Me.Name = "ColorPicker"
        Me.Size = New System.Drawing.Size(340, 196)
        Me.TableLayoutPanel1.ResumeLayout(False)
        Me.TableLayoutPanel1.PerformLayout()
        CType(Me.r, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.g, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.b, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents TableLayoutPanel1 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents r As System.Windows.Forms.TrackBar
    Friend WithEvents g As System.Windows.Forms.TrackBar
    Friend WithEvents b As System.Windows.Forms.TrackBar
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox

End Class
End Namespace
