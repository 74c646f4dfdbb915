Imports System.Reflection

<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' Opens the boxes through Display, as a caller does, and answers them from their Shown event
''' with their own buttons, keys and mouse handlers.
''' </summary>
Public Class BoxTests

    Private Shared Function Find(Of T As Control)(box As Form, name As String) As T
        ' Searches all nested containers and takes the first match; a missing name throws here,
        ' before any assertion runs.
        Return CType(box.Controls.Find(name, True)(0), T)
    End Function

    ''' <summary>Raises a control's protected event method, as the window's message would.</summary>
    Private Shared Sub Raise(c As Control, method As String, e As EventArgs)
        ' Control declares OnClick, OnMouseDown and the others as protected overridable methods.
        ' The invoke therefore runs the concrete control's override and then its handlers, just as
        ' the user's action would.
        GetType(Control).GetMethod(method, BindingFlags.Instance Or BindingFlags.NonPublic).Invoke(c, {e})
    End Sub

    ''' <summary>Sends a key down to a control along the message loop's route (dialog keys, then KeyPreview).</summary>
    Private Shared Sub Press(c As Control, key As Keys)
        ' &H100 is WM_KEYDOWN. The key code, with any modifier bits such as Keys.Control, travels
        ' in wParam, and reading Handle creates the control's window if it does not exist yet.
        Dim m As Message = Message.Create(c.Handle, &H100, New IntPtr(key), IntPtr.Zero)
        ' True means a dialog or command key consumed the message, so WndProc must not also
        ' receive it, or the key would act twice.
        If c.PreProcessMessage(m) Then Return
        ' Otherwise the ordinary key-down path runs, raising KeyDown on the control after the
        ' form's preview.
        GetType(Control).GetMethod("WndProc", BindingFlags.Instance Or BindingFlags.NonPublic).Invoke(c, New Object() {m})
    End Sub

    ''' <summary>
    ''' Runs display (a Display call on box) with answer run from the box's Shown event. A box that
    ''' answer leaves open, or throws in, is hidden, which ends Display as a click would.
    ''' </summary>
    Private Shared Function Open(box As Form, answer As Action, display As Func(Of Object)) As Object
        ' The handler is attached before display starts, so it is in place for the first Shown,
        ' which arrives while Display is waiting on the open box.
        AddHandler box.Shown, Sub()
                                  Try
                                      answer()
                                  Finally
                                      ' Finally hides the box even after a failed assertion, so
                                      ' Display returns instead of waiting. A box that a click has
                                      ' already closed is left alone.
                                      If box.Visible Then box.Hide()
                                  End Try
                              End Sub
        ' Display's result comes back boxed: a number from the message box, text from the input
        ' box.
        Return display()
    End Function

    ''' <summary>Opens either box with the message "message" and the title "Title".</summary>
    Private Shared Function Open(box As Form, answer As Action, Optional image As Image = Nothing, Optional font As Font = Nothing, Optional message As String = "message") As Object
        If TypeOf box Is NORLETECMsgBox Then
            ' OkOnly, with only the second text set to OK, which this style shows on Button2. The
            ' image and font are passed through unchanged.
            Return Open(box, answer, Function() CType(box, NORLETECMsgBox).Display(message, MsgBoxStyle.OkOnly, "Title", "", "OK", "", image, font))
        End If
        Return Open(box, answer, Function() CType(box, NORLETECInputBox).Display(message, "Title", "OK", "", image, font))
    End Function

    Private Shared Function NewBox(kind As String) As Form
        ' Any kind other than "msg" makes an input box.
        If kind = "msg" Then Return New NORLETECMsgBox()
        Return New NORLETECInputBox()
    End Function

    <Fact>
    Public Sub MsgBoxShowsMessageAndTitleAndReturnsTheClickedButton()
        Dim box As New NORLETECMsgBox()
        Dim shown As String = ""
        Dim result = Open(box, Sub()
                                   shown = Find(Of Label)(box, "lblTitle").Text & "|" & Find(Of TextBox)(box, "txtMessage").Text
                                   ' Button1 carries the first text, Yes, and returns 6, the
                                   ' MsgBoxResult value for Yes.
                                   Find(Of Button)(box, "Button1").PerformClick()
                               End Sub,
                          Function() box.Display("Save?", MsgBoxStyle.YesNo, "Title", "Yes", "No", ""))
        Assert.Equal("Title|Save?", shown)
        Assert.Equal(6, result)
    End Sub

    ''' <summary>expected: each visible button with the number Display returns when it is clicked.</summary>
    <Theory>
    <InlineData(MsgBoxStyle.OkOnly, "Button2=2")>
    <InlineData(MsgBoxStyle.OkCancel, "Button1=1 Button2=2")>
    <InlineData(MsgBoxStyle.AbortRetryIgnore, "Button1=3 Button2=4 Button3=5")>
    <InlineData(MsgBoxStyle.YesNoCancel, "Button1=6 Button2=7 Button3=2")>
    <InlineData(MsgBoxStyle.YesNo, "Button1=6 Button2=7")>
    <InlineData(MsgBoxStyle.RetryCancel, "Button1=4 Button2=2")>
    <InlineData(MsgBoxStyle.YesNo Or MsgBoxStyle.Critical, "")>
    Public Sub EachStyleShowsItsButtonsWithTheirTextsAndResults(style As MsgBoxStyle, expected As String)
        Dim seen As New List(Of String)
        ' Each button gets a fresh box, since one Display answers once. A hidden button is only
        ' inspected, so Open hides its box with nothing pressed, and nothing is recorded for it.
        For i As Integer = 1 To 3
            Dim box As New NORLETECMsgBox()
            Dim name As String = "Button" & i
            Dim visible As Boolean, text As String = ""
            Dim result = Open(box, Sub()
                                       Dim b As Button = Find(Of Button)(box, name)
                                       visible = b.Visible : text = b.Text
                                       If visible Then b.PerformClick()
                                   End Sub,
                              Function() box.Display("m", style, "t", "Text1", "Text2", "Text3"))
            If visible Then
                Assert.Equal("Text" & i, text)
                ' Records entries such as "Button1=6". The results follow MsgBoxResult, so the
                ' third button of YesNoCancel gives 2 (Cancel), and the lone Button2 of OkOnly
                ' also gives 2.
                seen.Add(name & "=" & result)
            End If
        Next
        ' Adding Critical (16) to YesNo leaves no button visible, so that case expects an empty
        ' string.
        Assert.Equal(expected, String.Join(" ", seen))
    End Sub

    ''' <summary>expected 0: the key is ignored and the box stays open.</summary>
    <Theory>
    <InlineData(MsgBoxStyle.YesNoCancel, Keys.C, "txtMessage", 2)>
    <InlineData(MsgBoxStyle.YesNoCancel, Keys.Escape, "txtMessage", 2)>
    <InlineData(MsgBoxStyle.RetryCancel, Keys.C, "txtMessage", 2)>
    <InlineData(MsgBoxStyle.OkCancel, Keys.Escape, "txtMessage", 2)>
    <InlineData(MsgBoxStyle.YesNo, Keys.C, "txtMessage", 0)>
    <InlineData(MsgBoxStyle.AbortRetryIgnore, Keys.C, "txtMessage", 0)>
    <InlineData(MsgBoxStyle.YesNoCancel, Keys.C Or Keys.Control, "txtMessage", 0)>
    <InlineData(MsgBoxStyle.YesNoCancel, Keys.Y, "txtMessage", 6)>
    <InlineData(MsgBoxStyle.YesNo, Keys.N, "txtMessage", 7)>
    <InlineData(MsgBoxStyle.OkOnly, Keys.Y, "txtMessage", 0)>
    <InlineData(MsgBoxStyle.OkCancel, Keys.O, "txtMessage", 1)>
    <InlineData(MsgBoxStyle.OkOnly, Keys.O, "txtMessage", 2)>
    <InlineData(MsgBoxStyle.AbortRetryIgnore, Keys.Space, "Button2", 4)>
    <InlineData(MsgBoxStyle.AbortRetryIgnore, Keys.Space, "Button3", 5)>
    Public Sub KeysAnswerTheMsgBox(style As MsgBoxStyle, key As Keys, focused As String, expected As Integer)
        Dim box As New NORLETECMsgBox()
        Dim result = Open(box, Sub()
                                   Dim target As Control = box.Controls.Find(focused, True)(0)
                                   ' The box is visible during Shown, so Focus can move to the
                                   ' target before the key is sent to it.
                                   target.Focus()
                                   Press(target, key)
                               End Sub,
                          Function() box.Display("m", style, "t", "1", "2", "3"))
        ' 0 comes back when the box is hidden without an answer. Traced: Y under YesNoCancel gives
        ' 6, O gives 1 under OkCancel and 2 under OkOnly, Ctrl+C gives 0, and Space on a focused
        ' Button3 clicks it for 5.
        Assert.Equal(expected, result)
    End Sub

    <Fact>
    Public Sub InputBoxShowsTheDefaultAndReturnsWhatIsTypedOnEnter()
        Dim box As New NORLETECInputBox()
        Dim shown As String = ""
        Dim result = Open(box, Sub()
                                   Dim input As TextBox = Find(Of TextBox)(box, "txtInput")
                                   ' Reads the title, message and input before typing, so the
                                   ' default "Bob" is what the input shows.
                                   shown = Find(Of Label)(box, "lblTitle").Text & "|" & Find(Of TextBox)(box, "txtMessage").Text & "|" & input.Text
                                   input.Text = "Ann"
                                   ' Enter alone answers the box; no button is clicked, and the
                                   ' typed text is returned.
                                   Press(input, Keys.Enter)
                               End Sub,
                          Function() box.Display("Name?", "Title", "OK", "Bob"))
        Assert.Equal("Title|Name?|Bob", shown)
        Assert.Equal("Ann", result)
    End Sub

    ''' <summary>A box left open is hidden with no button pressed, which counts as Cancel. OK on the untouched prompt returns "".</summary>
    <Theory>
    <InlineData("Button1", True, "")>
    <InlineData("Button2", True, "[CANCELED]")>
    <InlineData("Button2", False, "[CANCELED]")>
    Public Sub InputBoxButtons(button As String, showCancel As Boolean, expected As String)
        Dim box As New NORLETECInputBox()
        Dim visible As Boolean
        Dim result = Open(box, Sub()
                                   Dim b As Button = Find(Of Button)(box, button)
                                   visible = b.Visible
                                   ' With ShowCancelButton False, Button2 is hidden and not
                                   ' clicked, so the box closes only through Open's hide.
                                   If visible Then b.PerformClick()
                               End Sub,
                          Function() box.Display("m", "t", "OK", ShowCancelButton:=showCancel))
        Assert.Equal(expected, result)
        ' Also checks that the Cancel button's visibility follows ShowCancelButton.
        Assert.Equal(showCancel, visible)
    End Sub

    ''' <summary>company 10 is outside CompanyList and keeps the designer look.</summary>
    <Theory>
    <InlineData(1, "Gainsboro", "Firebrick", "White", True, True)>
    <InlineData(2, "65,65,65", "White", "65,65,65", False, False)>
    <InlineData(3, "255,207,0", "Black", "Black", True, True)>
    <InlineData(4, "200,8,71", "White", "White", True, True)>
    <InlineData(5, "0,114,99", "White", "White", True, True)>
    <InlineData(6, "0,158,107", "White", "White", True, True)>
    <InlineData(7, "0,153,153", "White", "White", True, True)>
    <InlineData(8, "Silver", "Black", "Khaki", False, True)>
    <InlineData(9, "Silver", "Black", "White", False, True)>
    <InlineData(10, "Gainsboro", "Firebrick", "White", False, True)>
    Public Sub SetCompanyBrandsEveryBoxShownLater(company As Integer, bar As String, titleText As String, border As String, logo As Boolean, copy As Boolean)
        ' CType from Integer does not check the enum, so 10 reaches SetCompany as it is. Each
        ' class has its own SetCompany, so both are called.
        NORLETECMsgBox.SetCompany(CType(company, NORLETECMsgBox.CompanyList))
        NORLETECInputBox.SetCompany(CType(company, NORLETECInputBox.CompanyList))
        For Each kind As String In {"msg", "input"}
            Dim box As Form = NewBox(kind)
            Dim seen As String = ""
            Open(box, Sub()
                          Dim title As Label = Find(Of Label)(box, "lblTitle")
                          ' The bar colour is expected on both the title label and panelBottom.
                          ' The logo counts as present when pbCompany has a background image.
                          seen = String.Join(" ", Argb(title.BackColor), Argb(title.ForeColor), Argb(Find(Of Panel)(box, "panelBottom").BackColor),
                                             Argb(Find(Of Panel)(box, "panelBorder").BackColor),
                                             Find(Of PictureBox)(box, "pbCompany").BackgroundImage IsNot Nothing, Find(Of PictureBox)(box, "pbCopy").Visible)
                      End Sub)
            ' Colours are compared as ARGB integers, so a named colour and the same RGB value
            ' match.
            Assert.Equal(String.Join(" ", Argb(bar), Argb(titleText), Argb(bar), Argb(border), logo, copy), seen)
        Next
        ' SetCompany affects every box made afterwards, and the tests share one process, so the
        ' default brand is put back for later tests.
        NORLETECMsgBox.SetCompany(NORLETECMsgBox.CompanyList.NORLETEC)
        NORLETECInputBox.SetCompany(NORLETECInputBox.CompanyList.NORLETEC)
    End Sub

    Private Shared Function Argb(c As Color) As Integer
        ' Color.Equals also compares names, so ToArgb is used to compare by value alone.
        Return c.ToArgb()
    End Function

    Private Shared Function Argb(name As String) As Integer
        ' A plain name such as "Gainsboro" goes through Color.FromName; "65,65,65" becomes an
        ' opaque colour built from its three parts.
        If Not name.Contains(",") Then Return Color.FromName(name).ToArgb()
        Dim p() As String = name.Split(","c)
        Return Color.FromArgb(CInt(p(0)), CInt(p(1)), CInt(p(2))).ToArgb()
    End Function

    <Theory>
    <InlineData("msg", "message")>
    <InlineData("input", "message")>
    <InlineData("input", "")>
    Public Sub TheCopyIconPutsTheMessageOnTheClipboardAndConfirms(kind As String, message As String)
        Dim box As Form = NewBox(kind)
        Dim confirmation As String = ""
        ' The confirming MsgBox is modal: a timer reads and closes it. A box that an earlier
        ' failure left open is hidden, so it is passed over.
        Using timer As New Timer() With {.Interval = 100}
            ' A Windows Forms timer ticks on the UI thread, through the message loop that the
            ' modal confirmation runs, so it can see and close that box.
            AddHandler timer.Tick, Sub()
                                       For Each f As Form In Application.OpenForms
                                           ' OpenForms also lists the box under test, which is
                                           ' skipped. The confirmation's Text is its title, which
                                           ' is expected to match the box's "Title".
                                           If f IsNot box AndAlso f.Visible Then confirmation = f.Text : f.Close() : timer.Stop() : Exit For
                                       Next
                                   End Sub
            ' Seeding the clipboard means the check passes only if the click replaced "before",
            ' including with an empty message.
            Clipboard.SetText("before")
            Open(box, Sub()
                          ' The timer starts before the click, because the click handler does not
                          ' return until the confirmation closes.
                          timer.Start()
                          ' PictureBox has no PerformClick, so OnClick is raised directly.
                          Raise(Find(Of PictureBox)(box, "pbCopy"), "OnClick", EventArgs.Empty)
                      End Sub, message:=message)
        End Using
        Assert.Equal(message, Clipboard.GetText())
        Assert.Equal("Title", confirmation)
    End Sub

    <Theory>
    <InlineData("msg")>
    <InlineData("input")>
    Public Sub DraggingTheBoxMovesItWithTheCursor(kind As String)
        Dim box As Form = NewBox(kind)
        Dim moves As New List(Of Point)
        Open(box, Sub()
                      ' "" stands for the form itself.
                      For Each name As String In {"", "lblTitle", "panelBorder", "panelBottom"}
                          Dim handle As Control = If(name = "", box, box.Controls.Find(name, True)(0))
                          Dim start As Point = box.Location
                          ' The event arguments stay fixed at (5,5), so any movement must come
                          ' from Cursor.Position, which is moved between the calls.
                          Dim e As New MouseEventArgs(MouseButtons.Left, 1, 5, 5, 0)
                          Cursor.Position = New Point(100, 100)
                          Raise(handle, "OnMouseDown", e)
                          ' Moving the cursor from (100,100) to (130,140) during the drag should
                          ' shift the box by (30,40).
                          Cursor.Position = New Point(130, 140)
                          Raise(handle, "OnMouseMove", e)
                          Raise(handle, "OnMouseUp", e)
                          ' This move comes after mouse up, so it must leave the box where it is.
                          Cursor.Position = New Point(300, 300)
                          Raise(handle, "OnMouseMove", e)
                          ' The shift is measured from where the drag on each handle started.
                          moves.Add(box.Location - New Size(start))
                      Next
                  End Sub)
        Assert.Equal({New Point(30, 40), New Point(30, 40), New Point(30, 40), New Point(30, 40)}, moves)
    End Sub

    <Theory>
    <InlineData("msg")>
    <InlineData("input")>
    Public Sub ImageFontAndWordWrapShowInTheBox(kind As String)
        ' Declared as Object so that SetWordWrap is called late-bound on whichever box NewBox
        ' made.
        Dim box As Object = NewBox(kind)
        Dim image As New Bitmap(20, 30)
        Dim font As New Font("Courier New", 12)
        ' Word wrap is set before Display and is expected to hold once the box is shown.
        box.SetWordWrap(False)
        Dim seen As String = ""
        Open(box, Sub()
                      Dim icon As PictureBox = Find(Of PictureBox)(box, "pbIcon")
                      Dim message As TextBox = Find(Of TextBox)(box, "txtMessage")
                      ' Is checks that the box uses the passed image and font objects themselves;
                      ' the icon is expected to be visible at the image's 20x30 size.
                      seen = String.Join(" ", icon.Visible, icon.Size, icon.BackgroundImage Is image, message.Font Is font, message.WordWrap)
                  End Sub, image, font)
        Assert.Equal(String.Join(" ", True, New Size(20, 30), True, True, False), seen)
    End Sub

End Class
