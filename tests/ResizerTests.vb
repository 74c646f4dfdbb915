''' <summary>
''' Checks that Resizer rescales a form's controls from the layout that Setup recorded at the
''' starting size. The first test wires Setup to Load and Resize to the form's Resize event, as a
''' program does, and checks bounds and font sizes after growing and then shrinking the form. The
''' second test calls both methods directly and checks a grid's columns, rows and cell fonts.
''' </summary>
Public Class ResizerTests

    Private Shared Function NewGrid() As DataGridView
        Dim grid As New DataGridView() With {.Location = New Point(10, 40), .Size = New Size(300, 200)}
        grid.Columns.Add("a", "A")
        grid.Columns.Add("b", "B")
        grid.Rows.Add("1", "2")
        grid.Rows.Add("3", "4")
        Return grid
    End Function

    <Fact>
    Public Sub AFormScalesItsControlsWhenResized()
        Dim form As New Form() With {.Size = New Size(400, 300)}
        Dim label As New Label() With {.Location = New Point(10, 10), .Size = New Size(100, 20), .Font = New Font("Tahoma", 10)}
        Dim text As New TextBox() With {.Location = New Point(120, 10), .Width = 150, .Font = New Font("Tahoma", 10)}
        Dim grid As DataGridView = NewGrid()
        form.Controls.AddRange({label, text, grid})
        Dim resizer As New Resizer()
        ' Show raises Load, and each later Size assignment raises Resize at once, so the
        ' assertions can follow directly.
        AddHandler form.Load, Sub() resizer.Setup(form)
        AddHandler form.Resize, Sub() resizer.Resize(form)
        form.Show()
        Try
            form.Size = New Size(800, 450)
            ' Width x2, height x1.5: the fonts take the smaller ratio.
            Assert.Equal(New Rectangle(20, 15, 200, 30), label.Bounds)
            Assert.Equal(New Point(240, 15), text.Location)
            Assert.Equal(300, text.Width)
            ' The grid at (10,40,300,200) doubles in width and grows by half in height, giving
            ' (20,60,600,300).
            Assert.Equal(New Rectangle(20, 60, 600, 300), grid.Bounds)
            Assert.Equal({15.0F, 15.0F}, {label.Font.Size, text.Font.Size})
            ' Shrinking to 200x90 gives ratios of 0.5 and 0.3, so the label at (10,10,100,20)
            ' becomes (5,3,50,6).
            form.Size = New Size(200, 90)
            Assert.Equal(New Rectangle(5, 3, 50, 6), label.Bounds)
            Assert.Equal(4.0F, label.Font.Size)
        Finally
            form.Close()
        End Try
    End Sub

    <Fact>
    Public Sub AGridSetsItsColumnsRowsAndFonts()
        Dim form As New Form() With {.Size = New Size(400, 300)}
        Dim grid As DataGridView = NewGrid()
        grid.Columns(1).DefaultCellStyle.Font = New Font("Courier New", 10)
        grid.Columns(1).HeaderCell.Style.Font = New Font("Courier New", 10)
        form.Controls.Add(grid)
        Dim resizer As New Resizer()
        resizer.Setup(form)
        ' No handlers are attached here, so Resize is called by hand after the size change.
        form.Size = New Size(800, 600)
        resizer.Resize(form)
        ' Font.Name gives the family actually created, which may differ from the requested name,
        ' so the expected fonts use it.
        Dim courier As String = New Font("Courier New", 10).Name
        Assert.Equal({180, 180}, {grid.Columns(0).Width, grid.Columns(1).Width})
        Assert.Equal({20, 20}, {grid.Rows(0).Height, grid.Rows(1).Height})
        Assert.Equal(New Font(grid.Font.Name, 16), grid.Columns(0).DefaultCellStyle.Font)
        Assert.Equal(New Font("Tahoma", 8), grid.Columns(0).HeaderCell.Style.Font)
        Assert.Equal(New Font(courier, 16), grid.Columns(1).DefaultCellStyle.Font)
        Assert.Equal(New Font(courier, 16), grid.Columns(1).HeaderCell.Style.Font)
    End Sub

End Class
