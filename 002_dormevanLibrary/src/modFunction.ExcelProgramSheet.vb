' Builds a printable program layout on the Excel worksheet held in objHojaExcel: page margins,
' column widths, fonts, fills, borders, and fixed heading text with angle-bracket placeholders for
' the title and date. A single private routine does all of it in one fixed sequence. Where ranges
' overlap, later settings override earlier ones, so moving blocks changes the result. It reads
' objHojaExcel, the color and alignment values and ColorToRGB without setting them, so these must
' be ready before it runs.
Imports System.Math

Public Module modFunction


#Region "PRINT"

    Private Sub CreateStructure()
        ' PageSetup margins are in points. The top margin of 40 leaves more room above the grid
        ' than the 9-point bottom, header and footer margins.
        objHojaExcel.PageSetup.TopMargin = 40
        objHojaExcel.PageSetup.BottomMargin = 9
        objHojaExcel.PageSetup.HeaderMargin = 9
        objHojaExcel.PageSetup.FooterMargin = 9
        objHojaExcel.PageSetup.LeftMargin = 20
        objHojaExcel.PageSetup.RightMargin = 20


        ' Setting ColumnWidth through a single cell resizes the whole column A, and RowHeight
        ' resizes all of row 1. The 21.65 height does not last, because row 1 is set to 16.25 a
        ' few steps later.
        With objHojaExcel.Range("A1")
            .ColumnWidth = 6
            .RowHeight = 21.65
        End With
        'Cabecera
        With objHojaExcel.Range("C4:H4")
            ' C4 is the upper-left cell of this merged band, so the size-8 font given to C4 below
            ' is what the merged area shows.
            .Merge()
        End With
        With objHojaExcel.Range("A1")
            .RowHeight = 16.25
        End With
        With objHojaExcel.Range("B1")
            .ColumnWidth = 15.43
        End With
        ' Columns C, D, G and H are kept at 2.75 so they only hold the short AO/MC marks under
        ' each room heading. Columns B, E and F are wider for the main text.
        With objHojaExcel.Range("C1")
            .ColumnWidth = 2.75
        End With
        With objHojaExcel.Range("D1")
            .ColumnWidth = 2.75
        End With
        With objHojaExcel.Range("E1")
            .ColumnWidth = 45.28
        End With
        With objHojaExcel.Range("F1")
            .ColumnWidth = 15.43
        End With
        With objHojaExcel.Range("G1")
            .ColumnWidth = 2.75
        End With
        With objHojaExcel.Range("H1")
            .ColumnWidth = 2.75
        End With
        ' Rows 1 through 14 get Times New Roman. Rows 11 to 14 receive only this font and the
        ' vertical alignment from this routine.
        With objHojaExcel.Range("A1:H14")
            .Font.Name = "Times New Roman"
            .VerticalAlignment = MiddleCenter
        End With

        ' The title spans all eight columns so it centers over the full width of the grid.
        With objHojaExcel.Range("A1:H1")
            .Merge()
            .Value = "<TITULO>"
            .Font.Size = 14
            .Font.Bold = True
            .Font.ColorIndex = TitleColor
            .HorizontalAlignment = MiddleCenter
            .Cells.Interior.Color = ColorToRGB(ColorBackProgram)
        End With


        With objHojaExcel.Range("A3", Type.Missing)
            .Value = "Cántico"
            .Font.Size = 10
            .Font.Bold = True
            .Font.ColorIndex = TitleColor
            .HorizontalAlignment = MiddleLeft
        End With
        With objHojaExcel.Range("B3", Type.Missing)
            .Value = "#"
            .Font.Size = 10
            .Font.Bold = True
            .Font.ColorIndex = TitleColor
            .HorizontalAlignment = MiddleLeft
        End With
        ' H3 is given an empty value but still styled, so any text later placed there is
        ' right-aligned in the heading style.
        With objHojaExcel.Range("H3", Type.Missing)
            .Value = ""
            .Font.Size = 10
            .Font.Bold = True
            .Font.ColorIndex = TitleColor
            .HorizontalAlignment = MiddleRight
        End With
        With objHojaExcel.Range("E3", Type.Missing)
            .Value = "<Fecha>"
            .Font.Size = 10
            .Font.Underline = True
            .Font.Bold = True
            .Font.ColorIndex = TitleColor
            .HorizontalAlignment = MiddleCenter
        End With

        ' The background fill for row 3 is applied after the cell-by-cell styling, covering A3
        ' through H3, including the unstyled cells in between.
        With objHojaExcel.Range("A3", "H3")
            .Cells.Interior.Color = ColorToRGB(ColorBackProgram)
        End With

        With objHojaExcel.Range("A4", Type.Missing)
            .Value = "PTS"
            .Font.Size = 9
            .Font.Bold = True
            .Font.ColorIndex = HeaderColor
            .HorizontalAlignment = MiddleLeft
        End With
        With objHojaExcel.Range("B4", Type.Missing)
            .Font.Size = 8
        End With
        With objHojaExcel.Range("C4", Type.Missing)
            .Font.Size = 8
        End With
        ' Row 5 holds two side-by-side blocks: the main room in A through D and the second room in
        ' E through H, each with its own AO and MC columns.
        With objHojaExcel.Range("A5:H5", Type.Missing)
            .Font.Size = 9
            .Font.Bold = True
            .Font.ColorIndex = TitleColor
            .HorizontalAlignment = MiddleLeft
        End With
        With objHojaExcel.Range("A5", Type.Missing)
            .Value = "SALA PRINCIPAL"
        End With
        With objHojaExcel.Range("C5", Type.Missing)
            .Value = "AO"
            .HorizontalAlignment = MiddleCenter
        End With
        With objHojaExcel.Range("D5", Type.Missing)
            .Value = "MC"
            .HorizontalAlignment = MiddleCenter
        End With
        With objHojaExcel.Range("F5", Type.Missing)
            .Value = "SEGUNDA SALA"
        End With
        With objHojaExcel.Range("G5", Type.Missing)
            .Value = "AO"
            .HorizontalAlignment = MiddleCenter
        End With
        With objHojaExcel.Range("H5", Type.Missing)
            .Value = "MC"
            .HorizontalAlignment = MiddleCenter
        End With


        ' LineStyle 1 is Excel's continuous line, so every cell in rows 6 to 10 gets a thin border
        ' grid.
        With objHojaExcel.Range("A6:H10", Type.Missing)
            .Font.Size = 8
            .Font.Bold = False
            .Font.ColorIndex = NormalColor
            .HorizontalAlignment = MiddleLeft
            .Borders.LineStyle = 1
        End With
        ' Column A is restyled after the grid block so its labels end up bold and in the title
        ' color, overriding the normal color set just above.
        With objHojaExcel.Range("A6:A10", Type.Missing)
            .Font.Size = 8
            .Font.Bold = True
            .Font.ColorIndex = TitleColor
            .HorizontalAlignment = MiddleLeft
            .Borders.LineStyle = 1
        End With
        ' Only rows 6, 7 and 9 are labeled, so row 8 pairs with row 7 and row 10 with row 9.
        With objHojaExcel.Range("A6", Type.Missing)
            .Value = "Núm.1"
        End With
        With objHojaExcel.Range("A7", Type.Missing)
            .Value = "Núm.2"
        End With
        With objHojaExcel.Range("A9", Type.Missing)
            .Value = "Núm.3"
        End With

        With objHojaExcel.Range("C6:D10", Type.Missing)
            .HorizontalAlignment = MiddleCenter
        End With
        With objHojaExcel.Range("G6:H10", Type.Missing)
            .HorizontalAlignment = MiddleCenter
        End With

        ' Excel's Merge keeps only the upper-left value of the range. Merging and immediately
        ' unmerging each two-row pair therefore leaves any value in row 8 or row 10 cleared. Those
        ' rows are empty at this point, so no text written above is lost.
        With objHojaExcel.Range("A7:A8")
            .Merge()
            .UnMerge()
        End With
        With objHojaExcel.Range("B7:B8")
            .Merge()
            .UnMerge()
        End With
        With objHojaExcel.Range("C7:C8")
            .Merge()
            .UnMerge()
        End With
        With objHojaExcel.Range("D7:D8")
            .Merge()
            .UnMerge()
        End With
        With objHojaExcel.Range("E7:E8")
            .Merge()
            .UnMerge()
        End With
        With objHojaExcel.Range("F7:F8")
            .Merge()
            .UnMerge()
        End With
        With objHojaExcel.Range("G7:G8")
            .Merge()
            .UnMerge()
        End With
        With objHojaExcel.Range("H7:H8")
            .Merge()
            .UnMerge()
        End With
        With objHojaExcel.Range("A9:A10")
            .Merge()
            .UnMerge()
        End With
        With objHojaExcel.Range("B9:B10")
            .Merge()
            .UnMerge()
        End With
        With objHojaExcel.Range("C9:C10")
            .Merge()
            .UnMerge()
        End With
        With objHojaExcel.Range("D9:D10")
            .Merge()
            .UnMerge()
        End With
        With objHojaExcel.Range("E9:E10")
            .Merge()
            .UnMerge()
        End With
        With objHojaExcel.Range("F9:F10")
            .Merge()
            .UnMerge()
        End With
        With objHojaExcel.Range("G9:G10")
            .Merge()
            .UnMerge()
        End With
        With objHojaExcel.Range("H9:H10")
            .Merge()
            .UnMerge()
        End With

    End Sub

#End Region

End Module
