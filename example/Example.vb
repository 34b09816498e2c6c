''' <summary>
''' Shows the summary of two forest districts in a totalGrid made with mode "Итоги".
''' </summary>
Module Example
    Sub Main()
        Dim form As New Form With {.Text = "15-ГЛР: итоги", .Width = 1000, .Height = 300}
        Dim grid As New totalGrid("Итоги") With {.Dock = DockStyle.Fill}
        form.Controls.Add(grid)
        ' Columns bound before the form shows are made again when it shows, and lose their headers.
        AddHandler form.Shown,
            Sub()
                Dim table As New DataTable()
                table.Columns.Add("Лесничество")
                table.Columns.Add("Договоры ОИП", GetType(Integer))
                table.Columns.Add("Площадь ОИП", GetType(Double))
                table.Columns.Add("Договоры сервитута", GetType(Integer))
                table.Columns.Add("Площадь сервитута", GetType(Double))
                table.Rows.Add("Северное", 12, 340.5, 3, 12.2)
                table.Rows.Add("Южное", 7, 118.0, 5, 20.75)
                grid.DataSource = table
            End Sub
        Application.Run(form)
    End Sub
End Module
