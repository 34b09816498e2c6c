''' <summary>
''' Each grid sits on a shown Form and is bound to a DataTable, as in the program. The tests of one
''' class run one after another, which WinForms under Mono needs.
''' </summary>
Public Class TotalGridTests
    ''' <summary>
    ''' Builds a table of columnCount text columns named c1, c2 and so on, with two rows that fill
    ''' only the first cell; Table(5), for example, yields c1 to c5.
    ''' </summary>
    Private Shared Function Table(columnCount As Integer) As DataTable
        Dim t As New DataTable()
        For i As Integer = 1 To columnCount
            t.Columns.Add("c" & i)
        Next
        t.Rows.Add("Лесничество 1")
        t.Rows.Add("Лесничество 2")
        Return t
    End Function

    ''' <summary>
    ''' Shows the form before the caller binds any data, the order the program uses; the caller
    ''' disposes the returned form.
    ''' </summary>
    Private Shared Function Shown(grid As totalGrid) As Form
        Dim form As New Form With {.Width = 900, .Height = 300}
        grid.Dock = DockStyle.Fill
        form.Controls.Add(grid)
        form.Show()
        Return form
    End Function

    <Fact>
    Public Sub HeadersFollowTheModeChosenAtConstruction()
        Dim summary As New totalGrid("Итоги")
        Dim contracts As New totalGrid("Договоры")
        Using f1 = Shown(summary), f2 = Shown(contracts)
            summary.DataSource = Table(5)
            contracts.DataSource = Table(7)
            Assert.Equal("Наименование лесничества", summary.Columns(0).HeaderText)
            Assert.Equal("Площадь договоров по сервитуту, в га", summary.Columns(4).HeaderText)
            Assert.Equal("Номер договора", contracts.Columns(1).HeaderText)
            Assert.StartsWith("Заготовка древесины от других видов(1), мягколист.", contracts.Columns(6).HeaderText)

            ' "Итоги" mode has headers for five columns only, so binding a sixth column throws
            ' while the headers are set.
            Assert.Throws(Of ArgumentOutOfRangeException)(Sub() summary.DataSource = Table(6))
        End Using
    End Sub

    <Fact>
    Public Sub ColumnWidthsFollowTheGridWidth()
        Dim grid As New totalGrid("Итоги")
        Using form = Shown(grid)
            grid.DataSource = Table(5)
            Dim scrollWidth = grid.Controls.OfType(Of VScrollBar)().Single().Width
            ' The form is resized before each check, so the widths must follow a resize and not
            ' only binding.
            For Each formWidth In {900, 1300}
                form.Width = formWidth
                ' The first column keeps 180 pixels and the other four share what is left after a
                ' 2-pixel border and the scroll bar; a grid 884 wide with a 17-pixel bar gives
                ' (884-2-180-17)/4 = 171.25, which CInt makes 171.
                Dim section = CInt((grid.Width - 2 - 180 - scrollWidth) / 4)
                Assert.Equal(180, grid.Columns(0).Width)
                Assert.All(grid.Columns.Cast(Of DataGridViewColumn)().Skip(1), Sub(c) Assert.Equal(section, c.Width))
            Next

            ' With one column there are no sections to share, and the first column still keeps
            ' 180.
            grid.DataSource = Table(1)
            Assert.Equal(180, grid.Columns(0).Width)

            grid.DataSource = Nothing
            Assert.Equal(0, grid.Columns.Count)
        End Using
    End Sub

    <Fact>
    Public Sub VerticalScrollBarStaysVisibleWhenAllRowsFit()
        Dim grid As New totalGrid("Итоги")
        Using form = Shown(grid)
            grid.DataSource = Table(5)
            grid.Refresh()
            ' The bar stays visible although both rows fit, which matches the width formula above
            ' that always subtracts its width.
            Assert.True(grid.Controls.OfType(Of VScrollBar)().Single().Visible)
        End Using
    End Sub
End Class
