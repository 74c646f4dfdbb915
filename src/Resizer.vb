' Scales every control on a form, including nested ones, in proportion to how much the form has
' grown or shrunk since it was first measured. Setup walks the control tree depth-first and
' records each control's location, size and font size in parallel arrays. Resize repeats the same
' walk in the same order, so each array index refers to the same control again. Setup must run
' before Resize, and the control tree must not change between the two calls.
Imports System.Math

Public Class Resizer
    ''' <summary>
    ''' These arrays are indexed by depth-first visit order, and ControlArrayIndex is their shared
    ''' cursor. Both public methods reset the cursor to -1 before walking.
    ''' </summary>
    Private OrigControlLocation() As Point
    Private OrigControlSize() As Size
    Private OrigControlFontSize() As Single
    Public OrigFormWidth, OrigFormHeight As Integer
    Dim ControlArrayIndex As Integer
    Dim OrigAspectRatio As Single
    Dim CurrentFormWidth, CurrentFormHeight As Integer

    Public Sub Setup(ByVal TheForm As Form)
        OrigAspectRatio = TheForm.Height / TheForm.Width
        OrigFormWidth = TheForm.Width : OrigFormHeight = TheForm.Height
        ControlArrayIndex = -1
        GetOrigSizeControls(TheForm)
    End Sub

    Private Sub GetOrigSizeControls(ByVal ctrl As Control)
        For i As Integer = 0 To ctrl.Controls.Count - 1
            ControlArrayIndex += 1
            ' Each array grows by one slot for each control visited.
            ReDim Preserve OrigControlLocation(ControlArrayIndex)
            ReDim Preserve OrigControlSize(ControlArrayIndex)
            ReDim Preserve OrigControlFontSize(ControlArrayIndex)
            OrigControlLocation(ControlArrayIndex) = ctrl.Controls(i).Location
            OrigControlSize(ControlArrayIndex) = ctrl.Controls(i).Size
            OrigControlFontSize(ControlArrayIndex) = ctrl.Controls(i).Font.Size
            If ctrl.Controls(i).Controls.Count > 0 Then GetOrigSizeControls(ctrl.Controls(i))
        Next
    End Sub

    Public Sub Resize(ByVal TheForm As Form)
        CurrentFormHeight = TheForm.Height : CurrentFormWidth = TheForm.Width
        ControlArrayIndex = -1
        ResizeControls(TheForm)
    End Sub

    Private Sub ResizeControls(ByVal ctrl As Control)
        ' If Setup never ran, OrigFormHeight is 0, so this exits before dividing by it.
        If OrigFormHeight = 0 Then Exit Sub ' Error trapping
        Dim RatioH As Single = CurrentFormHeight / OrigFormHeight
        Dim RatioW As Single = CurrentFormWidth / OrigFormWidth
        For i As Integer = 0 To ctrl.Controls.Count - 1
            Dim TheControlType As Type = ctrl.Controls(i).GetType
            ControlArrayIndex += 1
            ' The font follows the smaller ratio so text fits both axes. For width ratio 1.5 and
            ' height ratio 1.2, a 10pt font becomes 12pt. The result is rounded to whole points
            ' and never drops below 4.
            Dim NewFontSize As Single = Max(4, Math.Round(OrigControlFontSize(ControlArrayIndex) * IIf(Abs(RatioH) < Abs(RatioW), RatioH, RatioW), 0))
            ' Each axis scales separately; X=100 at width ratio 1.5 becomes 150.
            ctrl.Controls(i).Location = New Point(Math.Round(CurrentFormWidth / OrigFormWidth * OrigControlLocation(ControlArrayIndex).X, 0), Math.Round(CurrentFormHeight / OrigFormHeight * OrigControlLocation(ControlArrayIndex).Y, 0))
            ctrl.Controls(i).Size = New Size(Math.Round(CurrentFormWidth / OrigFormWidth * OrigControlSize(ControlArrayIndex).Width, 0), Math.Round(CurrentFormHeight / OrigFormHeight * OrigControlSize(ControlArrayIndex).Height, 0))
            If TheControlType = GetType(DataGridView) Then
                Dim TheGrid As DataGridView = ctrl.Controls(i)
                For j As Integer = 0 To TheGrid.Columns.Count - 1
                    ' Column widths are 30% of the grid's width, and row heights below are 5% of
                    ' its height.
                    TheGrid.Columns(j).Width = TheGrid.Width * 0.3
                    ' The cell font follows what the column shows. Mono's column InheritedStyle leaves
                    ' out the grid's default font, which a column with no font of its own shows.
                    TheGrid.Columns(j).DefaultCellStyle.Font = New Font(If(TheGrid.Columns(j).InheritedStyle.Font, TheGrid.DefaultCellStyle.Font).Name, NewFontSize)
                    If TheGrid.Columns(j).HeaderCell.Style.Font Is Nothing Then
                        ' A header with no font of its own gets a fixed, unscaled font.
                        TheGrid.Columns(j).HeaderCell.Style.Font = New Font("Tahoma", 8)
                    Else
                        TheGrid.Columns(j).HeaderCell.Style.Font = New Font(TheGrid.Columns(j).HeaderCell.Style.Font.Name, NewFontSize)
                    End If
                Next
                For j As Integer = 0 To TheGrid.Rows.Count - 1
                    TheGrid.Rows(j).Height = TheGrid.Height * 0.05
                Next
            Else
                ctrl.Controls(i).Font = New Font(ctrl.Controls(i).Font.Name, NewFontSize, ctrl.Controls(i).Font.Style)
            End If
            ' Recursing in the same order as GetOrigSizeControls keeps the indices aligned.
            If ctrl.Controls(i).Controls.Count > 0 Then ResizeControls(ctrl.Controls(i))
        Next
    End Sub

End Class
