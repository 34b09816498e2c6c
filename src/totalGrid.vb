' A read-only, full-row-select DataGridView that styles itself and keeps its vertical scroll bar
' on screen. The constructor picks one of two header lists by mode. Each time the data source
' changes, ViewUpdate renames the columns by position from that list and then calls Resizeing,
' which fixes the first column at 180 pixels and splits the remaining width equally among the
' rest.
Imports System.Windows.Forms


Public Class totalGrid
    Inherits DataGridView

    ''' <summary>
    ''' Offsets in pixels, used by ShowScrollBars to place the scroll bar and by Resizeing to
    ''' subtract the border from the width.
    ''' </summary>
    Private CAPTIONHEIGHT As Integer = 2
    Private BORDERWIDTH As Integer = 2

    Private MODE_ As String = ""
    ''' <summary>
    ''' Only stores the string; nameHeaders is chosen once in the constructor, so setting mode later
    ''' does not change the column headers.
    ''' </summary>
    Public Property mode() As String
        Get
            Return MODE_
        End Get
        Set(ByVal value As String)
            MODE_ = value
        End Set
    End Property

    ''' <summary>
    ''' Five headers, used for mode "Итоги"; the bound source must have no more columns than the
    ''' chosen list, because ViewUpdate indexes it by column position.
    ''' </summary>
    Private nameHeadersTotals As New List(Of String)() From {
          "Наименование лесничества",
          "Количество договоров из 6 ОИП, в шт", "Площадь договоров из 6 ОИП, в га",
          "Количество договоров по сервитуту, в шт", "Площадь договоров по сервитуту, в га"
       }
    Private nameHeadersContracts As New List(Of String)() From {
          "Наименование лесничества", "Номер договора", "Дата договора",
          "Заготовка древесины от других видов(1), всего," & vbCrLf & "тыс м3",
          "Заготовка древесины от других видов(1), хвойное, " & vbCrLf & "тыс м3",
          "Заготовка древесины от других видов(1), твердолист.," & vbCrLf & "тыс м3",
          "Заготовка древесины от других видов(1), мягколист.," & vbCrLf & "тыс м3"
       }
    Private nameHeaders As List(Of String)
    Public Sub New(mode_val As String)
        VerticalScrollBar.Visible = True
        AddHandler VerticalScrollBar.VisibleChanged, AddressOf ShowScrollBars

        AddHandler Me.SizeChanged, AddressOf Resizeing
        AddHandler DataSourceChanged, AddressOf ViewUpdate

        Me.RowHeadersVisible = False
        Me.ReadOnly = True
        Me.EnableHeadersVisualStyles = False
        Me.BorderStyle = BorderStyle.FixedSingle
        Me.ColumnHeadersHeightSizeMode = DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.SelectionMode = DataGridViewSelectionMode.FullRowSelect
        Me.ColumnHeadersBorderStyle = DataGridViewHeaderBorderStyle.[Single]
        With Me.ColumnHeadersDefaultCellStyle
            .BackColor = Color.DimGray
            .ForeColor = Color.LightGray
            .Font = New Font("Arial", 9.0F, FontStyle.Bold)
            .Alignment = DataGridViewContentAlignment.MiddleCenter
        End With
        With Me.DefaultCellStyle
            .SelectionBackColor = Color.LightGray
            .SelectionForeColor = Color.DimGray
        End With
        Me.CellBorderStyle = DataGridViewCellBorderStyle.SingleHorizontal
        Me.AllowUserToResizeRows = False
        Me.AllowUserToAddRows = False

        MODE_ = mode_val
        ' Any mode other than exactly "Итоги" selects the seven contract headers.
        nameHeaders = IIf(mode_val = "Итоги", nameHeadersTotals, nameHeadersContracts)
    End Sub
    Private Sub ShowScrollBars(sender As Object, e As EventArgs)
        ' Whenever the grid hides the scroll bar, it is placed along the right edge below
        ' CAPTIONHEIGHT and shown again.
        If Not VerticalScrollBar.Visible Then
            Dim w As Integer = VerticalScrollBar.Width
            VerticalScrollBar.Location = New Point(Me.ClientRectangle.Width - w - BORDERWIDTH, CAPTIONHEIGHT)
            VerticalScrollBar.Size = New Size(w, Me.ClientRectangle.Height - CAPTIONHEIGHT - BORDERWIDTH)
            VerticalScrollBar.Show()
        End If
    End Sub
    Public Sub Resizeing()
        If Columns.Count > 0 Then
            Columns(0).Width = 180

            ' Example: Width 900, scroll bar 17, five columns gives (900-2-180-17)/4 = 175.25,
            ' which CInt rounds to 175; Math.Max avoids dividing by zero when there is only one
            ' column.
            Dim sectionSize As Integer =
                       CInt((Me.Width - BORDERWIDTH - Columns(0).Width - VerticalScrollBar.Width) / Math.Max(Columns.Count - 1, 1))
            Console.WriteLine("RESIZE     width: {0}   cntColumns: {1} ({2}:{3})", Me.Width.ToString(), Columns.Count,
                              Me.Width - BORDERWIDTH - Columns(0).Width - VerticalScrollBar.Width, sectionSize)
            For i As Integer = 1 To Columns.Count - 1
                Columns(i).Width = sectionSize
            Next
        End If
    End Sub
    Public Sub ViewUpdate()
        For i As Integer = 0 To Columns.Count - 1
            Columns(i).HeaderText = nameHeaders(i)
        Next
        Resizeing()
    End Sub
End Class
