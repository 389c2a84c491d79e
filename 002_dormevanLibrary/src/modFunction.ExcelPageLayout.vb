' Lays out a fixed worksheet template through the Excel object in objHojaExcel, which must already
' refer to a worksheet before CreateStructure2 runs. The routine sets page margins and column
' widths, then writes a merged title row and the row 3 labels. It then builds a header row for two
' rooms and a bordered grid in rows 8 to 12. Blocks of formatting are applied to whole ranges
' first and then narrowed on single cells, so the order of the With blocks decides which font,
' colour and alignment each cell ends up with.
Option Strict Off
Option Explicit On

Imports dormevan.Controls
Imports Microsoft.Win32

Partial Public Module modFunction

    Private Sub CreateStructure2()
        ' PageSetup margins are given in points, so the sheet gets a 40-point top margin and left
        ' and right margins of only 1 point to leave room for the wide columns.
        objHojaExcel.PageSetup.TopMargin = 40
        objHojaExcel.PageSetup.BottomMargin = 10
        objHojaExcel.PageSetup.HeaderMargin = 10
        objHojaExcel.PageSetup.FooterMargin = 10
        objHojaExcel.PageSetup.LeftMargin = 1
        objHojaExcel.PageSetup.RightMargin = 1

        'LE DAMOS ALTURA A LAS FILAS

        With objHojaExcel.Range("A1")
            .ColumnWidth = 7
            .RowHeight = 21.75
        End With
        objHojaExcel.Range("C4:H4").Merge()
        objHojaExcel.Range("C5:H5").Merge()
        objHojaExcel.Range("C6:H6").Merge()
        With objHojaExcel.Range("A1")
            .RowHeight = 17.25
        End With

        'LE DAMOS ANCHO
        With objHojaExcel.Range("B1")
            ' The column widths mirror the two halves of the sheet: B and F are 16.43, the narrow
            ' pairs C/D and G/H are 2.86, and E is 46.29. With A at 7, the total is
            ' 7+16.43+2.86+2.86+46.29+16.43+2.86+2.86 = 97.59 character units.
            .ColumnWidth = 16.43
        End With
        With objHojaExcel.Range("C1")
            .ColumnWidth = 2.86
        End With
        With objHojaExcel.Range("D1")
            .ColumnWidth = 2.86
        End With
        With objHojaExcel.Range("E1")
            .ColumnWidth = 46.29
        End With
        With objHojaExcel.Range("F1")
            .ColumnWidth = 16.43
        End With
        With objHojaExcel.Range("G1")
            .ColumnWidth = 2.86
        End With
        With objHojaExcel.Range("H1")
            .ColumnWidth = 2.86
        End With

        'le damos formato de letra y position del texto en el rango A1:H14
        With objHojaExcel.Range("A1:H14")
            .Font.Name = "Times New Roman"
            .VerticalAlignment = MiddleCenter
        End With

        With objHojaExcel.Range("A1:H1")
            ' The merge happens before the value is written, so the literal title text fills the
            ' whole A1:H1 span and is centred across it.
            .Merge()
            .Value = "<TITULO>"
            .Font.Size = 14
            .Font.Bold = True
            .Font.ColorIndex = TitleColor
            .HorizontalAlignment = MiddleCenter
        End With

        ' Passing Type.Missing as the second argument to Range leaves the optional second corner
        ' unset, so only the single named cell is addressed.
        With objHojaExcel.Range("A3", Type.Missing)
            .Value = "Cántico"
            .Font.Size = 11
            .Font.Bold = True
            .Font.ColorIndex = TitleColor
            .HorizontalAlignment = MiddleLeft
        End With


        With objHojaExcel.Range("B3", Type.Missing)
            .Value = "#"
            .Font.Size = 11
            .Font.Bold = True
            .Font.ColorIndex = TitleColor
            .HorizontalAlignment = MiddleLeft
        End With


        ' H3 gets the same bold title styling as the other row 3 labels but is right-aligned, so
        ' any text put there later lines up against the right edge of the sheet.
        With objHojaExcel.Range("H3", Type.Missing)
            .Value = ""
            .Font.Size = 11
            .Font.Bold = True
            .Font.ColorIndex = TitleColor
            .HorizontalAlignment = MiddleRight
        End With

        With objHojaExcel.Range("E3", Type.Missing)
            .Value = "<Fecha>"
            .Font.Size = 11
            .Font.Underline = True
            .Font.Bold = True
            .Font.ColorIndex = TitleColor
            .HorizontalAlignment = MiddleCenter
        End With

        With objHojaExcel.Range("A6", Type.Missing)
            .Value = "PTS"
            .Font.Size = 10
            .Font.Bold = True
            .Font.ColorIndex = HeaderColor
            .HorizontalAlignment = MiddleLeft
        End With

        With objHojaExcel.Range("B6", Type.Missing)
            .Font.Size = 9
        End With

        With objHojaExcel.Range("C6", Type.Missing)
            .Font.Size = 9
        End With


        'LE DAMOS COLOR A LOS ENCABEZADOS PRINCIPALES
        With objHojaExcel.Range("A7:H7", Type.Missing)
            .Font.Size = 10
            .Font.Bold = True
            .Font.ColorIndex = TitleColor
            .HorizontalAlignment = MiddleLeft
        End With

        'CABECERA DE SALA PRINCIPAL Y SEGUNDA SALA
        With objHojaExcel.Range("A7", Type.Missing)
            .Value = "SALA PRINCIPAL"
        End With
        With objHojaExcel.Range("C7", Type.Missing)
            .Value = "AO"
            .HorizontalAlignment = MiddleCenter
        End With
        With objHojaExcel.Range("D7", Type.Missing)
            .Value = "MC"
            .HorizontalAlignment = MiddleCenter
        End With
        With objHojaExcel.Range("F7", Type.Missing)
            .Value = "SEGUNDA SALA"
        End With
        With objHojaExcel.Range("G7", Type.Missing)
            .Value = "AO"
            .HorizontalAlignment = MiddleCenter
        End With
        With objHojaExcel.Range("H7", Type.Missing)
            .Value = "MC"
            .HorizontalAlignment = MiddleCenter
        End With


        'LE DAMOS COLOR A LAS CELDAS QUE LA NECESITAN
        With objHojaExcel.Range("A8:H12", Type.Missing)
            .Font.Size = 9
            .Font.Bold = False
            .Font.ColorIndex = NormalColor
            .HorizontalAlignment = MiddleLeft
            .Borders.LineStyle = 1
        End With


        With objHojaExcel.Range("A8:A12", Type.Missing)
            .Font.Size = 9
            .Font.Bold = True
            .Font.ColorIndex = TitleColor
            .HorizontalAlignment = MiddleLeft
            .Borders.LineStyle = 1
        End With

        ' Only A8, A9 and A11 receive labels, so A10 and A12 stay empty in column A.
        With objHojaExcel.Range("A8", Type.Missing)
            .Value = "Núm.2"
        End With
        With objHojaExcel.Range("A9", Type.Missing)
            .Value = "Núm.3"
        End With
        With objHojaExcel.Range("A11", Type.Missing)
            .Value = "Núm.4"

        End With


        'le damos orientación izquierda, derecha a los textos 
        With objHojaExcel.Range("C8:D12", Type.Missing)
            .HorizontalAlignment = MiddleCenter
        End With
        With objHojaExcel.Range("G8:H12", Type.Missing)
            .HorizontalAlignment = MiddleCenter
        End With


        ' Each two-row pair in rows 9–10 and 11–12 is merged and then unmerged, column by column.
        ' As a result, every cell in these rows is left as its own separate cell.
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
        With objHojaExcel.Range("A11:A12")
            .Merge()
            .UnMerge()
        End With

        With objHojaExcel.Range("B11:B12")
            .Merge()
            .UnMerge()
        End With
        With objHojaExcel.Range("C11:C12")
            .Merge()
            .UnMerge()
        End With
        With objHojaExcel.Range("D11:D12")
            .Merge()
            .UnMerge()
        End With
        With objHojaExcel.Range("E11:E12")
            .Merge()
            .UnMerge()
        End With
        With objHojaExcel.Range("F11:F12")
            .Merge()
            .UnMerge()
        End With
        With objHojaExcel.Range("G11:G12")
            .Merge()
            .UnMerge()
        End With
        With objHojaExcel.Range("H11:H12")
            .Merge()
            .UnMerge()
        End With

        'HEMOS TERMINADO DE CREAR LA ESTRUCTURA
    End Sub

End Module
