<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ortho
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(ortho))
        Me.WebBrowser1 = New System.Windows.Forms.WebBrowser
        Me.SaveFileDialog1 = New System.Windows.Forms.SaveFileDialog
        Me.Button2 = New System.Windows.Forms.Button
        Me.Button4 = New System.Windows.Forms.Button
        Me.Button5 = New System.Windows.Forms.Button
        Me.x1 = New System.Windows.Forms.TextBox
        Me.y1 = New System.Windows.Forms.TextBox
        Me.x2 = New System.Windows.Forms.TextBox
        Me.y2 = New System.Windows.Forms.TextBox
        Me.SuspendLayout()
        '
        'WebBrowser1
        '
        Me.WebBrowser1.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.WebBrowser1.Location = New System.Drawing.Point(3, -90)
        Me.WebBrowser1.MinimumSize = New System.Drawing.Size(20, 20)
        Me.WebBrowser1.Name = "WebBrowser1"
        Me.WebBrowser1.Size = New System.Drawing.Size(2362, 1051)
        Me.WebBrowser1.TabIndex = 0
        '
        'Button2
        '
        Me.Button2.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Button2.BackgroundImage = CType(resources.GetObject("Button2.BackgroundImage"), System.Drawing.Image)
        Me.Button2.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Button2.Location = New System.Drawing.Point(1552, 18)
        Me.Button2.Name = "Button2"
        Me.Button2.Size = New System.Drawing.Size(45, 45)
        Me.Button2.TabIndex = 4
        Me.Button2.UseVisualStyleBackColor = True
        '
        'Button4
        '
        Me.Button4.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Button4.Location = New System.Drawing.Point(1169, 14)
        Me.Button4.Name = "Button4"
        Me.Button4.Size = New System.Drawing.Size(151, 22)
        Me.Button4.TabIndex = 6
        Me.Button4.Text = "Σημείο 1 (πάνω αριστερά):"
        Me.Button4.UseVisualStyleBackColor = True
        '
        'Button5
        '
        Me.Button5.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Button5.Location = New System.Drawing.Point(1169, 45)
        Me.Button5.Name = "Button5"
        Me.Button5.Size = New System.Drawing.Size(151, 22)
        Me.Button5.TabIndex = 7
        Me.Button5.Text = "Σημείο 2 (κάτω δεξιά):"
        Me.Button5.UseVisualStyleBackColor = True
        '
        'x1
        '
        Me.x1.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.x1.Location = New System.Drawing.Point(1326, 15)
        Me.x1.Name = "x1"
        Me.x1.Size = New System.Drawing.Size(100, 20)
        Me.x1.TabIndex = 8
        '
        'y1
        '
        Me.y1.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.y1.Location = New System.Drawing.Point(1432, 15)
        Me.y1.Name = "y1"
        Me.y1.Size = New System.Drawing.Size(100, 20)
        Me.y1.TabIndex = 9
        '
        'x2
        '
        Me.x2.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.x2.Location = New System.Drawing.Point(1326, 46)
        Me.x2.Name = "x2"
        Me.x2.Size = New System.Drawing.Size(100, 20)
        Me.x2.TabIndex = 10
        '
        'y2
        '
        Me.y2.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.y2.Location = New System.Drawing.Point(1432, 46)
        Me.y2.Name = "y2"
        Me.y2.Size = New System.Drawing.Size(100, 20)
        Me.y2.TabIndex = 11
        '
        'ortho
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1634, 967)
        Me.Controls.Add(Me.y2)
        Me.Controls.Add(Me.x2)
        Me.Controls.Add(Me.y1)
        Me.Controls.Add(Me.x1)
        Me.Controls.Add(Me.Button5)
        Me.Controls.Add(Me.Button4)
        Me.Controls.Add(Me.Button2)
        Me.Controls.Add(Me.WebBrowser1)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "ortho"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Ορθοφωτοχάρτες Κτηματολογίου v2.1"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents WebBrowser1 As System.Windows.Forms.WebBrowser
    Friend WithEvents SaveFileDialog1 As System.Windows.Forms.SaveFileDialog
    Friend WithEvents Button2 As System.Windows.Forms.Button
    Friend WithEvents Button4 As System.Windows.Forms.Button
    Friend WithEvents Button5 As System.Windows.Forms.Button
    Friend WithEvents x1 As System.Windows.Forms.TextBox
    Friend WithEvents y1 As System.Windows.Forms.TextBox
    Friend WithEvents x2 As System.Windows.Forms.TextBox
    Friend WithEvents y2 As System.Windows.Forms.TextBox

End Class
