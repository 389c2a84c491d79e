Option Strict Off
Option Explicit On


Imports System.Data.OleDb
Imports System.Drawing 'necesitado para el color del titulo de los listados excel
Imports System.Windows.Forms
Imports System.Drawing.Printing

Imports dormevan.Controls

Partial Public Module modFunction

    Public Sub PrintLViewResult(ByVal lvTabla As ListView, ByVal Title As String, Optional ByVal bPrint As Boolean = False, Optional ByVal SheetName As String = "Lista")

        Dim Col As ColumnHeader
        Dim lvItem As ListViewItem
        Dim lvSubitem As ListViewItem.ListViewSubItem
        Dim xlApp As Object
        Dim xlLibro As Object
        Dim lCol As Integer
        Dim lFil As Integer
        Dim xlCelda As Object

        InitWait()
        Wait("Cargando Excel para crear listado")
        ChangeForOfficeVersion(True)
        'Abro el libro Excel
        Try
            xlApp = CreateObject("Excel.Application")
            xlLibro = xlApp.Workbooks.Add

            'Abro la primera hoja
            objHojaExcel = xlLibro.Worksheets(1)
            Wait("Creando Estructura base", eWaitType.ePrint)

            'Establecemos las opciones de la hoja a imprimir
            'Orientación de la Página

            xlCelda = objHojaExcel.Range("A1", [Type].Missing)

            'Colocamos la orientación de la página
            objHojaExcel.PageSetup.Orientation = Landscape 'Orientacion 

            'Colocamos los margenes
            objHojaExcel.PageSetup.TopMargin = 1
            objHojaExcel.PageSetup.BottomMargin = 1
            objHojaExcel.PageSetup.LeftMargin = 1
            objHojaExcel.PageSetup.RightMargin = 1
            objHojaExcel.PageSetup.HeaderMargin = 0
            objHojaExcel.PageSetup.FooterMargin = 0

            '20/10/2003
            'Colocamos el titulo a cabecera en la primera celda
            xlCelda.Value = Title

            xlCelda.Font.Size = 11
            xlCelda.Font.Bold = True
            xlCelda.Font.ColorIndex = TitleColor

            lFil = 3 'la primera fila útil es la 4,como ladin empieza a contar desde cero: 3
            ' Column letters come from character codes: 65 is "A", 66 is "B". Only codes up to 90
            ' ("Z") are letters, so this addressing covers at most 26 columns.
            lCol = 65

            '20/10/2003
            'Modificado para que imprima en negrita la cabecera
            '21/10/2003
            Wait("cargando encabezados", eWaitType.ePrint)
            For Each Col In lvTabla.Columns

                ' la columna A será emprada para el extremo superior de la tabla
                xlCelda = objHojaExcel.Range(Chr(lCol) & lFil.ToString, [Type].Missing)

                xlCelda.Value = Col.Text

                xlCelda.Font.Bold = True

                ' A list column with zero width becomes a hidden sheet column.
                If Col.Width <= 0 Then xlCelda.ColumnWidth = 0

                lCol = lCol + 1
            Next

            'consideraremos que la cabecera del listado postula una pequeña tabla, que incluye en su primera celda el nombre
            'de lo que se esta listando ( Title )
            xlCelda = objHojaExcel.Range("A1:" & Chr(lCol - 1) & "1", [Type].Missing)

            xlCelda.Merge()
            xlCelda.HorizontalAlignment = MiddleCenter

            Wait("incluyendo valores", eWaitType.ePrint)

            ' añadimos los valores presentes en la tabla
            lFil = 3

            For Each lvItem In lvTabla.Items

                lFil = lFil + 1
                lCol = 65

                For Each lvSubitem In lvItem.SubItems

                    xlCelda = objHojaExcel.Range(Chr(lCol) & lFil.ToString, [Type].Missing)

                    ' The leading apostrophe makes Excel store the text as typed, without turning
                    ' it into a number or date. The apostrophe itself is not shown in the cell.
                    xlCelda.Value = "'" & lvSubitem.Text

                    lCol = lCol + 1

                Next

            Next

            Wait("dando formato a la tabla", eWaitType.ePrint)
            'seleccionamos la tabla para darel formato
            xlCelda = objHojaExcel.Range("A3")
            xlCelda.Select()
            ' The format is given a single cell, so Excel applies it to the filled region around
            ' A3. The empty row 2 keeps the title out of that region.
            xlCelda.AutoFormat(10)

            'Ponemos el color del título en el primer registro(nombre de los campos) de nuestra tabla
            xlCelda = objHojaExcel.Range("A3", Chr(lCol - 1) & "3")
            xlCelda.Font.ColorIndex = TitleColor

            'marco de la tabla
            xlCelda = objHojaExcel.Range("A3", Chr(lCol - 1) & lFil.ToString)
            With xlCelda
                .Borders.LineStyle = [eXLLineStyle].xlContinuous

                .VerticalAlignment = MiddleCenter

                'Formatos distintos en la tabla
                '----------------------------------------------------------
                'tipo de Letra
                .Font.Name = "Times New Roman"
                .Font.Size = 8
            End With

            ' vamos a dar un buen tamaño inicial a la primera columna

            'primera columna = epoch
            xlCelda = objHojaExcel.Columns(1)
            xlCelda.ColumnWidth = 8
            xlCelda.HorizontalAlignment = MiddleCenter

            'Segunda columna = tipo
            xlCelda = objHojaExcel.Columns(2)
            xlCelda.ColumnWidth = 7
            xlCelda.HorizontalAlignment = MiddleCenter

            'tercera columna = estado
            xlCelda = objHojaExcel.Columns(3)
            xlCelda.ColumnWidth = 4
            xlCelda.HorizontalAlignment = MiddleCenter

            'cuarta columna = anchura
            xlCelda = objHojaExcel.Columns(4)
            xlCelda.ColumnWidth = 10
            xlCelda.HorizontalAlignment = MiddleCenter

            'quinta columna = usuario
            xlCelda = objHojaExcel.Columns(5)
            xlCelda.ColumnWidth = 14
            xlCelda = objHojaExcel.Columns(6)
            xlCelda.ColumnWidth = 14

            'nivel de adivinación
            xlCelda = objHojaExcel.Columns(7)
            xlCelda.ColumnWidth = 3
            xlCelda.HorizontalAlignment = MiddleCenter

            'fantasma
            xlCelda = objHojaExcel.Columns(8)
            xlCelda.ColumnWidth = 3
            xlCelda.HorizontalAlignment = MiddleCenter

            'continente
            xlCelda = objHojaExcel.Columns(9)
            xlCelda.ColumnWidth = 3
            xlCelda.HorizontalAlignment = MiddleCenter

            'pais
            xlCelda = objHojaExcel.Columns(10)
            xlCelda.ColumnWidth = 3
            xlCelda.HorizontalAlignment = MiddleCenter

            'Región
            xlCelda = objHojaExcel.Columns(11)
            xlCelda.ColumnWidth = 3
            xlCelda.HorizontalAlignment = MiddleCenter

            'Coordenadas
            xlCelda = objHojaExcel.Columns(12)
            xlCelda.ColumnWidth = 8
            xlCelda.HorizontalAlignment = MiddleCenter

            'Población
            xlCelda = objHojaExcel.Columns(13)
            xlCelda.ColumnWidth = 45
            xlCelda.HorizontalAlignment = MiddleLeft
            xlCelda.WrapText = True

            ' borraos la fila que creemos que está en blanco
            xlCelda = objHojaExcel.Rows(2)
            ' Deleting row 2 moves the headers up to row 2 and each data row up by one. This must
            ' run after every range built from row 3.
            xlCelda.Delete()

            objHojaExcel.Name = SheetName

            xlApp.Visible = True

            ' Without bPrint, Excel stays open and visible for the user. With bPrint, it closes
            ' once the preview is dismissed.
            If bPrint Then
                xlLibro.PrintPreview()
                xlApp.Quit()

                objHojaExcel = Nothing
                xlLibro = Nothing
            End If


            xlApp = Nothing

            fWait.Close()
            CloseWait()

        Catch ex As Exception
            CloseWait()
            QuitHiddenExcel(xlApp)

            MessageBox.Show(ex.Message, "PrintLView", MessageBoxButtons.OK, MessageBoxIcon.Error)

            objHojaExcel = Nothing
            xlLibro = Nothing
            xlApp = Nothing
        Finally
            ' This runs on success and on error, undoing the call made with True before Excel was
            ' opened.
            ChangeForOfficeVersion(False)
        End Try


    End Sub

    ''' <summary>
    ''' With Cancel False, the form is saved without asking. With Cancel True, the user is asked,
    ''' and No calls Cancelar. fForm is late-bound and must expose Text, Guardar and Cancelar.
    ''' Errors are shown, and closing goes on.
    ''' </summary>
    Public Sub FormDisposing(ByVal fForm As Object, ByVal Saved As Boolean, Optional ByVal Cancel As Boolean = True)
        Try
            If Not Saved AndAlso bSaveOnClose Then

                If Not Cancel OrElse MessageBox.Show(sMensajeGuardaCerrar, fForm.Text, MessageBoxButtons.YesNo, MessageBoxIcon.Question) = DialogResult.Yes Then
                    fForm.Guardar()
                Else
                    If Cancel Then
                        fForm.Cancelar()
                    End If
                End If
            End If
        Catch ex As Exception
            MessageBox.Show(ex.Message, fForm.Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub
    Public Function ReadFile(ByVal FullPath As String) As String
        Try
            ' A byte order mark selects its own encoding. Otherwise the file is read as UTF-8, the
            ' encoding WriteFile writes.
            Dim myFile As New System.IO.StreamReader(FullPath, System.Text.Encoding.UTF8, True)
            Dim sAux As String
            sAux = myFile.ReadToEnd
            myFile.Close()
            Return sAux
        Catch ex As Exception
            ' Any failure, such as a missing file, returns Nothing rather than raising an error.
            ReadFile = Nothing
        End Try
    End Function

End Module
