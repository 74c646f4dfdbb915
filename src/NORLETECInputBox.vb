' Shows a borderless modal input dialog whose colours and logo follow a company choice shared by
' all instances, and returns the typed text or a cancel marker. A caller may call SetCompany and
' SetWordWrap, then calls Display, which fills the controls, applies the branding, sets button
' tags and blocks in ShowDialog. The OK and Cancel buttons and the Enter key store a result code
' in ButtonResponse and hide the form. Display then reads that code and the input text to build
' its answer. Mouse handlers on the form and several panels let the user drag the window.
Option Infer Off
Option Strict On

Imports System.Drawing
Imports System.Windows.Forms

Public Class NORLETECInputBox
    ''' <summary>
    ''' Values start at 1, and Display matches them against WhichCompany as integers, so a new
    ''' member also needs its own Case there to get any branding.
    ''' </summary>
    Public Enum CompanyList
        NORLETEC = 1
        GE = 2
        Ajax = 3
        LorlaDex = 4
        ArrowEngine = 5
        SelvinixWestern = 6
        MelrarexRand = 7
        OBLATOR = 8
        IR_India = 9

    End Enum

    ''' <summary>
    ''' Shared, so one SetCompany call brands every dialog shown later. A value outside CompanyList
    ''' matches no case and keeps the designer colours, which are the NORLETEC ones.
    ''' </summary>
    Friend Shared WhichCompany As Integer = CInt(CompanyList.NORLETEC)

    ''' <summary>
    ''' Callers set this before Display, because Display reads WhichCompany once, before it shows
    ''' the dialog.
    ''' </summary>
    Public Shared Sub SetCompany(ByVal Company As CompanyList)
        WhichCompany = CInt(Company)
    End Sub

    ''' <summary>
    ''' Dragging NORLETECInputBox window
    ''' </summary>

    Private drag As Boolean
    ''' <summary>
    ''' Together with mousex, holds the cursor's offset from the form's top-left corner, in screen
    ''' coordinates, taken when the mouse button goes down.
    ''' </summary>
    Private mousey As Integer
    Private mousex As Integer

    ''' <summary>
    ''' The form, the border panel, the title and the bottom panel all act as grab surfaces. For
    ''' example, with Left at 100 and the cursor at X 130, mousex becomes 30.
    ''' </summary>
    Private Sub NORLETECInputBox_MouseDown(ByVal sender As Object, ByVal e As MouseEventArgs) Handles MyBase.MouseDown, panelBorder.MouseDown, lblTitle.MouseDown, panelBottom.MouseDown
        drag = True
        mousex = Windows.Forms.Cursor.Position.X - Me.Left
        mousey = Windows.Forms.Cursor.Position.Y - Me.Top
    End Sub

    ''' <summary>
    ''' Keeps the offset taken at MouseDown, so the window moves with the cursor. Continuing the
    ''' example, the cursor at X 200 sets Left to 170.
    ''' </summary>
    Private Sub NORLETECInputBox_MouseMove(ByVal sender As Object, ByVal e As MouseEventArgs) Handles MyBase.MouseMove, panelBorder.MouseMove, lblTitle.MouseMove, panelBottom.MouseMove

        If drag Then
            Me.Top = Windows.Forms.Cursor.Position.Y - mousey
            Me.Left = Windows.Forms.Cursor.Position.X - mousex
        End If
    End Sub

    Private Sub NORLETECInputBox_MouseUp(ByVal sender As Object, ByVal e As MouseEventArgs) Handles MyBase.MouseUp, panelBorder.MouseUp, lblTitle.MouseUp, panelBottom.MouseUp
        drag = False
    End Sub


    ''' <summary>
    ''' Blocks until the user answers. It returns "[CANCELED]" for Cancel or a close without a
    ''' button, "" for the untouched prompt, and otherwise the text in txtInput.
    ''' </summary>
    Public Function Display(ByVal TheMsg As String, ByVal TheTitle As String, ByVal ButtonText1 As String, Optional ByVal DefaultValue As String = "", Optional ByRef TheImage As Image = Nothing, Optional ByVal TheFont As Font = Nothing, Optional ByVal ShowCancelButton As Boolean = False) As String

        ' Gives the input box focus, so the txtInput_KeyDown handler sees Enter without a click
        ' first.
        txtInput.Select()
        txtMessage.Text = TheMsg
        lblTitle.Text = TheTitle
        ' Sizes the form to the border panel, which frames the whole borderless dialog.
        Me.Size = panelBorder.Size

        ' The icon appears only when an image is passed, and it takes the image's own size.
        If TheImage IsNot Nothing Then
            pbIcon.BackgroundImage = TheImage
            pbIcon.Size = TheImage.Size
            pbIcon.Visible = True
        End If

        If TheFont IsNot Nothing Then
            txtMessage.Font = TheFont
        End If

        ' Default Input box value

        If DefaultValue IsNot "" Then
            ' Without a default, the box keeps the designer prompt "Type input here...", which is
            ' not returned as an answer.
            txtInput.Text = DefaultValue
        End If

        ' The title bar and bottom panel share one colour in each branch. GE also paints the
        ' border in the same dark grey, clears the logo and hides the copy icon. OBLATOR and
        ' IR_India only clear the logo.
        Select Case WhichCompany

            Case CInt(CompanyList.NORLETEC)  'Gainsboro, Firebrick
                lblTitle.BackColor = Color.Gainsboro
                lblTitle.ForeColor = Color.Firebrick
                panelBottom.BackColor = Color.Gainsboro
                pbCompany.BackgroundImage = My.Resources.NORLETEC_logo_icon_small
                panelBorder.BackColor = Color.White
                pbCopy.Visible = True
            Case CInt(CompanyList.GE)
                lblTitle.BackColor = Color.FromArgb(65, 65, 65)
                lblTitle.ForeColor = Color.White
                panelBottom.BackColor = Color.FromArgb(65, 65, 65)
                pbCompany.BackgroundImage = Nothing
                panelBorder.BackColor = Color.FromArgb(65, 65, 65)
                pbCopy.Visible = False
            Case CInt(CompanyList.Ajax)
                lblTitle.BackColor = Color.FromArgb(255, 207, 0)
                lblTitle.ForeColor = Color.Black
                panelBottom.BackColor = Color.FromArgb(255, 207, 0)
                pbCompany.BackgroundImage = My.Resources.Ajax_MsgBox_Img
                panelBorder.BackColor = Color.Black
                pbCopy.Visible = True
            Case CInt(CompanyList.LorlaDex)
                lblTitle.BackColor = Color.FromArgb(200, 8, 71)
                lblTitle.ForeColor = Color.White
                panelBottom.BackColor = Color.FromArgb(200, 8, 71)
                pbCompany.BackgroundImage = My.Resources.LorlaDex_MsgBox_Img
                panelBorder.BackColor = Color.White
                pbCopy.Visible = True
            Case CInt(CompanyList.ArrowEngine)
                lblTitle.BackColor = Color.FromArgb(0, 114, 99)
                lblTitle.ForeColor = Color.White
                panelBottom.BackColor = Color.FromArgb(0, 114, 99)
                pbCompany.BackgroundImage = My.Resources.Arrow_MsgBox_Img
                panelBorder.BackColor = Color.White
                pbCopy.Visible = True
            Case CInt(CompanyList.SelvinixWestern)
                lblTitle.BackColor = Color.FromArgb(0, 158, 107)
                lblTitle.ForeColor = Color.White
                panelBottom.BackColor = Color.FromArgb(0, 158, 107)
                pbCompany.BackgroundImage = My.Resources.KW_Msgbox_Image
                panelBorder.BackColor = Color.White
                pbCopy.Visible = True
            Case CInt(CompanyList.MelrarexRand)
                lblTitle.BackColor = Color.FromArgb(0, 153, 153)
                lblTitle.ForeColor = Color.White
                panelBottom.BackColor = Color.FromArgb(0, 153, 153)
                pbCompany.BackgroundImage = My.Resources.sie_logo
                panelBorder.BackColor = Color.White
                pbCopy.Visible = True
            Case CInt(CompanyList.OBLATOR)
                lblTitle.BackColor = Color.Silver
                lblTitle.ForeColor = Color.Black
                panelBottom.BackColor = Color.Silver
                pbCompany.BackgroundImage = Nothing
                panelBorder.BackColor = Color.Khaki
                pbCopy.Visible = True
            Case CInt(CompanyList.IR_India)
                lblTitle.BackColor = Color.Silver
                lblTitle.ForeColor = Color.Black
                panelBottom.BackColor = Color.Silver
                pbCompany.BackgroundImage = Nothing
                panelBorder.BackColor = Color.White
                pbCopy.Visible = True
        End Select

        ' Button 1 is always OK
        Button1.Visible = True
        Button1.Text = ButtonText1
        ' The click and Enter handlers read this Tag as an integer, so it must be set before the
        ' dialog is shown.
        Button1.Tag = DialogResult.OK

        ' Button 2 Cancel is optional
        If ShowCancelButton = True Then
            ' If ShowCancelButton is False, Button2 is left as it is, and only closing the window
            ' yields Cancel.
            Button2.Visible = True
            Button2.Text = "Cancel"
            Button2.Tag = DialogResult.Cancel
        End If
        ' ShowDialog blocks until a button or Enter calls Hide, which ends the modal loop and
        ' returns here with the controls still readable.
        ' Closing the box without a button counts as Cancel.
        ButtonResponse = CInt(DialogResult.Cancel)
        Me.ShowDialog()

        ' ButtonResponse holds the Tag of the button pressed as an integer: OK is 1 and Cancel is
        ' 2. Only a value of 2 returns the "[CANCELED]" marker, so Enter and Button1 always return
        ' the typed text, or "" for the untouched prompt.
        Dim Answer As String
        ' Cancel is tested first, so text typed before cancelling is dropped. A non-empty default
        ' skips the prompt test, so typed text equal to the prompt is returned as it stands.
        If ButtonResponse = CInt(DialogResult.Cancel) Then
            Answer = "[CANCELED]"
        ElseIf DefaultValue = "" AndAlso txtInput.Text = "Type input here..." Then
            Answer = ""
        Else
            Answer = txtInput.Text
        End If

        ' The answer is read before Close, while the hidden form's controls still hold the user's
        ' input.
        Me.Close()

        Return Answer

    End Function

    ''' <summary>
    ''' Written only by Display and by the handlers for Button1, Button2 and Enter, and read once
    ''' after ShowDialog returns.
    ''' </summary>
    Private ButtonResponse As Integer
    ''' <summary>
    ''' Display blocks, so call this beforehand for it to affect the message shown.
    ''' </summary>
    Public Sub SetWordWrap(ByVal Value As Boolean)
        txtMessage.WordWrap = Value
    End Sub

    ''' <summary>
    ''' Hiding instead of closing ends the modal loop but keeps the form alive for Display to read
    ''' txtInput.
    ''' </summary>
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As EventArgs) Handles Button1.Click
        ButtonResponse = CInt(Button1.Tag)
        Me.Hide()
    End Sub

    ''' <summary>
    ''' Gives the Cancel tag, 2, only after Display has set it.
    ''' </summary>
    Private Sub Button2_Click(ByVal sender As Object, ByVal e As EventArgs) Handles Button2.Click
        ButtonResponse = CInt(Button2.Tag)
        Me.Hide()
    End Sub

    ''' <summary>
    ''' Passing True to SetDataObject keeps the text on the clipboard after the application exits.
    ''' The confirmation box borrows the dialog's title.
    ''' </summary>
    Private Sub pbCopy_Click(ByVal sender As Object, ByVal e As EventArgs) Handles pbCopy.Click
        ' --- Copy contents of message to the clipboard
        Clipboard.SetDataObject(txtMessage.Text, True)
        MsgBox("Message copied into Windows Clipboard.", MsgBoxStyle.OkOnly, lblTitle.Text)
    End Sub

    Public Sub New()
        InitializeComponent()
    End Sub

    Private Sub txtInput_KeyDown(sender As Object, e As KeyEventArgs) Handles txtInput.KeyDown
        ' Enter acts exactly like Button1 (OK).
        If e.KeyCode = Keys.Enter Then
            ' Takes Button1's tag rather than a fixed value, so Enter and the OK button always
            ' give the same result code.
            ButtonResponse = CInt(Button1.Tag)
            Me.Hide()
        End If
    End Sub

End Class
