<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Main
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Main))
        Me.btnurldns = New System.Windows.Forms.Button
        Me.btncompdns = New System.Windows.Forms.Button
        Me.rtb = New System.Windows.Forms.RichTextBox
        Me.txturl = New System.Windows.Forms.TextBox
        Me.Label1 = New System.Windows.Forms.Label
        Me.SuspendLayout()
        '
        'btnurldns
        '
        Me.btnurldns.Location = New System.Drawing.Point(27, 35)
        Me.btnurldns.Name = "btnurldns"
        Me.btnurldns.Size = New System.Drawing.Size(125, 34)
        Me.btnurldns.TabIndex = 0
        Me.btnurldns.Text = "Ping URL DNS"
        Me.btnurldns.UseVisualStyleBackColor = True
        '
        'btncompdns
        '
        Me.btncompdns.Location = New System.Drawing.Point(27, 115)
        Me.btncompdns.Name = "btncompdns"
        Me.btncompdns.Size = New System.Drawing.Size(125, 38)
        Me.btncompdns.TabIndex = 1
        Me.btncompdns.Text = "Ping Comp. DNS"
        Me.btncompdns.UseVisualStyleBackColor = True
        '
        'rtb
        '
        Me.rtb.Location = New System.Drawing.Point(184, 12)
        Me.rtb.Name = "rtb"
        Me.rtb.ReadOnly = True
        Me.rtb.ScrollBars = System.Windows.Forms.RichTextBoxScrollBars.Horizontal
        Me.rtb.Size = New System.Drawing.Size(271, 160)
        Me.rtb.TabIndex = 2
        Me.rtb.Text = ""
        '
        'txturl
        '
        Me.txturl.Location = New System.Drawing.Point(50, 205)
        Me.txturl.Name = "txturl"
        Me.txturl.Size = New System.Drawing.Size(405, 20)
        Me.txturl.TabIndex = 3
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(12, 208)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(32, 13)
        Me.Label1.TabIndex = 4
        Me.Label1.Text = "URL:"
        '
        'Main
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(471, 256)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.txturl)
        Me.Controls.Add(Me.rtb)
        Me.Controls.Add(Me.btncompdns)
        Me.Controls.Add(Me.btnurldns)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "Main"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "PingDNS v1.1"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents btnurldns As System.Windows.Forms.Button
    Friend WithEvents btncompdns As System.Windows.Forms.Button
    Friend WithEvents rtb As System.Windows.Forms.RichTextBox
    Friend WithEvents txturl As System.Windows.Forms.TextBox
    Friend WithEvents Label1 As System.Windows.Forms.Label

End Class
