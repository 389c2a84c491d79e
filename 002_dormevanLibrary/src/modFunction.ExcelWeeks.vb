' Lays out one week's block on the shared worksheet objHojaExcel. CopyWeek duplicates a block of
' nTotalRows rows just below itself. FixRanges merges the block's paired rows and, for visit or
' review weeks, shrinks the block to a single labelled line. AddWeek fills one row from a week's
' XML element. All three read module-level state (objHojaExcel, nTotalRows) that must be set
' before any of them runs.
Imports System.Xml
Imports dormevan.Controls
Partial Public Module modFunction

#Region " Private "

  ''' <summary>
  ''' Copies each row of the block onto the row nTotalRows below it. For example, with InitRow 5 and
  ''' nTotalRows 10, rows 5–14 land on rows 15–24.
  ''' </summary>
  Private Sub CopyWeek(ByVal InitRow As Integer)

    Dim source, target As Object
    Dim i As Integer

    For i = InitRow To InitRow + nTotalRows - 1
      source = objHojaExcel.Rows(i)
      target = objHojaExcel.Rows(i + nTotalRows)
      source.Copy(target)
    Next

  End Sub

  ''' <summary>
  ''' Columns A, C, D, G and H are always merged across rows InitRow+6 and InitRow+7. Columns B, E
  ''' and F are merged only when their lower cell is empty, so a filled second row keeps its own
  ''' cell.
  ''' </summary>
  Private Sub FixRanges(ByVal InitRow As Integer, ByVal bVisita As Boolean, ByVal bRepaso As Boolean)

    With objHojaExcel
      .Range("A" & (InitRow + 6).ToString & ":A" & (InitRow + 7).ToString).Merge
      .Range("C" & (InitRow + 6).ToString & ":C" & (InitRow + 7).ToString).Merge
      .Range("D" & (InitRow + 6).ToString & ":D" & (InitRow + 7).ToString).Merge
      .Range("G" & (InitRow + 6).ToString & ":G" & (InitRow + 7).ToString).Merge
      .Range("H" & (InitRow + 6).ToString & ":H" & (InitRow + 7).ToString).Merge
      If .Range("B" & (InitRow + 7).ToString, Type.Missing).Value = Nothing Then
        .Range("B" & (InitRow + 6).ToString & ":B" & (InitRow + 7).ToString).Merge
      End If
      If .Range("E" & (InitRow + 7).ToString, Type.Missing).Value = Nothing Then
        .Range("E" & (InitRow + 6).ToString & ":E" & (InitRow + 7).ToString).Merge
      End If
      If .Range("F" & (InitRow + 7).ToString, Type.Missing).Value = Nothing Then
        .Range("F" & (InitRow + 6).ToString & ":F" & (InitRow + 7).ToString).Merge
      End If
      If .Range("B" & (InitRow + 7).ToString, Type.Missing).Value = Nothing Then
        .Range("B" & (InitRow + 6).ToString & ":B" & (InitRow + 7).ToString).Merge
      End If
      If .Range("E" & (InitRow + 7).ToString, Type.Missing).Value = Nothing Then
        .Range("E" & (InitRow + 6).ToString & ":E" & (InitRow + 7).ToString).Merge
      End If
      If .Range("F" & (InitRow + 7).ToString, Type.Missing).Value = Nothing Then
        .Range("F" & (InitRow + 6).ToString & ":F" & (InitRow + 7).ToString).Merge
      End If
    End With

    Dim nRowSource As Integer

    If bVisita Or bRepaso Then

      For nRowSource = 1 To 5
        ' Each delete shifts the rows below it up, so removing the same index five times clears
        ' original rows InitRow+3 to InitRow+7.
        objHojaExcel.Rows(InitRow + 3).Delete()
      Next

      ' These offsets count after the deletion; InitRow+2 sits above the deleted rows and keeps
      ' its place.
      If bVisita Then
        objHojaExcel.Rows(InitRow + 2).Value() = Nothing
        objHojaExcel.Range("A" & (InitRow + 2).ToString, Type.Missing).Value = "Visita del Superintendente de Circuito"
      Else
        objHojaExcel.Rows(InitRow + 2).Value() = Nothing
        objHojaExcel.Range("A" & (InitRow + 2).ToString, Type.Missing).Value = "Repaso Oral"
      End If

    End If

  End Sub

  ''' <summary>
  ''' Writes CANTICO to column B and the formatted date to column E, and fills column H only when
  ''' ORACION is non-empty. Every child element is then passed to AddAsigText for the same row.
  ''' </summary>
  Private Sub AddWeek(ByVal nRow As Integer, ByVal xmlSemana As XmlElement, ByVal bVisita As Boolean)

    Dim rngCelda As Object
    Dim xmlAsig As XmlElement

    rngCelda = objHojaExcel.Range("B" & nRow.ToString, Type.Missing)
    rngCelda.Value = xmlSemana.GetAttribute("CANTICO")
    rngCelda = objHojaExcel.Range("E" & nRow.ToString, Type.Missing)
    If Not bVisita Then
      rngCelda.Value = Fecha(xmlSemana.GetAttribute("FECHA"))
    Else
      ' For visit weeks, CDate must be able to parse FECHA. The date shown comes from NearWeekDay
      ' with dSchoolVisitDay rather than from the raw attribute.
      rngCelda.Value = Fecha(NearWeekDay(CDate(xmlSemana.GetAttribute("FECHA")), dSchoolVisitDay).ToShortDateString)
    End If
    If xmlSemana.GetAttribute("ORACION") <> "" Then
      rngCelda = objHojaExcel.Range("H" & nRow.ToString, Type.Missing)
      rngCelda.Value = "Ora: " & xmlSemana.GetAttribute("ORACION")
    End If

    For Each xmlAsig In xmlSemana.ChildNodes
      AddAsigText(nRow, xmlAsig)
    Next

  End Sub

#End Region

#Region " Public "

#End Region

End Module
