<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class NORLETECMsgBox
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()>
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
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(NORLETECMsgBox))
        Me.panelBottom = New System.Windows.Forms.Panel()
        Me.Button3 = New System.Windows.Forms.Button()
        Me.Button2 = New System.Windows.Forms.Button()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.lblTitle = New System.Windows.Forms.Label()
        Me.txtMessage = New System.Windows.Forms.TextBox()
        Me.pbCopy = New System.Windows.Forms.PictureBox()
        Me.pbCompany = New System.Windows.Forms.PictureBox()
        Me.pbIcon = New System.Windows.Forms.PictureBox()
        Me.ToolTip2 = New System.Windows.Forms.ToolTip(Me.components)
        Me.panelBorder = New System.Windows.Forms.Panel()
        Me.panelBottom.SuspendLayout()
        CType(Me.pbCopy, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pbCompany, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pbIcon, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.panelBorder.SuspendLayout()
        Me.SuspendLayout()
        '
        'panelBottom
        '
        Me.panelBottom.BackColor = System.Drawing.Color.Gainsboro
        Me.panelBottom.Controls.Add(Me.Button3)
        Me.panelBottom.Controls.Add(Me.Button2)
        Me.panelBottom.Controls.Add(Me.Button1)
        resources.ApplyResources(Me.panelBottom, "panelBottom")
        Me.panelBottom.Name = "panelBottom"
        '
        'Button3
        '
        Me.Button3.BackColor = System.Drawing.Color.WhiteSmoke
        resources.ApplyResources(Me.Button3, "Button3")
        Me.Button3.Name = "Button3"
        Me.Button3.UseVisualStyleBackColor = False
        '
        'Button2
        '
        Me.Button2.BackColor = System.Drawing.Color.WhiteSmoke
        resources.ApplyResources(Me.Button2, "Button2")
        Me.Button2.Name = "Button2"
        Me.Button2.UseVisualStyleBackColor = False
        '
        'Button1
        '
        Me.Button1.BackColor = System.Drawing.Color.WhiteSmoke
        resources.ApplyResources(Me.Button1, "Button1")
        Me.Button1.Name = "Button1"
        Me.Button1.UseVisualStyleBackColor = False
        '
        'lblTitle
        '
        Me.lblTitle.BackColor = System.Drawing.Color.Gainsboro
        resources.ApplyResources(Me.lblTitle, "lblTitle")
        Me.lblTitle.ForeColor = System.Drawing.Color.Firebrick
        Me.lblTitle.Name = "lblTitle"
        '
        'txtMessage
        '
        Me.txtMessage.BackColor = System.Drawing.Color.WhiteSmoke
        resources.ApplyResources(Me.txtMessage, "txtMessage")
        Me.txtMessage.Name = "txtMessage"
        Me.txtMessage.ReadOnly = True
        '
        'pbCopy
        '
        Me.pbCopy.BackColor = System.Drawing.Color.Transparent
        Me.pbCopy.BackgroundImage = My.Resources.Resources.Clipboard
        resources.ApplyResources(Me.pbCopy, "pbCopy")
        Me.pbCopy.Cursor = System.Windows.Forms.Cursors.Hand
        Me.pbCopy.Name = "pbCopy"
        Me.pbCopy.TabStop = False
        Me.ToolTip2.SetToolTip(Me.pbCopy, resources.GetString("pbCopy.ToolTip"))
        '
        'pbCompany
        '
        resources.ApplyResources(Me.pbCompany, "pbCompany")
        Me.pbCompany.Name = "pbCompany"
        Me.pbCompany.TabStop = False
        '
        'pbIcon
        '
        Me.pbIcon.BackColor = System.Drawing.Color.White
        resources.ApplyResources(Me.pbIcon, "pbIcon")
        Me.pbIcon.Name = "pbIcon"
        Me.pbIcon.TabStop = False
        '
        'panelBorder
        '
        Me.panelBorder.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.panelBorder.Controls.Add(Me.txtMessage)
        Me.panelBorder.Controls.Add(Me.lblTitle)
        Me.panelBorder.Controls.Add(Me.pbCopy)
        Me.panelBorder.Controls.Add(Me.panelBottom)
        Me.panelBorder.Controls.Add(Me.pbCompany)
        Me.panelBorder.Controls.Add(Me.pbIcon)
        resources.ApplyResources(Me.panelBorder, "panelBorder")
        Me.panelBorder.Name = "panelBorder"
        '
        'NORLETECMsgBox
        '
        resources.ApplyResources(Me, "$this")
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.White
        Me.Controls.Add(Me.panelBorder)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.KeyPreview = True
        Me.Name = "NORLETECMsgBox"
        Me.ShowIcon = False
        Me.ShowInTaskbar = False
        Me.TopMost = True
        Me.panelBottom.ResumeLayout(False)
        CType(Me.pbCopy, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pbCompany, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pbIcon, System.ComponentModel.ISupportInitialize).EndInit()
        Me.panelBorder.ResumeLayout(False)
        Me.panelBorder.PerformLayout()
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents panelBottom As Panel
    Friend WithEvents Button3 As Button
    Friend WithEvents Button2 As Button
    Friend WithEvents Button1 As Button
    Friend WithEvents lblTitle As Label
    Friend WithEvents txtMessage As TextBox
    Friend WithEvents pbIcon As PictureBox
    Friend WithEvents pbCompany As PictureBox
    Friend WithEvents pbCopy As PictureBox
    Friend WithEvents ToolTip2 As ToolTip
    Friend WithEvents panelBorder As Panel
End Class
