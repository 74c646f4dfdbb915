<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class NORLETECInputBox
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
        Me.components = New System.ComponentModel.Container()
        Me.panelBorder = New System.Windows.Forms.Panel()
        Me.txtMessage = New System.Windows.Forms.TextBox()
        Me.txtInput = New System.Windows.Forms.TextBox()
        Me.lblTitle = New System.Windows.Forms.Label()
        Me.pbCopy = New System.Windows.Forms.PictureBox()
        Me.panelBottom = New System.Windows.Forms.Panel()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.pbCompany = New System.Windows.Forms.PictureBox()
        Me.pbIcon = New System.Windows.Forms.PictureBox()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.Button2 = New System.Windows.Forms.Button()
        Me.panelBorder.SuspendLayout()
        CType(Me.pbCopy, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.panelBottom.SuspendLayout()
        CType(Me.pbCompany, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pbIcon, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'panelBorder
        '
        Me.panelBorder.BackColor = System.Drawing.Color.White
        Me.panelBorder.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.panelBorder.Controls.Add(Me.txtMessage)
        Me.panelBorder.Controls.Add(Me.txtInput)
        Me.panelBorder.Controls.Add(Me.lblTitle)
        Me.panelBorder.Controls.Add(Me.pbCopy)
        Me.panelBorder.Controls.Add(Me.panelBottom)
        Me.panelBorder.Controls.Add(Me.pbCompany)
        Me.panelBorder.Controls.Add(Me.pbIcon)
        Me.panelBorder.Location = New System.Drawing.Point(0, 0)
        Me.panelBorder.Name = "panelBorder"
        Me.panelBorder.Size = New System.Drawing.Size(434, 238)
        Me.panelBorder.TabIndex = 8
        '
        'txtMessage
        '
        Me.txtMessage.BackColor = System.Drawing.Color.WhiteSmoke
        Me.txtMessage.Font = New System.Drawing.Font("Tahoma", 8.25!)
        Me.txtMessage.Location = New System.Drawing.Point(47, 22)
        Me.txtMessage.Multiline = True
        Me.txtMessage.Name = "txtMessage"
        Me.txtMessage.ReadOnly = True
        Me.txtMessage.ScrollBars = System.Windows.Forms.ScrollBars.Both
        Me.txtMessage.Size = New System.Drawing.Size(384, 162)
        Me.txtMessage.TabIndex = 9
        '
        'txtInput
        '
        Me.txtInput.BackColor = System.Drawing.Color.Lavender
        Me.txtInput.Font = New System.Drawing.Font("Tahoma", 8.25!)
        Me.txtInput.Location = New System.Drawing.Point(47, 184)
        Me.txtInput.Name = "txtInput"
        Me.txtInput.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.txtInput.Size = New System.Drawing.Size(384, 21)
        Me.txtInput.TabIndex = 7
        Me.txtInput.Text = "Type input here..."
        '
        'lblTitle
        '
        Me.lblTitle.BackColor = System.Drawing.Color.Gainsboro
        Me.lblTitle.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold)
        Me.lblTitle.ForeColor = System.Drawing.Color.Firebrick
        Me.lblTitle.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.lblTitle.Location = New System.Drawing.Point(47, 0)
        Me.lblTitle.Name = "lblTitle"
        Me.lblTitle.Size = New System.Drawing.Size(384, 21)
        Me.lblTitle.TabIndex = 2
        Me.lblTitle.Text = "NORLETEC Performance Software"
        Me.lblTitle.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'pbCopy
        '
        Me.pbCopy.BackColor = System.Drawing.Color.Transparent
        Me.pbCopy.BackgroundImage = Global.QualeBex.My.Resources.Resources.Clipboard
        Me.pbCopy.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.pbCopy.Cursor = System.Windows.Forms.Cursors.Hand
        Me.pbCopy.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.pbCopy.Location = New System.Drawing.Point(3, 195)
        Me.pbCopy.Name = "pbCopy"
        Me.pbCopy.Size = New System.Drawing.Size(43, 38)
        Me.pbCopy.TabIndex = 6
        Me.pbCopy.TabStop = False
        Me.ToolTip1.SetToolTip(Me.pbCopy, "Click to copy message to clipboard...")
        '
        'panelBottom
        '
        Me.panelBottom.BackColor = System.Drawing.Color.Gainsboro
        Me.panelBottom.Controls.Add(Me.Button2)
        Me.panelBottom.Controls.Add(Me.Button1)
        Me.panelBottom.Font = New System.Drawing.Font("Tahoma", 8.25!)
        Me.panelBottom.Location = New System.Drawing.Point(47, 205)
        Me.panelBottom.Name = "panelBottom"
        Me.panelBottom.Size = New System.Drawing.Size(384, 28)
        Me.panelBottom.TabIndex = 1
        '
        'Button1
        '
        Me.Button1.BackColor = System.Drawing.Color.WhiteSmoke
        Me.Button1.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button1.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.Button1.Location = New System.Drawing.Point(4, 1)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(89, 27)
        Me.Button1.TabIndex = 5
        Me.Button1.Text = "Button1"
        Me.Button1.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me.Button1.UseVisualStyleBackColor = False
        Me.Button1.Visible = False
        '
        'pbCompany
        '
        Me.pbCompany.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.pbCompany.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.pbCompany.Location = New System.Drawing.Point(1, 0)
        Me.pbCompany.Name = "pbCompany"
        Me.pbCompany.Size = New System.Drawing.Size(43, 38)
        Me.pbCompany.TabIndex = 5
        Me.pbCompany.TabStop = False
        '
        'pbIcon
        '
        Me.pbIcon.BackColor = System.Drawing.Color.White
        Me.pbIcon.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.pbIcon.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.pbIcon.Location = New System.Drawing.Point(1, 102)
        Me.pbIcon.Name = "pbIcon"
        Me.pbIcon.Size = New System.Drawing.Size(43, 38)
        Me.pbIcon.TabIndex = 4
        Me.pbIcon.TabStop = False
        Me.pbIcon.Visible = False
        '
        'Button2
        '
        Me.Button2.BackColor = System.Drawing.Color.WhiteSmoke
        Me.Button2.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button2.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.Button2.Location = New System.Drawing.Point(292, 1)
        Me.Button2.Name = "Button2"
        Me.Button2.Size = New System.Drawing.Size(89, 27)
        Me.Button2.TabIndex = 6
        Me.Button2.Text = "Button1"
        Me.Button2.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me.Button2.UseVisualStyleBackColor = False
        Me.Button2.Visible = False
        '
        'NORLETECInputBox
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.White
        Me.ClientSize = New System.Drawing.Size(436, 238)
        Me.Controls.Add(Me.panelBorder)
        Me.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.Name = "NORLETECInputBox"
        Me.ShowIcon = False
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "NORLETECInputBox"
        Me.TopMost = True
        Me.panelBorder.ResumeLayout(False)
        Me.panelBorder.PerformLayout()
        CType(Me.pbCopy, System.ComponentModel.ISupportInitialize).EndInit()
        Me.panelBottom.ResumeLayout(False)
        CType(Me.pbCompany, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pbIcon, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents panelBorder As System.Windows.Forms.Panel
    Friend WithEvents lblTitle As System.Windows.Forms.Label
    Friend WithEvents pbCopy As System.Windows.Forms.PictureBox
    Friend WithEvents panelBottom As System.Windows.Forms.Panel
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents pbCompany As System.Windows.Forms.PictureBox
    Friend WithEvents pbIcon As System.Windows.Forms.PictureBox
    Friend WithEvents txtMessage As System.Windows.Forms.TextBox
    Friend WithEvents txtInput As System.Windows.Forms.TextBox
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents Button2 As System.Windows.Forms.Button
End Class
