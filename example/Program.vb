' Starts one QualeBex job from the command line:
'   msgbox COMPANY STYLE TITLE MESSAGE TEXT1 TEXT2 TEXT3
'   input COMPANY TITLE PROMPT [DEFAULT]
'   resize
Module Program

    ''' <summary>
    ''' Dispatches on the first argument, which is read without a length check, so at least one
    ''' argument is needed; a job word that matches no case ends the program without doing anything.
    ''' </summary>
    Sub Main(args As String())
        Select Case args(0)
            Case "msgbox"
                ' Enum.Parse accepts a member name or its number. SetCompany is shared, so it
                ' brands the box created on the next line.
                NORLETECMsgBox.SetCompany(CType([Enum].Parse(GetType(NORLETECMsgBox.CompanyList), args(1)), NORLETECMsgBox.CompanyList))
                Dim style As MsgBoxStyle = CType([Enum].Parse(GetType(MsgBoxStyle), args(2)), MsgBoxStyle)
                ' Display takes the message before the title, so args(4) and args(3) trade places
                ' relative to the command line. The printed number is the result of the clicked
                ' button.
                Console.WriteLine(New NORLETECMsgBox().Display(args(4), style, args(3), args(5), args(6), args(7)))
            Case "input"
                NORLETECInputBox.SetCompany(CType([Enum].Parse(GetType(NORLETECInputBox.CompanyList), args(1)), NORLETECInputBox.CompanyList))
                ' DEFAULT is optional; without it the input starts empty.
                Dim defaultText As String = If(args.Length > 4, args(4), "")
                ' The prompt is args(3) and the title is args(2). The text the user typed is
                ' printed.
                Console.WriteLine(New NORLETECInputBox().Display(args(3), args(2), "OK", defaultText, ShowCancelButton:=True))
            Case "resize"
                Application.Run(New GridForm())
        End Select
    End Sub

    ''' <summary>A form as a program builds it: Setup once in Load, Resize after each size change.</summary>
    Private Class GridForm
        Inherits Form

        Private ReadOnly TheResizer As New Resizer()

        Public Sub New()
            Text = "Resizer"
            Controls.Add(New Label() With {.Name = "lblName", .Text = "Name", .Location = New Point(10, 10)})
            Controls.Add(New TextBox() With {.Name = "txtName", .Location = New Point(120, 10), .Size = New Size(150, 20)})
            Dim grid As New DataGridView() With {.Name = "grid", .Location = New Point(10, 40), .Size = New Size(260, 200)}
            grid.Columns.Add("Item", "Item")
            grid.Columns.Add("Count", "Count")
            grid.Rows.Add("Bolts", "12")
            grid.Rows.Add("Nuts", "30")
            Controls.Add(grid)
        End Sub

        Private Sub GridForm_Load(sender As Object, e As EventArgs) Handles Me.Load
            ' Setup runs in Load, after the constructor has placed every control, so it sees the
            ' layout as built.
            TheResizer.Setup(Me)
        End Sub

        Private Sub GridForm_Resize(sender As Object, e As EventArgs) Handles Me.Resize
            TheResizer.Resize(Me)
            For Each c As Control In Controls
                ' Printing each control after Resize shows how its bounds and font size follow the
                ' form's size.
                Console.WriteLine("{0} {1} {2}pt", c.Name, c.Bounds, c.Font.Size)
            Next
        End Sub
    End Class

End Module
