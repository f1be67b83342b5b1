Namespace controls.templates
    <Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
    Partial Class FullWebBrowser
        Inherits System.Windows.Forms.UserControl

        'UserControl 覆寫 Dispose 以清除元件清單。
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

        '為 Windows Form 設計工具的必要項
        Private components As System.ComponentModel.IContainer

        '注意:  以下為 Windows Form 設計工具所需的程序
        '可以使用 Windows Form 設計工具進行修改。
        '請不要使用程式碼編輯器進行修改。
        <System.Diagnostics.DebuggerStepThrough()> _
        Private Sub InitializeComponent()
            Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FullWebBrowser))
            Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel()
            Me.BackButton = New style_controls.GradientControls.styles.CustomButton()
            Me.ForwardButton = New style_controls.GradientControls.styles.CustomButton()
            Me.UrlContainer = New System.Windows.Forms.TextBox()
            Me.NavigationButton = New style_controls.GradientControls.styles.CustomButton()
            Me.WebBrowser = New System.Windows.Forms.WebBrowser()
            Me.BackgroundWorker1 = New System.ComponentModel.BackgroundWorker()
            Me.TableLayoutPanel1.SuspendLayout()
            Me.SuspendLayout()
            '
            'TableLayoutPanel1
            '
            Me.TableLayoutPanel1.ColumnCount = 4
            Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
            Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
            Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
            Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
            Me.TableLayoutPanel1.Controls.Add(Me.BackButton, 0, 0)
            Me.TableLayoutPanel1.Controls.Add(Me.ForwardButton, 1, 0)
            Me.TableLayoutPanel1.Controls.Add(Me.UrlContainer, 3, 0)
            Me.TableLayoutPanel1.Controls.Add(Me.NavigationButton, 2, 0)
            Me.TableLayoutPanel1.Controls.Add(Me.WebBrowser, 0, 1)
            Me.TableLayoutPanel1.Dock = System.Windows.Forms.DockStyle.Fill
            Me.TableLayoutPanel1.Location = New System.Drawing.Point(0, 0)
            Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
            Me.TableLayoutPanel1.Padding = New System.Windows.Forms.Padding(0, 3, 0, 0)
            Me.TableLayoutPanel1.RowCount = 2
            Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle())
            Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
            Me.TableLayoutPanel1.Size = New System.Drawing.Size(271, 319)
            Me.TableLayoutPanel1.TabIndex = 0
            '
            'BackButton
            '
            Me.BackButton.BorderColor = System.Drawing.Color.Silver
            Me.BackButton.BorderSize = 0
            Me.BackButton.DoAnimate = True
            Me.BackButton.ForeColor = System.Drawing.Color.White
            Me.BackButton.GradientColorArray = CType(resources.GetObject("BackButton.GradientColorArray"), System.Collections.Generic.List(Of System.Drawing.Color))
            Me.BackButton.GradientPositions = CType(resources.GetObject("BackButton.GradientPositions"), System.Collections.Generic.List(Of Single))
            Me.BackButton.Location = New System.Drawing.Point(3, 6)
            Me.BackButton.Name = "BackButton"
            Me.BackButton.Size = New System.Drawing.Size(26, 20)
            Me.BackButton.TabIndex = 0
            Me.BackButton.Text = "<<"
            Me.BackButton.TextAlinment_horizantal = System.Drawing.StringAlignment.Center
            Me.BackButton.TextAlinment_vertical = System.Drawing.StringAlignment.Center
            '
            'ForwardButton
            '
            Me.ForwardButton.BorderColor = System.Drawing.Color.Silver
            Me.ForwardButton.BorderSize = 0
            Me.ForwardButton.DoAnimate = True
            Me.ForwardButton.ForeColor = System.Drawing.Color.White
            Me.ForwardButton.GradientColorArray = CType(resources.GetObject("ForwardButton.GradientColorArray"), System.Collections.Generic.List(Of System.Drawing.Color))
            Me.ForwardButton.GradientPositions = CType(resources.GetObject("ForwardButton.GradientPositions"), System.Collections.Generic.List(Of Single))
            Me.ForwardButton.Location = New System.Drawing.Point(35, 6)
            Me.ForwardButton.Name = "ForwardButton"
            Me.ForwardButton.Size = New System.Drawing.Size(30, 20)
            Me.ForwardButton.TabIndex = 1
            Me.ForwardButton.Text = ">>"
            Me.ForwardButton.TextAlinment_horizantal = System.Drawing.StringAlignment.Center
            Me.ForwardButton.TextAlinment_vertical = System.Drawing.StringAlignment.Center
            '
            'UrlContainer
            '
            Me.UrlContainer.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                        Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
            Me.UrlContainer.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Suggest
            Me.UrlContainer.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.AllUrl
            Me.UrlContainer.Location = New System.Drawing.Point(105, 6)
            Me.UrlContainer.Name = "UrlContainer"
            Me.UrlContainer.Size = New System.Drawing.Size(163, 20)
            Me.UrlContainer.TabIndex = 3
            Me.UrlContainer.WordWrap = False
            '
            'NavigationButton
            '
            Me.NavigationButton.BorderColor = System.Drawing.Color.Silver
            Me.NavigationButton.BorderSize = 0
            Me.NavigationButton.DoAnimate = True
            Me.NavigationButton.ForeColor = System.Drawing.Color.White
            Me.NavigationButton.GradientColorArray = CType(resources.GetObject("NavigationButton.GradientColorArray"), System.Collections.Generic.List(Of System.Drawing.Color))
            Me.NavigationButton.GradientPositions = CType(resources.GetObject("NavigationButton.GradientPositions"), System.Collections.Generic.List(Of Single))
            Me.NavigationButton.Location = New System.Drawing.Point(71, 6)
            Me.NavigationButton.Name = "NavigationButton"
            Me.NavigationButton.Size = New System.Drawing.Size(28, 20)
            Me.NavigationButton.TabIndex = 2
            Me.NavigationButton.Text = "GO"
            Me.NavigationButton.TextAlinment_horizantal = System.Drawing.StringAlignment.Center
            Me.NavigationButton.TextAlinment_vertical = System.Drawing.StringAlignment.Center
            '
            'WebBrowser
            '
            Me.TableLayoutPanel1.SetColumnSpan(Me.WebBrowser, 4)
            Me.WebBrowser.Dock = System.Windows.Forms.DockStyle.Fill
            Me.WebBrowser.Location = New System.Drawing.Point(3, 32)
            Me.WebBrowser.MinimumSize = New System.Drawing.Size(20, 20)
            Me.WebBrowser.Name = "WebBrowser"
            Me.WebBrowser.Size = New System.Drawing.Size(265, 284)
            Me.WebBrowser.TabIndex = 4
            '
            'FullWebBrowser
            '
            Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
            Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
            Me.BackColor = System.Drawing.Color.Silver
            Me.Controls.Add(Me.TableLayoutPanel1)
            Me.Name = "FullWebBrowser"
            Me.Size = New System.Drawing.Size(271, 319)
            Me.TableLayoutPanel1.ResumeLayout(False)
            Me.TableLayoutPanel1.PerformLayout()
            Me.ResumeLayout(False)

        End Sub
        Public WithEvents BackButton As style_controls.GradientControls.styles.CustomButton
        Public WithEvents ForwardButton As style_controls.GradientControls.styles.CustomButton
        Public WithEvents NavigationButton As style_controls.GradientControls.styles.CustomButton
        Public WithEvents UrlContainer As System.Windows.Forms.TextBox
        Public WithEvents WebBrowser As System.Windows.Forms.WebBrowser
        Friend WithEvents TableLayoutPanel1 As System.Windows.Forms.TableLayoutPanel
        Friend WithEvents BackgroundWorker1 As System.ComponentModel.BackgroundWorker

    End Class
End Namespace
