' Shows a modal message box whose colors and logo come from a theme chosen for the whole class,
' and whose buttons follow a MsgBoxStyle layout. A caller picks the theme through SetCompany, then
' calls Display on an instance. Display fills in the text, theme, optional icon and font, gives
' each visible button a DialogResult in its Tag, and blocks in ShowDialog. A button handler stores
' that Tag in ButtonResponse and hides the form, and Display then returns the stored value.
' Keyboard shortcuts go through PerformClick to the same handlers, and mouse handlers let the
' window be dragged by its panels and title.
Option Explicit On
Option Strict On


Public Class NORLETECMsgBox

    ''' <summary>
    ''' Values start at 1 and rise by one, so the nine members map to 1 through 9, and Display
    ''' matches on these integers.
    ''' </summary>
    Public Enum CompanyList
        NORLETEC = 1
        GE
        Ajax
        LorlaDex
        ArrowEngine
        BrabeTor
        TormeRex
        OBLATOR
        IR_India
    End Enum

    ''' <summary>
    ''' Shared, so every instance reads the same theme, starting at the first member. A value
    ''' outside the cases in Display leaves the colors and logo as they already are.
    ''' </summary>
    Friend Shared WhichCompany As Integer = CInt(CompanyList.NORLETEC)
    ''' <summary>
    ''' Display reads the theme each time it runs, so this affects every later Display call,
    ''' including calls on instances that already exist.
    ''' </summary>
    Public Shared Sub SetCompany(Company As CompanyList)
        WhichCompany = CInt(Company)
    End Sub

    ''' <summary>
    ''' Drag state for moving the window: the flag is set between mouse down and mouse up, and the
    ''' two offsets hold the cursor's position relative to the form's top-left corner.
    ''' </summary>
    Private drag As Boolean
    Private mousey As Integer
    Private mousex As Integer

    Private Sub NORLETECMsgBox_MouseDown(sender As Object, e As MouseEventArgs) Handles Me.MouseDown, panelBorder.MouseDown, panelBottom.MouseDown _
                                    , lblTitle.MouseDown

        drag = True
        ' For example, with the cursor at X=500 and Left=420, mousex is 80. Moving the cursor to
        ' 600 then sets Left to 520, so the grabbed point stays under the cursor.
        mousex = Windows.Forms.Cursor.Position.X - Me.Left
        mousey = Windows.Forms.Cursor.Position.Y - Me.Top
    End Sub

    ''' <summary>
    ''' Handles the same four sources as MouseDown, so a drag that starts on the border panel,
    ''' bottom panel or title moves the whole form.
    ''' </summary>
    Private Sub NORLETECMsgBox_MouseMove(sender As Object, e As MouseEventArgs) Handles Me.MouseMove, panelBorder.MouseMove, panelBottom.MouseMove _
                                    , lblTitle.MouseMove
        If drag Then
            Me.Top = Windows.Forms.Cursor.Position.Y - mousey
            Me.Left = Windows.Forms.Cursor.Position.X - mousex
        End If
    End Sub

    Private Sub NORLETECMsgBox_MouseUp(sender As Object, e As MouseEventArgs) Handles Me.MouseUp, panelBorder.MouseUp, panelBottom.MouseUp _
                                  , lblTitle.MouseUp
        drag = False
    End Sub

    ''' <summary>
    ''' ButtonResponse holds the integer of the DialogResult from the last button handler. CurrType
    ''' keeps the layout so KeyDown knows which buttons exist.
    ''' </summary>
    Private ButtonResponse As Integer
    Private CurrType As MsgBoxStyle
    ''' <summary>
    ''' Returns the DialogResult as an Integer. For example, in the YesNo layout, clicking Button2
    ''' returns the value of DialogResult.No, which is 7. ButtonText1 through ButtonText3 go to
    ''' Button1 through Button3, and TheImage is only read.
    ''' </summary>
    Public Function Display(TheMsg As String, TheType As MsgBoxStyle, TheTitle As String, ButtonText1 As String,
                            ButtonText2 As String, ButtonText3 As String, Optional ByRef TheImage As Image = Nothing,
                            Optional TheFont As Font = Nothing) As Integer
        CurrType = TheType
        Me.txtMessage.Text = TheMsg
        Me.lblTitle.Text = TheTitle

        ' Sizes the window to the border panel's current size before any styling or showing.
        Me.Size = panelBorder.Size

        ' Each case sets the title colors, the bottom and border panel colors, the logo, and
        ' whether the copy icon shows. The second member clears the logo and hides the copy icon.
        Select Case WhichCompany
            Case CInt(CompanyList.NORLETEC)
                lblTitle.BackColor = System.Drawing.Color.Gainsboro
                lblTitle.ForeColor = Color.Firebrick
                panelBottom.BackColor = System.Drawing.Color.Gainsboro
                pbCompany.BackgroundImage = My.Resources.NORLETEC_logo_icon_small
                panelBorder.BackColor = System.Drawing.Color.White
                pbCopy.Visible = True
            Case CInt(CompanyList.GE)
                lblTitle.BackColor = System.Drawing.Color.FromArgb(65, 65, 65)
                lblTitle.ForeColor = System.Drawing.Color.White
                panelBottom.BackColor = System.Drawing.Color.FromArgb(65, 65, 65)
                pbCompany.BackgroundImage = Nothing
                panelBorder.BackColor = System.Drawing.Color.FromArgb(65, 65, 65)
                pbCopy.Visible = False
            Case CInt(CompanyList.Ajax)
                lblTitle.BackColor = System.Drawing.Color.FromArgb(255, 207, 0)
                lblTitle.ForeColor = System.Drawing.Color.Black
                panelBottom.BackColor = System.Drawing.Color.FromArgb(255, 207, 0)
                pbCompany.BackgroundImage = My.Resources.Ajax_MsgBox_Img
                panelBorder.BackColor = System.Drawing.Color.Black
                pbCopy.Visible = True
            Case CInt(CompanyList.LorlaDex)
                lblTitle.BackColor = System.Drawing.Color.FromArgb(200, 8, 71)
                lblTitle.ForeColor = System.Drawing.Color.White
                panelBottom.BackColor = System.Drawing.Color.FromArgb(200, 8, 71)
                pbCompany.BackgroundImage = My.Resources.LorlaDex_MsgBox_Img
                panelBorder.BackColor = Color.White
                pbCopy.Visible = True
            Case CInt(CompanyList.ArrowEngine)
                lblTitle.BackColor = System.Drawing.Color.FromArgb(0, 114, 99)
                lblTitle.ForeColor = System.Drawing.Color.White
                panelBottom.BackColor = System.Drawing.Color.FromArgb(0, 114, 99)
                pbCompany.BackgroundImage = My.Resources.Arrow_MsgBox_Img
                panelBorder.BackColor = Color.White
                pbCopy.Visible = True
            Case CInt(CompanyList.BrabeTor)
                lblTitle.BackColor = System.Drawing.Color.FromArgb(0, 158, 107)
                lblTitle.ForeColor = System.Drawing.Color.White
                panelBottom.BackColor = System.Drawing.Color.FromArgb(0, 158, 107)
                pbCompany.BackgroundImage = My.Resources.KW_Msgbox_Image
                panelBorder.BackColor = Color.White
                pbCopy.Visible = True
            Case CInt(CompanyList.TormeRex)
                lblTitle.BackColor = System.Drawing.Color.FromArgb(0, 153, 153)
                lblTitle.ForeColor = System.Drawing.Color.White
                panelBottom.BackColor = System.Drawing.Color.FromArgb(0, 153, 153)
                pbCompany.BackgroundImage = My.Resources.sie_logo
                panelBorder.BackColor = Color.White
                pbCopy.Visible = True
            Case CInt(CompanyList.OBLATOR)
                lblTitle.BackColor = System.Drawing.Color.Silver
                lblTitle.ForeColor = System.Drawing.Color.Black
                panelBottom.BackColor = System.Drawing.Color.Silver
                pbCompany.BackgroundImage = Nothing
                panelBorder.BackColor = Color.Khaki
                pbCopy.Visible = True
            Case CInt(CompanyList.IR_India)
                lblTitle.BackColor = System.Drawing.Color.Silver
                lblTitle.ForeColor = System.Drawing.Color.Black
                panelBottom.BackColor = System.Drawing.Color.Silver
                pbCompany.BackgroundImage = Nothing
                panelBorder.BackColor = Color.White
                pbCopy.Visible = True
            Case Else

        End Select


        ' The icon box takes the image's own pixel size and is shown only when an image is given.
        If TheImage IsNot Nothing Then
            pbIcon.BackgroundImage = TheImage
            pbIcon.Size = TheImage.Size
            pbIcon.Visible = True
        End If

        If TheFont IsNot Nothing Then
            Me.txtMessage.Font = TheFont
        End If


        ' TheType is compared as a whole value, so a style combined with icon or default-button
        ' flags matches none of these cases. Button1 carries the first choice, Button2 the second
        ' and Button3 the third.
        Select Case TheType
            Case MsgBoxStyle.RetryCancel
                Button1.Visible = True
                Button1.Text = ButtonText1
                Button1.Tag = DialogResult.Retry
                Button2.Visible = True
                Button2.Text = ButtonText2
                Button2.Tag = DialogResult.Cancel
                ' Setting CancelButton lets the form click this button when Escape is pressed,
                ' which returns Cancel.
                Me.CancelButton = Button2
            Case MsgBoxStyle.YesNo
                Button1.Visible = True
                Button1.Text = ButtonText1
                Button1.Tag = DialogResult.Yes
                Button2.Visible = True
                Button2.Text = ButtonText2
                Button2.Tag = DialogResult.No
                Me.CancelButton = Button2
            Case MsgBoxStyle.YesNoCancel
                Button1.Visible = True
                Button1.Text = ButtonText1
                Button1.Tag = DialogResult.Yes
                Button2.Visible = True
                Button2.Text = ButtonText2
                Button2.Tag = DialogResult.No
                Button3.Visible = True
                Button3.Text = ButtonText3
                Button3.Tag = DialogResult.Cancel
                Me.CancelButton = Button3
            Case MsgBoxStyle.AbortRetryIgnore
                Button1.Visible = True
                Button1.Text = ButtonText1
                Button1.Tag = DialogResult.Abort
                Button2.Visible = True
                Button2.Text = ButtonText2
                Button2.Tag = DialogResult.Retry
                Button3.Visible = True
                Button3.Text = ButtonText3
                Button3.Tag = DialogResult.Ignore
                Me.CancelButton = Button3
            Case MsgBoxStyle.OkCancel
                Button1.Visible = True
                Button1.Text = ButtonText1
                Button1.Tag = DialogResult.OK
                Button2.Visible = True
                Button2.Text = ButtonText2
                Button2.Tag = DialogResult.Cancel
                Me.CancelButton = Button2
            ' In this layout only Button2 is shown, with ButtonText2 and a Cancel tag, so
            ' ButtonText1 and ButtonText3 are not used.
            Case MsgBoxStyle.OkOnly
                Button2.Visible = True
                Button2.Text = ButtonText2
                Button2.Tag = DialogResult.Cancel
                Me.CancelButton = Button2
        End Select

        ' Hide in a click handler ends this modal call.
        Me.ShowDialog()

        ' If no button ran, ButtonResponse still holds its earlier value, which is 0 on a fresh
        ' instance.
        Me.Close()

        Return ButtonResponse

    End Function

    ''' <summary>
    ''' Display blocks until a button is chosen, so this must be called before Display to affect the
    ''' message shown.
    ''' </summary>
    Public Sub SetWordWrap(Value As Boolean)
        txtMessage.WordWrap = Value
    End Sub

    ''' <summary>
    ''' The Tag holds a boxed DialogResult, and CInt turns it into its integer. It is stored before
    ''' Hide so Display can read it once ShowDialog returns.
    ''' </summary>
    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        ButtonResponse = CInt(Button1.Tag)
        Me.Hide()

    End Sub

    Private Sub Button2_Click(sender As Object, e As EventArgs) Handles Button2.Click
        ButtonResponse = CInt(Button2.Tag)
        Me.Hide()
    End Sub

    Private Sub Button3_Click(sender As Object, e As EventArgs) Handles Button3.Click
        ButtonResponse = CInt(Button3.Tag)
        Me.Hide()
    End Sub

    Private Sub pbCopy_Click(sender As Object, e As EventArgs) Handles pbCopy.Click
        ' SetDataObject, unlike SetText, also takes an empty message. True keeps it after exit.
        System.Windows.Forms.Clipboard.SetDataObject(txtMessage.Text, True)
        ' The confirmation uses the current title as its caption.
        MsgBox("Message copied into Windows Clipboard.", , lblTitle.Text)
    End Sub

    Public Sub New()

        ' This call is required by the designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.

    End Sub

    ''' <summary>
    ''' Each shortcut calls PerformClick rather than setting ButtonResponse directly, so the result
    ''' and hiding go through the click handlers.
    ''' </summary>
    Private Sub NORLETECMsgBox_KeyDown(sender As Object, e As KeyEventArgs) Handles Me.KeyDown
        Select Case e.KeyCode
            ' Escape and C cancel only in the layouts that have a Cancel button. YesNo, OkOnly
            ' and AbortRetryIgnore ignore them. Ctrl+C is left to the message's copy.
            Case Keys.Escape, Keys.C
                If e.Control Then Exit Sub
                If CurrType = MsgBoxStyle.YesNoCancel Then
                    Button3.PerformClick()
                    Exit Sub
                End If

                If CurrType = MsgBoxStyle.RetryCancel Or CurrType = MsgBoxStyle.OkCancel Then
                    Button2.PerformClick()
                    Exit Sub
                End If
            ' Space clicks whichever button has focus, checking Button1, then Button2, then
            ' Button3.
            Case Keys.Space
                If Button1.Focused Then Button1.PerformClick() : Exit Sub
                If Button2.Focused Then Button2.PerformClick() : Exit Sub
                If Button3.Focused Then Button3.PerformClick() : Exit Sub
            ' In both yes/no layouts, Y picks Button1 (Yes) and N picks Button2 (No).
            Case Keys.Y
                If CurrType = MsgBoxStyle.YesNo Or CurrType = MsgBoxStyle.YesNoCancel Then
                    Button1.PerformClick()
                    Exit Sub
                End If

            Case Keys.N
                If CurrType = MsgBoxStyle.YesNo Or CurrType = MsgBoxStyle.YesNoCancel Then
                    Button2.PerformClick()
                    Exit Sub
                End If
            ' O picks OK: Button1 in OkCancel, but Button2 in OkOnly, where it is the only button
            ' shown.
            Case Keys.O
                If CurrType = MsgBoxStyle.OkCancel Then
                    Button1.PerformClick()
                    Exit Sub
                End If
                If CurrType = MsgBoxStyle.OkOnly Then
                    Button2.PerformClick()
                    Exit Sub
                End If
            Case Else
        End Select
    End Sub


End Class
