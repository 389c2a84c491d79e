' Shows one student's follow-up record and lets the user edit that student's suggestions.
' VerSeguimiento resets the counters, finds the student and then runs the Carga* loaders in a
' fixed order. The assignment lists, aspect columns and counters built by those loaders feed the
' summary boxes, the averages, the tooltips and both print buttons. Suggestions are edited in
' memory in xml_Sugerencias, with bSaved and bAllSaved tracking unsaved work. btGuardar_Click is
' the only place that writes them to DATA.xml. X and Y are shared by the print layout and the
' mouse-move tooltip tracking.
#Region " Imports "

Imports System.Xml
Imports System.Drawing.Printing
Imports System.Drawing
Imports System.IO.Path
Imports System.Security.AccessControl

#End Region

Public Class frmSeguimiento

	''' <summary>
	''' Two routines share X and Y. btPrint2_Click and AddText use them as the layout cursor, and
	''' the MouseMove handlers use them as the last pointer position. After a print run they hold
	''' layout values, so the next mouse move is always treated as a new position.
	''' </summary>
	Dim X As Single
	Dim Y As Single

	''' <summary>
	''' Field initializers run before the constructor body, so XML_SCHOOL and XML_DATA must already
	''' be loaded when the form is created. Programs and current assignments come from XML_SCHOOL,
	''' and the assignment history comes from XML_DATA.
	''' </summary>
	Dim xmlProg As System.Xml.XmlElement = XML_SCHOOL.DocumentElement.SelectSingleNode("PROGRAMAS")
	Dim xmlAsig As System.Xml.XmlElement = XML_SCHOOL.DocumentElement.SelectSingleNode("ASIGNACIONES")
	Dim xmlHist As System.Xml.XmlElement = XML_DATA.DocumentElement.SelectSingleNode("HISTASIG")
	''' <summary>
	''' VerSeguimiento sets this field from XML_DATA on every student load. Suggestion edits append
	''' to it or remove from it, and btGuardar_Click puts it into a freshly loaded DATA.xml.
	''' </summary>
	Dim xml_Sugerencias As System.Xml.XmlElement

	''' <summary>
	''' These hold the suggestion element and the list row being edited in the values panel. Both
	''' stay Nothing while a new suggestion is being added, until btSiModificar_Click creates them.
	''' </summary>
	Dim XML_TMP As System.Xml.XmlElement
	Private Item As System.Windows.Forms.ListViewItem
	Private ItemToolTip As System.Windows.Forms.ListViewItem
	''' <summary>
	''' bInit stays True until the Load event, so values set during setup never mark the form as
	''' changed. bSaved covers the current edit. bAllSaved says whether xml_Sugerencias differs from
	''' disk and drives the save prompts. bNuevo tells btSiModificar_Click to append the element it
	''' builds.
	''' </summary>
	Private bInit As Boolean = True
	Private bSaved As Boolean = True
	Private bAllSaved As Boolean = True
	Private bNuevo As Boolean = False

	''' <summary>
	''' VerSeguimiento resets these counters. The loaders only add to them, and the results appear
	''' in the summary boxes and feed Promedios.
	''' </summary>
	Private nPartesAsignadas As Integer
	Private nPartesNoCumplidas As Integer
	Private nAyudanteAsignadas As Integer
	Private nAOs As Integer
	Private nAOsCumplidos As Integer
	Private nAONoCumplidos As Integer

	Public fParent As Object
	''' <summary>
	''' The caller sets dFecha after New returns. A String compared with Nothing in VB counts as
	''' empty, so an empty string also leaves today's date in place.
	''' </summary>
	Public dFecha As String = Nothing

	Public Sub New()
		MyBase.New()

		'El Diseñador de Windows Forms requiere esta llamada.
		InitializeComponent()

		' LoadData runs inside the constructor, before any caller can assign dFecha.
		' frmSeguimiento_Load applies that value later.
		LoadData()

		TouchAjust(Me)
	End Sub

#Region " Sub Form "

	Private Sub LoadData()
		' The icons and move events are set up on the form's thread, before the lists are loaded.
		LoadIcons()
		AsigMoveEvents()

		' LoadAspectos creates the aspect rows and LoadMarcos creates the frame rows, each only
		' once. CargaAspectos and CargaMarcos later rewrite only their date columns, so they
		' depend on these rows already existing.
		LoadAspectos(lvAspectos)
		LoadMarcos()

		AddSoundEvent(Me)

		dtpFechaApli.Value = Now
		' During construction dFecha still holds its initial Nothing, so this test sends dtpFecha
		' to Now here.
		If dFecha <> Nothing Then
			dtpFecha.Value = dFecha
		Else
			dtpFecha.Value = Now
		End If

	End Sub

	''' <summary>
	''' Sends any disposal through the same save prompt as btCerrar, and shows whatever that
	''' second pass raises.
	''' </summary>
	Private Sub frmSeguimiento_Disposed(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Disposed
		' btCerrar_Click checks IsDisposed before calling Dispose, so this second pass only runs
		' the save prompt. Answering Yes in that prompt still reloads and writes DATA.xml.
		Try
			Call btCerrar_Click(sender, e)
		Catch ex As Exception
			MessageBox.Show(ex.Message, Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
		End Try
	End Sub

	Private Sub frmSeguimiento_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
		' Load runs after the caller has had a chance to set dFecha. From this point Texts_Changed
		' is allowed to mark edits as unsaved.
		If dFecha <> Nothing Then dtpFecha.Value = dFecha
		bInit = False
	End Sub

	Private Sub AsigMoveEvents()

		MoveControl.AsignarEventos(paValues, False)

	End Sub

#End Region

#Region " Data "

	Private Sub lnkEstudiante_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnkEstudiante.LinkClicked
		' Same prompt as btCerrar_Click. No drops the pending suggestion changes by clearing both
		' flags and calling LoadTotalData, and Yes saves them. After either answer VerSeguimiento
		' runs with no ID, so SelectCompleteStudent chooses the student.
		If bAllSaved = False Then
			If MessageBox.Show("Aún no a guardado los cambios realizados." & vbLf & _
			 "¿Desea guardarlos antes de salir?", Text, MessageBoxButtons.YesNo, MessageBoxIcon.Question) = _
			 DialogResult.No Then

				bSaved = True
				bAllSaved = True

				LoadTotalData()
			Else
				btGuardar_Click(sender, e)
			End If
		End If

		VerSeguimiento()
	End Sub

	''' <summary>
	''' The counters must start at zero because every loader only adds to them. If
	''' SelectCompleteStudent returns Nothing, the form keeps showing the previous student and only
	''' the wait window opens and closes.
	''' </summary>
	Public Function VerSeguimiento(Optional ByVal IdEstudiante As String = Nothing)
		Dim xmlElem As System.Xml.XmlElement

		nPartesAsignadas = 0
		nPartesNoCumplidas = 0
		nAyudanteAsignadas = 0
		nAOs = 0
		nAONoCumplidos = 0
		nAOsCumplidos = 0

		InitWait()
		xmlElem = SelectCompleteStudent(IdEstudiante, False)
		Wait("Cargando datos del estudiante")
		System.Windows.Forms.Application.DoEvents()
		' Re-read on every load, so it always refers to the SUGERENCIAS section currently held in
		' XML_DATA, including after LoadTotalData.
		xml_Sugerencias = XML_DATA.DocumentElement.SelectSingleNode("SUGERENCIAS")

		If xmlElem Is Nothing = False Then
			' CargaAOsCumplidos appends to these boxes with &=, so they must be emptied before
			' each load.
			txtAOsCumplidos.Text = Nothing
			txtAOsNoC.Text = Nothing
			txtUltimaAsignacion.Text = Nothing

			txtEstudiante.Text = xmlElem.GetAttribute("NOMBRE") & " " & xmlElem.GetAttribute("APELLIDOS")
			txtEstudiante.Tag = xmlElem.GetAttribute("ID")
			txtId.Text = xmlElem.GetAttribute("ID")
			txtTelefono.Text = xmlElem.GetAttribute("TELEFONO")
			txtCategoria.Text = LoadCategory(xmlElem.GetAttribute("ID_CAT"), True)
			txtGrupo.Text = LoadGroup(xmlElem.GetAttribute("ID_GRUPO"), True)
			txtObservaciones.Text = xmlElem.GetAttribute("DETALLE")
			txtMeses.Text = MesesCategoria(xmlElem.GetAttribute("ID_CAT"))
			txtFecha.Text = xmlElem.GetAttribute("FECHA_ING")

			' The order matters. CargaHistorico clears lvDiscursos and lvAyudante before adding
			' history rows, and CargaAyudante and CargaDiscursos then append current rows without
			' clearing. CargaAspectos must run before CargaAOsCumplidos, which reads the columns
			' it fills.
			Wait("cargando tipos de discursos")
			CargaPosiblesDiscursos()

			Wait("cargando marcos de circunstancias utilizados")
			CargaMarcos()

			Wait("cargando asignaciones del histórico")
			CargaHistorico()

			Wait("cargando asignaciones de ayudante")
			CargaAyudante()

			Wait("cargando discursos asignados")
			CargaDiscursos()

			Wait("cargando aspectos de oratoria")
			CargaAspectos()

			Wait("cargando lista de sugerencias")
			CargaSugerencias()

			Wait("cargando lista de aspectos cumplidos")
			CargaAOsCumplidos()

			Wait("cargando última asignación")
			CargaUltimaAsignacion()

			txtAOs.Text = nAOs.ToString
			txtAONoCumplidos.Text = nAONoCumplidos.ToString
			txtAyudante.Text = nAyudanteAsignadas.ToString
			txtPartes.Text = nPartesAsignadas.ToString
			txtPartesNoCumplidas.Text = nPartesNoCumplidas.ToString
			txtAOsOK.Text = nAOsCumplidos.ToString.Trim

			' Promedios runs last because it reads the final part counts and txtFecha.
			Promedios()
		End If

		CloseWait()
	End Function

	''' <summary>
	''' Wires the edit fields to Texts_Changed.
	''' </summary>
	Private Sub AssignSub()
		AddHandler dtpFecha.ValueChanged, AddressOf Texts_Changed
		AddHandler txtDetalle.TextChanged, AddressOf Texts_Changed
		AddHandler txtAspecto.TextChanged, AddressOf Texts_Changed
		AddHandler dtpFechaApli.ValueChanged, AddressOf Texts_Changed
	End Sub

	''' <summary>
	''' Only bSaved is set here. bAllSaved changes only when a suggestion is confirmed or deleted,
	''' so typing alone never triggers the close prompt.
	''' </summary>
	Private Sub Texts_Changed(ByVal sender As System.Object, ByVal e As System.EventArgs)
		If bInit = False Then bSaved = False
	End Sub

#End Region

#Region " Icons "

	Private Sub LoadIcons()
		btAspectos.Image = LoadImg(eImage.iAA)
		btHistorico.Image = LoadImg(eImage.iFolder2)
		btPrint.Image = LoadImg(eImage.iPreview)
		btPrint2.Image = LoadImg(eImage.iPeople)
		btCerrar.Image = LoadImg(eImage.iClose)

		btAgregar.Image = LoadImg(eImage.iAdd)
		btBorrar.Image = LoadImg(eImage.iDel)
		btGuardar.Image = LoadImg(eImage.iSave)
		btModificar.Image = LoadImg(eImage.iModify)
		btCancelar.Image = LoadImg(eImage.iCancel)
		btNoModificar.Image = LoadImg(eImage.iCancel)
		btSiModificar.Image = LoadImg(eImage.iModify)

		btRefresh.Image = LoadImg(eImage.iRefresh)
		btLeft.Image = LoadImg(eImage.iLeftArrow)
		btRight.Image = LoadImg(eImage.iRightArrow)
	End Sub

#End Region

#Region " Lista Asignaciones "

	''' <summary>
	''' Clears columns 5 to 7 of every aspect row, then scans each of the student's assignments
	''' whose ID_ASP matches the row. Column 5 gets the date when ASIGNACION is true, column 6 gets
	''' "X" when EJERCICIOS is true, and column 7 gets the date when CONCLUSION is true. These
	''' attributes are converted to Boolean, so they must hold Boolean text. A later assignment in
	''' document order overwrites an earlier one on the same row, but nAOs counts both.
	''' </summary>
	Private Sub CargaAspectos()
		Dim IDEstudiante As String = txtEstudiante.Tag
		Dim lvItem As System.Windows.Forms.ListViewItem
		Dim xmlSubElem As System.Xml.XmlElement
		Dim xmlElem As System.Xml.XmlElement
		Dim sTemp As String

		lvAspectos.BeginUpdate()

		For Each lvItem In lvAspectos.Items
			lvItem.SubItems(5).Text = Nothing
			lvItem.SubItems(6).Text = Nothing
			lvItem.SubItems(7).Text = Nothing
		Next

		For Each xmlElem In xmlAsig.SelectNodes("*[@ID_EST='" & IDEstudiante & "']")
			For Each lvItem In lvAspectos.Items
				If lvItem.Text = xmlElem.GetAttribute("ID_ASP") Then
					sTemp = xmlElem.GetAttribute("FECHA")

					lvItem.SubItems(5).Text = IIf(xmlElem.GetAttribute("ASIGNACION"), sTemp, Nothing)
					lvItem.SubItems(6).Text = IIf(xmlElem.GetAttribute("EJERCICIOS"), "X", Nothing)
					lvItem.SubItems(7).Text = IIf(xmlElem.GetAttribute("CONCLUSION"), sTemp, Nothing)
					nAOs += 1
				End If
			Next
		Next

		lvAspectos.EndUpdate()
	End Sub

	''' <summary>
	''' Each row's Tag keeps its suggestion element, which btModificar_Click and btBorrar_Click rely
	''' on. The list is then sorted by date, newest first.
	''' </summary>
	Private Sub CargaSugerencias()
		Dim IDEstudiante As String = txtEstudiante.Tag
		Dim xmlElem As System.Xml.XmlElement
		Dim lvItem As System.Windows.Forms.ListViewItem

		lvSugerencias.BeginUpdate()
		lvSugerencias.Items.Clear()

		For Each xmlElem In xml_Sugerencias.SelectNodes("*[@ID_EST='" & IDEstudiante & "']")
			lvItem = lvSugerencias.Items.Add(xmlElem.GetAttribute("FECHA"))
			lvItem.Tag = xmlElem
			lvItem.SubItems.Add(xmlElem.GetAttribute("DETALLE"))
			lvItem.SubItems.Add(LoadAspect(xmlElem.GetAttribute("ID_ASP"), True))
			lvItem.SubItems.Add(xmlElem.GetAttribute("FEC_APLICADA"))
		Next

		LViewOrder(lvSugerencias, 0, ListViewColumnSort.TipoCompare.Fecha, SortOrder.Descending)
		lvSugerencias.EndUpdate()
	End Sub

	''' <summary>
	''' Column 2 starts empty and is filled per student by CargaMarcos.
	''' </summary>
	Private Sub LoadMarcos()
		Dim xmlElem As System.Xml.XmlElement
		Dim lvItem As System.Windows.Forms.ListViewItem

		lvMarcos.Items.Clear()

		For Each xmlElem In XML_DATA.DocumentElement.SelectNodes("MARCOS/*")
			lvItem = lvMarcos.Items.Add(xmlElem.GetAttribute("ID"))
			lvItem.SubItems.Add(xmlElem.GetAttribute("NOMBRE"))
			lvItem.SubItems.Add("")
		Next
	End Sub

	''' <summary>
	''' If the student has several assignments with the same frame, the last one in document order
	''' sets the date shown.
	''' </summary>
	Private Sub CargaMarcos()
		Dim IDEstudiante As String = txtEstudiante.Tag
		Dim lvItem As System.Windows.Forms.ListViewItem
		Dim xmlSubElem As System.Xml.XmlElement
		Dim xmlElem As System.Xml.XmlElement

		lvMarcos.BeginUpdate()

		For Each lvItem In lvMarcos.Items
			lvItem.SubItems(2).Text = Nothing
		Next

		For Each xmlElem In xmlAsig.SelectNodes("*[@ID_EST='" & IDEstudiante & "']")
			For Each lvItem In lvMarcos.Items
				If lvItem.Text = xmlElem.GetAttribute("ID_MAR") Then
					lvItem.SubItems(2).Text = xmlElem.GetAttribute("FECHA")
				End If
			Next
		Next

		lvMarcos.EndUpdate()
	End Sub

	''' <summary>
	''' Lists the current assignments where this student is the helper. Each is joined to its
	''' program by ID and FECHA, and an assignment with no matching program is left out. Columns 0
	''' to 16 follow the same layout as lvDiscursos, which InfoToolTip reads by index. Here column 8
	''' holds the main student rather than the helper.
	''' </summary>
	Private Sub CargaAyudante()
		Dim IDEstudiante As String = txtEstudiante.Tag
		Dim lvItem As System.Windows.Forms.ListViewItem
		Dim xmlElem As System.Xml.XmlElement
		Dim xmlSubElem As System.Xml.XmlElement

		lvAyudante.BeginUpdate()

		For Each xmlElem In xmlAsig.SelectNodes("*[@ID_AYU='" & IDEstudiante & "']")
			xmlSubElem = xmlProg.SelectSingleNode("*[@ID='" & xmlElem.GetAttribute("ID_PRO") & _
			 "' and @FECHA='" & xmlElem.GetAttribute("FECHA") & "']")

			If xmlSubElem Is Nothing = False Then
				lvItem = lvAyudante.Items.Add(xmlElem.GetAttribute("FECHA"))
				lvItem.SubItems.Add(LoadDiscType(xmlSubElem.GetAttribute("ID_DIS"), True))
				lvItem.SubItems.Add(xmlElem.GetAttribute("SALA"))
				lvItem.SubItems.Add(xmlSubElem.GetAttribute("TITULO"))
				lvItem.SubItems.Add(xmlSubElem.GetAttribute("FUENTE"))
				lvItem.SubItems.Add(LoadState(xmlElem.GetAttribute("ID_ESTADO"), True))
				lvItem.SubItems.Add(LoadAspect(xmlElem.GetAttribute("ID_ASP"), True))
				lvItem.SubItems.Add(LoadMarc(xmlElem.GetAttribute("ID_MAR"), True))
				lvItem.SubItems.Add(LoadStudent(xmlElem.GetAttribute("ID_EST"), True))
				lvItem.SubItems.Add(xmlElem.GetAttribute("TIEMPO"))
				lvItem.SubItems.Add(IIf(xmlElem.GetAttribute("ASIGNACION"), "X", ""))
				lvItem.SubItems.Add(IIf(xmlElem.GetAttribute("EJERCICIOS"), "X", ""))
				lvItem.SubItems.Add(IIf(xmlElem.GetAttribute("CONCLUSION"), "X", ""))
				lvItem.SubItems.Add(xmlElem.GetAttribute("MENSAJE"))
				lvItem.SubItems.Add(xmlElem.GetAttribute("COMENTARIO"))
				lvItem.SubItems.Add(xmlElem.GetAttribute("ID"))
				lvItem.SubItems.Add(xmlSubElem.GetAttribute("ID"))
			End If
		Next

		LViewOrder(lvAyudante, 0, ListViewColumnSort.TipoCompare.Fecha, SortOrder.Descending)
		lvAyudante.EndUpdate()

		' The count includes the history rows CargaHistorico added to this list.
		nAyudanteAsignadas = lvAyudante.Items.Count
	End Sub

	''' <summary>
	''' Lists the student's own current assignments using the same join and columns as
	''' CargaAyudante. An assignment with no matching program is still listed, marked "Fuera del
	''' sistema", with no program ID in column 16. Only rows with a matching program add to
	''' nPartesNoCumplidas.
	''' </summary>
	Private Sub CargaDiscursos()
		Dim IDEstudiante As String = txtEstudiante.Tag
		Dim lvItem As System.Windows.Forms.ListViewItem
		Dim xmlElem As System.Xml.XmlElement
		Dim xmlSubElem As System.Xml.XmlElement

		lvDiscursos.BeginUpdate()

		For Each xmlElem In xmlAsig.SelectNodes("*[@ID_EST='" & IDEstudiante & "']")
			xmlSubElem = xmlProg.SelectSingleNode("*[@ID='" & xmlElem.GetAttribute("ID_PRO") & _
			 "' and @FECHA='" & xmlElem.GetAttribute("FECHA") & "']")

			If xmlSubElem Is Nothing = False Then
				lvItem = lvDiscursos.Items.Add(xmlElem.GetAttribute("FECHA"))
				lvItem.SubItems.Add(LoadDiscType(xmlSubElem.GetAttribute("ID_DIS"), True))
				lvItem.SubItems.Add(xmlElem.GetAttribute("SALA"))
				lvItem.SubItems.Add(xmlSubElem.GetAttribute("TITULO"))
				lvItem.SubItems.Add(xmlSubElem.GetAttribute("FUENTE"))
				lvItem.SubItems.Add(LoadState(xmlElem.GetAttribute("ID_ESTADO"), True))
				lvItem.SubItems.Add(LoadAspect(xmlElem.GetAttribute("ID_ASP"), True))
				lvItem.SubItems.Add(LoadMarc(xmlElem.GetAttribute("ID_MAR"), True))
				lvItem.SubItems.Add(LoadStudent(xmlElem.GetAttribute("ID_AYU"), True))
				lvItem.SubItems.Add(xmlElem.GetAttribute("TIEMPO"))
				lvItem.SubItems.Add(IIf(xmlElem.GetAttribute("ASIGNACION"), "X", ""))
				lvItem.SubItems.Add(IIf(xmlElem.GetAttribute("EJERCICIOS"), "X", ""))
				lvItem.SubItems.Add(IIf(xmlElem.GetAttribute("CONCLUSION"), "X", ""))
				lvItem.SubItems.Add(xmlElem.GetAttribute("MENSAJE"))
				lvItem.SubItems.Add(xmlElem.GetAttribute("COMENTARIO"))
				lvItem.SubItems.Add(xmlElem.GetAttribute("ID"))
				lvItem.SubItems.Add(xmlSubElem.GetAttribute("ID"))

				' ID_ESTADO must be numeric for CInt. Any state other than nFinalState counts as
				' not completed.
				If CInt(xmlElem.GetAttribute("ID_ESTADO")) <> nFinalState Then
					nPartesNoCumplidas += 1
				End If
			Else
				lvItem = lvDiscursos.Items.Add(xmlElem.GetAttribute("FECHA"))
				lvItem.SubItems.Add("Fuera del sistema")
				lvItem.SubItems.Add(xmlElem.GetAttribute("SALA"))
				lvItem.SubItems.Add("Fuera del sistema")
				lvItem.SubItems.Add("")
				lvItem.SubItems.Add(LoadState(xmlElem.GetAttribute("ID_ESTADO"), True))
				lvItem.SubItems.Add(LoadAspect(xmlElem.GetAttribute("ID_ASP"), True))
				lvItem.SubItems.Add(LoadMarc(xmlElem.GetAttribute("ID_MAR"), True))
				lvItem.SubItems.Add(LoadStudent(xmlElem.GetAttribute("ID_AYU"), True))
				lvItem.SubItems.Add(xmlElem.GetAttribute("TIEMPO"))
				lvItem.SubItems.Add(IIf(xmlElem.GetAttribute("ASIGNACION"), "X", ""))
				lvItem.SubItems.Add(IIf(xmlElem.GetAttribute("EJERCICIOS"), "X", ""))
				lvItem.SubItems.Add(IIf(xmlElem.GetAttribute("CONCLUSION"), "X", ""))
				lvItem.SubItems.Add(xmlElem.GetAttribute("MENSAJE"))
				lvItem.SubItems.Add(xmlElem.GetAttribute("COMENTARIO"))
				lvItem.SubItems.Add(xmlElem.GetAttribute("ID"))
				lvItem.SubItems.Add("")
			End If
		Next

		LViewOrder(lvDiscursos, 0, ListViewColumnSort.TipoCompare.Fecha, SortOrder.Descending)
		lvDiscursos.EndUpdate()

		nPartesAsignadas = lvDiscursos.Items.Count
	End Sub

	''' <summary>
	''' Clears both assignment lists and adds the student's history rows. Rows with AYUDANTE true go
	''' to lvAyudante, and the rest go to lvDiscursos. Blank columns pad each row to the same
	''' positions as the current rows, so DETALLE lands in column 13 and COMENTARIO in column 14,
	''' where InfoToolTip reads the message and comment. History rows carry no ID columns.
	''' </summary>
	Private Sub CargaHistorico()
		Dim IDEstudiante As String = txtEstudiante.Tag
		Dim lvItem As System.Windows.Forms.ListViewItem
		Dim xmlElem As System.Xml.XmlElement

		lvDiscursos.BeginUpdate()
		lvAyudante.BeginUpdate()

		lvDiscursos.Items.Clear()
		lvAyudante.Items.Clear()

		For Each xmlElem In xmlHist.SelectNodes("*[@ID_EST='" & IDEstudiante & "']")
			If xmlElem.GetAttribute("AYUDANTE") Then
				lvItem = lvAyudante.Items.Add(xmlElem.GetAttribute("FECHA"))
			Else
				lvItem = lvDiscursos.Items.Add(xmlElem.GetAttribute("FECHA"))
			End If

			lvItem.SubItems.Add(LoadDiscType(xmlElem.GetAttribute("ID_DIS"), True))
			lvItem.SubItems.Add(xmlElem.GetAttribute("SALA"))
			lvItem.SubItems.Add("") 'Titulo
			lvItem.SubItems.Add("") 'Fuente
			lvItem.SubItems.Add(LoadState(xmlElem.GetAttribute("ID_ESTADO"), True))
			lvItem.SubItems.Add("") 'AO
			lvItem.SubItems.Add("") 'Marco
			If xmlElem.GetAttribute("AYUDANTE") Then
				' For helper rows this shows the ID_EST student, the same student the XPath just
				' selected.
				lvItem.SubItems.Add(LoadStudent(xmlElem.GetAttribute("ID_EST"), True))
			Else
				lvItem.SubItems.Add("") 'Ayudante
			End If
			lvItem.SubItems.Add("") 'Tiempo
			lvItem.SubItems.Add("")
			lvItem.SubItems.Add("")
			lvItem.SubItems.Add("")
			lvItem.SubItems.Add(xmlElem.GetAttribute("DETALLE"))
			lvItem.SubItems.Add(xmlElem.GetAttribute("COMENTARIO"))

			' Only non-helper history rows count toward nPartesNoCumplidas, matching
			' CargaDiscursos.
			If xmlElem.GetAttribute("AYUDANTE") = False Then
				If CInt(xmlElem.GetAttribute("ID_ESTADO")) <> nFinalState Then
					nPartesNoCumplidas += 1
				End If
			End If
		Next

		lvDiscursos.EndUpdate()
		lvAyudante.EndUpdate()
	End Sub

	''' <summary>
	''' Column 0 holds dates, so it is compared as a date. Every other column is compared as text.
	''' </summary>
	Private Sub lvDiscursos_ColumnClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.ColumnClickEventArgs) Handles lvDiscursos.ColumnClick
		If e.Column = 0 Then
			LViewOrder(lvDiscursos, e.Column, ListViewColumnSort.TipoCompare.Fecha, SortOrder.None)
		Else
			LViewOrder(lvDiscursos, e.Column, ListViewColumnSort.TipoCompare.Cadena, SortOrder.None)
		End If
	End Sub

#End Region

#Region " Sugerencias "

	''' <summary>
	''' DATA.xml is reloaded from disk first, so any in-memory change to XML_DATA outside
	''' SUGERENCIAS is replaced by the disk copy. Only the suggestion section is swapped in before
	''' saving. xml_Sugerencias belongs to the same XmlDocument object, which lets ReplaceChild
	''' accept it.
	''' </summary>
	Private Sub btGuardar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btGuardar.Click
		With XML_DATA
			.Load(Application.StartupPath & "\DATA.xml")
			.DocumentElement.ReplaceChild(xml_Sugerencias, .DocumentElement.SelectSingleNode("SUGERENCIAS"))
			.Save(Application.StartupPath & "\DATA.xml")
		End With

		bSaved = True
		bAllSaved = True

		MessageBox.Show("Datos guardados", Text, MessageBoxButtons.OK, MessageBoxIcon.Information)
	End Sub

	''' <summary>
	''' XML_TMP points at the live element inside xml_Sugerencias, so btSiModificar_Click changes it
	''' in place.
	''' </summary>
	Private Sub btModificar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btModificar.Click
		If lvSugerencias.SelectedItems.Count > 0 Then
			Item = lvSugerencias.SelectedItems(0)
			If Item Is Nothing = False Then
				' The row's Tag holds its suggestion, so two suggestions for the same student on
				' the same date are told apart.
				XML_TMP = Item.Tag
				Alter()
			End If
		End If
	End Sub

	''' <summary>
	''' Alter(True) copies XML_TMP, when present, into the edit fields, shows paValues and disables
	''' the other panels. Alter(False) resets the fields and restores the panels. Dates are read
	''' back with CDate from strings written by ToShortDateString, so they parse under the same
	''' culture settings.
	''' </summary>
	Private Sub Alter(Optional ByVal bVer As Boolean = True)
		If bVer Then
			If XML_TMP Is Nothing = False Then
				dtpFecha.Value = CDate(XML_TMP.GetAttribute("FECHA"))
				txtAspecto.Text = LoadAspect(XML_TMP.GetAttribute("ID_ASP"), True)
				txtAspecto.Tag = XML_TMP.GetAttribute("ID_ASP")
				txtDetalle.Text = XML_TMP.GetAttribute("DETALLE")
				' An empty FEC_APLICADA means the suggestion has not been applied yet.
				' ckApli_CheckedChanged then enables or disables dtpFechaApli to match the box.
				If XML_TMP.GetAttribute("FEC_APLICADA").Trim.Length > 0 Then
					ckApli.Checked = True
					dtpFechaApli.Value = CDate(XML_TMP.GetAttribute("FEC_APLICADA"))
                Else
					ckApli.Checked = False
				End If
			End If

            paValues.Visible = True
            paNormal.Enabled = False
            gbNormal.Enabled = False
            gbNormal2.Enabled = False
        Else
			txtAspecto.Text = Nothing
			txtAspecto.Tag = Nothing
			txtDetalle.Text = Nothing
			dtpFecha.Value = Now
			dtpFechaApli.Value = Now
			ckApli.Checked = False
            dtpFechaApli.Enabled = False

            paNormal.Enabled = True
            gbNormal.Enabled = True
            gbNormal2.Enabled = True
            paValues.Visible = False
        End If
	End Sub

	''' <summary>
	''' Confirms the edit. A new element is created from XML_DATA so that it can be appended to
	''' xml_Sugerencias. An unchecked ckApli clears the applied date.
	''' </summary>
	Private Sub btSiModificar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btSiModificar.Click
		If XML_TMP Is Nothing Then XML_TMP = XML_DATA.CreateElement("SUGERENCIA")
		XML_TMP.SetAttribute("ID_EST", txtEstudiante.Tag)
		XML_TMP.SetAttribute("FECHA", dtpFecha.Value.ToShortDateString)
		XML_TMP.SetAttribute("DETALLE", txtDetalle.Text)
		XML_TMP.SetAttribute("ID_ASP", txtAspecto.Tag)

		If ckApli.Checked = False Then
			XML_TMP.SetAttribute("FEC_APLICADA", Nothing)
		Else
			XML_TMP.SetAttribute("FEC_APLICADA", dtpFechaApli.Value.ToShortDateString)
		End If

		' The field values must be copied into XML_TMP before Alter(False) blanks the fields.
		Alter(False)
		' Item is passed ByRef. For a new suggestion it comes back as the added row, and for an
		' edit the existing row is updated in place.
		AddItem(XML_TMP, Item)

		bSaved = False
		bAllSaved = False

		' Only new elements are appended, because edited ones already sit in xml_Sugerencias.
		If bNuevo = True Then
			bNuevo = False
			xml_Sugerencias.AppendChild(XML_TMP)
		End If

		Item = Nothing
		XML_TMP = Nothing
	End Sub

	''' <summary>
	''' With no row given, AddItem adds one whose Tag is the element, as CargaSugerencias does.
	''' Otherwise it rewrites the four visible columns of the given row.
	''' </summary>
	Private Sub AddItem(ByVal xmlNodo As System.Xml.XmlElement, Optional ByRef Item As System.Windows.Forms.ListViewItem = Nothing)
		If Item Is Nothing Then
			Item = lvSugerencias.Items.Add(xmlNodo.GetAttribute("FECHA"))
			Item.Tag = xmlNodo
			Item.SubItems.Add(xmlNodo.GetAttribute("DETALLE"))
			Item.SubItems.Add(LoadAspect(xmlNodo.GetAttribute("ID_ASP"), True))
			Item.SubItems.Add(xmlNodo.GetAttribute("FEC_APLICADA"))
		Else
			Item.Text = xmlNodo.GetAttribute("FECHA")
			Item.SubItems(1).Text = xmlNodo.GetAttribute("DETALLE")
			Item.SubItems(2).Text = LoadAspect(xmlNodo.GetAttribute("ID_ASP"), True)
			Item.SubItems(3).Text = xmlNodo.GetAttribute("FEC_APLICADA")
		End If
	End Sub

	''' <summary>
	''' Edits reach XML_TMP only in btSiModificar_Click, so cancelling leaves the element unchanged.
	''' bSaved is restored only when nothing has been confirmed since the last save.
	''' </summary>
	Private Sub btNoModificar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btNoModificar.Click
		bNuevo = False
		XML_TMP = Nothing
		Item = Nothing
		Alter(False)

		If bAllSaved = True Then
			bSaved = True
		End If
	End Sub

	''' <summary>
	''' Starts a new suggestion. XML_TMP is Nothing, so Alter shows the panel with the current field
	''' values.
	''' </summary>
	Private Sub btAgregar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btAgregar.Click
		bNuevo = True
		XML_TMP = Nothing
		Alter()
	End Sub

	Private Sub btBorrar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btBorrar.Click
		' This local Item hides the form-level Item field, so deleting a row never disturbs an
		' edit in progress.
		Dim Item As System.Windows.Forms.ListViewItem
		If lvSugerencias.SelectedItems.Count > 0 Then
			Item = lvSugerencias.SelectedItems(0)
			If Item Is Nothing = False Then
				If MessageBox.Show("¿Desea eliminar el registro actual?", Text, MessageBoxButtons.YesNo, MessageBoxIcon.Question) = _
					 DialogResult.Yes Then

					' The row's own suggestion, as in btModificar_Click. The removal is in
					' memory only; DATA.xml changes when btGuardar_Click runs.
					xml_Sugerencias.RemoveChild(Item.Tag)
					lvSugerencias.Items.Remove(Item)
					lvSugerencias.Refresh()

					bSaved = False
					bAllSaved = False
				End If
			End If
		End If
	End Sub

	Private Sub lnkAspecto_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnkAspecto.LinkClicked
		' SelectAspect returns one string, and LoadText and LoadID split it into the display text
		' and the ID kept in the Tag.
		Dim sTemp As String = SelectAspect()
		txtAspecto.Text = LoadText(sTemp)
		txtAspecto.Tag = LoadID(sTemp)
	End Sub

	''' <summary>
	''' Answering Yes calls LoadTotalData, then reloads this student, which re-reads xml_Sugerencias
	''' and rebuilds the suggestion list.
	''' </summary>
	Private Sub btCancelar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btCancelar.Click
		If bSaved = False Then
			If MessageBox.Show("¿Está seguro de que desea cancelar todos los cambios?" & vbLf & _
			   "Esto hará que se carguen nuevamente.", Text, MessageBoxButtons.YesNo, MessageBoxIcon.Question) = _
			   DialogResult.Yes Then

				bSaved = True
				bAllSaved = True
				LoadTotalData()
				VerSeguimiento(txtEstudiante.Tag)
			End If
		Else
			MessageBox.Show("No hay cambios a ser cancelados", Text, MessageBoxButtons.OK, MessageBoxIcon.Information)
		End If
	End Sub

#End Region

#Region " Forms "

	''' <summary>
	''' Yes saves through btGuardar_Click, and No discards the changes through LoadTotalData. The
	''' IsDisposed check lets the Disposed handler reuse this method without disposing the form
	''' twice.
	''' </summary>
	Private Sub btCerrar_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btCerrar.Click
		If bAllSaved = False Then
			If MessageBox.Show("Aún no a guardado los cambios realizados." & vbLf & _
			 "¿Desea guardarlos antes de salir?", Text, MessageBoxButtons.YesNo, MessageBoxIcon.Question) = _
			 DialogResult.No Then

				bSaved = True
				bAllSaved = True

				LoadTotalData()
			Else
				btGuardar_Click(sender, e)
			End If
		End If

		If Not IsDisposed Then Me.Dispose(True)
	End Sub

	Private Sub ckApli_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles ckApli.CheckedChanged
		If ckApli.Checked = True Then
			dtpFechaApli.Enabled = True
		Else
			dtpFechaApli.Enabled = False
		End If
	End Sub

	''' <summary>
	''' A double click edits the selected suggestion, the same way btModificar_Click does.
	''' </summary>
	Private Sub lvSugerencias_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles lvSugerencias.DoubleClick
		btModificar_Click(sender, e)
	End Sub

#End Region

#Region " Ordenamiento "

	Private Sub lvSugerencias_ColumnClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.ColumnClickEventArgs) Handles lvSugerencias.ColumnClick
		If e.Column = 0 Then
			LViewOrder(lvSugerencias, e.Column, ListViewColumnSort.TipoCompare.Fecha, SortOrder.None)
		Else
			LViewOrder(lvSugerencias, e.Column, ListViewColumnSort.TipoCompare.Cadena, SortOrder.None)
		End If
	End Sub

	Private Sub lvAyudante_ColumnClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.ColumnClickEventArgs) Handles lvAyudante.ColumnClick
		If e.Column = 0 Then
			LViewOrder(lvAyudante, e.Column, ListViewColumnSort.TipoCompare.Fecha, SortOrder.None)
		Else
			LViewOrder(lvAyudante, e.Column, ListViewColumnSort.TipoCompare.Cadena, SortOrder.None)
		End If
	End Sub

#End Region

#Region " Impresión "

	''' <summary>
	''' Prints the list on the active tab through HTML_Listview, titled with the student name and
	''' the tab caption.
	''' </summary>
	Private Sub btPrint_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btPrint.Click
		Dim oView As melteLix.dormevanListView

		If txtEstudiante.Text = Nothing Then
			If MessageBox.Show("No se ha cargado ningún estudiante." & vbLf & _
				  "¿Desea imprimir la lista en blanco?" _
				   , Text, MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2) = DialogResult.No Then Exit Sub
		End If

		oView = CurrentView()

		If oView Is Nothing = False Then
			HTML_Listview(oView, txtEstudiante.Text & " - " & TabControl1.SelectedTab.Text)
		End If
	End Sub

	''' <summary>
	''' The first control whose type name is dormevanListView wins. If none is found, or enumeration
	''' fails, the function returns Nothing.
	''' </summary>
	Private Function CurrentView() As melteLix.dormevanListView
		Dim oObj As Object

		Try
			For Each oObj In TabControl1.SelectedTab.Controls
				If oObj.GetType.Name = "dormevanListView" Then
					CurrentView = oObj
					Exit For
				End If
			Next
		Catch ex As Exception
		End Try
	End Function

#End Region

#Region " Expediente "

	''' <summary>
	''' Opens the aspect maintenance window for this student as a sibling MDI child.
	''' </summary>
	Private Sub btAspectos_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btAspectos.Click
		Dim winAA As frmMantAOEst2

		If txtEstudiante.Tag <> Nothing Then
			If txtEstudiante.Tag <> Nothing Then

				winAA = New frmMantAOEst2
				winAA.MdiParent = MdiParent
				winAA.LoadStudentAO(txtEstudiante.Tag)
				winAA.Show()
			End If
		End If
	End Sub

	''' <summary>
	''' Opens the assignment maintenance window for this student as a topmost sibling MDI child.
	''' </summary>
	Private Sub btHistorico_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btHistorico.Click
		Dim winAsig As frmMantAsigEst

		If txtEstudiante.Tag <> Nothing Then
			If txtEstudiante.Tag <> Nothing Then

				winAsig = New frmMantAsigEst
				winAsig.MdiParent = MdiParent
				winAsig.LoadStudentInfo(txtEstudiante.Tag)
				winAsig.TopMost = True
				winAsig.Show()
			End If
		End If
	End Sub

#End Region

#Region " Discursos "

	''' <summary>
	''' The predicate compares ID_EST without quotes, so XPath matches it numerically against the
	''' tag's text.
	''' </summary>
	Private Sub CargaPosiblesDiscursos()
		Dim xmlElem As System.Xml.XmlElement

		lvDetalle.Items.Clear()

		For Each xmlElem In XML_DATA.DocumentElement.SelectSingleNode("DISXESTS").SelectNodes("*[@ID_EST=" & _
			txtEstudiante.Tag & "]")

			AddItemDis(xmlElem)
		Next
	End Sub

	Private Sub AddItemDis(ByVal xmlNodo As System.Xml.XmlElement)
		Dim Item As System.Windows.Forms.ListViewItem
		Dim sTemp As String
		On Error Resume Next
		Item = lvDetalle.Items.Add(LoadDiscType(xmlNodo.GetAttribute("ID_DIS"), True))

		Item.Tag = xmlNodo.GetAttribute("ID_DIS")

		' SALA is converted to a number for this test, and 0 is shown as "Todas".
		If xmlNodo.GetAttribute("SALA") = 0 Then
			sTemp = "Todas"
		Else
			sTemp = xmlNodo.GetAttribute("SALA")
		End If

		Item.SubItems.Add(sTemp)
	End Sub

	Private Sub btRefresh_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btRefresh.Click
		VerSeguimiento(txtEstudiante.Tag)
	End Sub

	''' <summary>
	''' nMeses counts months from the enrolment date to LoadLastSchoolDate. nMeses*30 divided by all
	''' parts gives the average number of days between parts. For example, 25 months and 7 parts
	''' give 750/7 = 107.14. Passing that Decimal to the Integer parameter rounds it to 107, which
	''' displays as "3 meses 17 días ".
	''' </summary>
	Private Sub Promedios()
		Dim nCumplidos As Integer
		Dim nMeses As Integer
		Dim nPromedio As Decimal
		Dim dFechaUpd As Date = LoadLastSchoolDate()

		nMeses = DateDiff(DateInterval.Month, CDate(txtFecha.Text), dFechaUpd)
		ToolTip1.SetToolTip(lblMeses, "Promedio de Asignaciones:  " & vbLf & (nPartesAsignadas + _
		 nAyudanteAsignadas).ToString & " partes " & vbLf & _
		 "En " & nMeses.ToString & " meses de escuela")

		If nPartesAsignadas + nAyudanteAsignadas > 0 Then
			nPromedio = nMeses * 30 / (nPartesAsignadas + nAyudanteAsignadas)
			txtPromGeneral.Text = DiasAMeses(nPromedio)
		Else
			txtPromGeneral.Text = "Nunca"
		End If
	End Sub

	''' <summary>
	''' Uses 365-day years and 30-day months. For example, 400 days gives 1 year and leaves 35,
	''' which gives 1 month and leaves 5, so the text is "1 Año 1 Mes 5 días ". Every part ends with
	''' a space. Zero or negative input leaves the result at Nothing.
	''' </summary>
	Public Function DiasAMeses(ByVal Dias As Integer) As String
		Dim nMeses As Integer = 0
		Dim nAnos As Integer = 0

		Do While Dias >= 365
			nAnos += 1
			Dias -= 365
		Loop

		Do While Dias >= 30
			nMeses += 1
			Dias -= 30
		Loop

		If nAnos > 0 Then
			DiasAMeses = nAnos.ToString
			If nAnos = 1 Then
				DiasAMeses &= " Año "
			Else
				DiasAMeses &= " años "
			End If
		End If

		If nMeses > 0 Then
			DiasAMeses &= nMeses.ToString
			If nMeses = 1 Then
				DiasAMeses &= " Mes "
			Else
				DiasAMeses &= " meses "
			End If
		End If

		If Dias > 0 Then
			DiasAMeses &= Dias.ToString
			If Dias = 1 Then
				DiasAMeses &= " Día "
			Else
				DiasAMeses &= " días "
			End If
		End If
	End Function

	''' <summary>
	''' Loads the neighbouring student whose ID LoadStudentID returns for this flag. The Integer is
	''' converted back to the string parameter.
	''' </summary>
	Private Sub btLeft_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btLeft.Click
		If txtEstudiante.Tag Is Nothing = False Then
			Dim cID As Integer = LoadStudentID(txtEstudiante.Tag, False)
			VerSeguimiento(cID)
		End If
	End Sub

	Private Sub btRight_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btRight.Click
		If txtEstudiante.Tag Is Nothing = False Then
			Dim cID As Integer = LoadStudentID(txtEstudiante.Tag, True)
			VerSeguimiento(cID)
		End If
	End Sub

	''' <summary>
	''' A row with a conclusion date in column 7 counts as completed. Otherwise a row with an
	''' assignment date in column 5 counts as pending. Each ID is added with a leading comma, which
	''' Mid removes; for example ",3,7" becomes "3,7".
	''' </summary>
	Private Sub CargaAOsCumplidos()
		Dim lvItem As System.Windows.Forms.ListViewItem

		For Each lvItem In lvAspectos.Items
			If lvItem.SubItems(7).Text <> Nothing Then
				txtAOsCumplidos.Text &= "," & lvItem.Text
				nAOsCumplidos += 1
			ElseIf lvItem.SubItems(5).Text <> Nothing Then
				txtAOsNoC.Text &= "," & lvItem.Text
				nAONoCumplidos += 1
			End If
		Next

		txtAOsCumplidos.Text = Mid(txtAOsCumplidos.Text, 2)
		txtAOsNoC.Text = Mid(txtAOsNoC.Text, 2)
	End Sub

	''' <summary>
	''' LoadLastSpeech returns the part's name and passes its date back through sFecha. The date is
	''' rebuilt here as year/month/day.
	''' </summary>
	Private Sub CargaUltimaAsignacion()
		Dim sParte As String
		Dim sFecha As String
		Dim dFecha As Date
		Dim cID As String = txtEstudiante.Tag

		sParte = LoadLastSpeech(cID, Nothing, sFecha)

		If sFecha <> Nothing Then
			dFecha = CDate(sFecha)
			sFecha = NumberSTR(dFecha.Year, 2) & "/" & NumberSTR(dFecha.Month, 2) & "/" & NumberSTR(dFecha.Day, 2)
			txtUltimaAsignacion.Text = sParte & " - " & sFecha
		End If
	End Sub

	''' <summary>
	''' Builds a printable student card on a Print page. Each AddText call moves down one row, and
	''' the border is drawn last so it can use the final Y.
	''' </summary>
	Private Sub btPrint2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btPrint2.Click
		Dim nLines As Integer
		Dim nLine As Short

		Dim lvItem As System.Windows.Forms.ListViewItem
		Dim Pagina As New Print

		On Error GoTo Err_btPrint2Click

		InitWait()
		Wait("Creando Ficha")

		If Pagina.SelectPrinter(sPrinterName, False) = False Then
			If MessageBox.Show("No ha sido posible encontrar la impresora llamada '" & sPrinterName & "'." & vbLf & _
			 "¿Desea utilizar la impresora por defecto para la impresión?", "Impresión", _
			 MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2) = DialogResult.No Then _
			 Exit Sub
		End If

		' Labels are drawn at X and values at X*20, which is 200.
		X = 10
		Y = 10

		Pagina.Width = 500
		Pagina.Height = 400

		AddText(Pagina, "Datos del Estudiante")
		AddText(Pagina, "Fecha", Now.Date.ToShortDateString, True)
		Pagina.AddRectangle(Pens.Black, 5, 60, 350, 0.5)

		AddText(Pagina)
		AddText(Pagina, "Nombre:", txtEstudiante.Text)
		AddText(Pagina, "Fecha Ingreso:", txtFecha.Text)
		AddText(Pagina, "Teléfono:", txtTelefono.Text)
		AddText(Pagina, "Grupo:", txtGrupo.Text)
		AddText(Pagina, "Categoría:", txtCategoria.Text)
		AddText(Pagina)

		nLines = 0

		' CutText wraps the list at 20 and reports extra lines through nLines. The loop below
		' reserves nLines+1 blank rows; for example, nLines = 2 adds 3 rows.
		AddText(Pagina, "AO Cumplidos:", CutText(txtAOsCumplidos.Text, 20, , nLines))

		For nLine = 0 To nLines
			AddText(Pagina)
		Next

		AddText(Pagina, "Última Participacion:", txtUltimaAsignacion.Text)
		AddText(Pagina, "Promedio:", txtPromGeneral.Text)

		AddText(Pagina)
		AddText(Pagina, "Asignaciones:", , True)
		AddText(Pagina, "Tipo", "Sala", True)

		For Each lvItem In lvDetalle.Items
			AddText(Pagina, lvItem.Text, lvItem.SubItems(1).Text, , True)
		Next

		' The border height is Y + 20, which covers every row placed so far.
		Pagina.AddRectangle(Pens.Black, 5, 5, 350, Y + 20)

		Wait("Imprimiendo datos")
		CloseWait()

		Pagina.PrintPreview()

		Exit Sub
Err_btPrint2Click:
		CloseWait()
		MessageBox.Show(Err.Description, Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Stop)
	End Sub

	''' <summary>
	''' Y moves 15 before drawing, so the first row lands at 25. The default style gives a bold
	''' label and a regular value, BothBold is used for headers, and BothRegular for table rows.
	''' </summary>
	Private Sub AddText(ByRef Ptr As Print, Optional ByVal Label As String = "", Optional ByVal Text As String = "", Optional ByVal BothBold As Boolean = False, Optional ByVal BothRegular As Boolean = False)
		Dim oFont2 As New Font("ARIAL", 10, FontStyle.Regular)
		Dim oFont As New Font("ARIAL", 10, FontStyle.Bold)
		Dim xPos As Single = CSng(X * 20)

		Y += 15

		If BothRegular = True Then
			Ptr.AddFullText(Label, oFont2, Brushes.Black, X, Y)
			Ptr.AddFullText(Text, oFont2, Brushes.Black, xPos, Y)
		ElseIf BothBold = True Then
			Ptr.AddFullText(Label, oFont, Brushes.Black, X, Y)
			Ptr.AddFullText(Text, oFont, Brushes.Black, xPos, Y)
		Else
			Ptr.AddFullText(Label, oFont, Brushes.Black, X, Y)
			Ptr.AddFullText(Text, oFont2, Brushes.Black, xPos, Y)
		End If
		oFont.Dispose() : oFont2.Dispose()
	End Sub

#End Region

#Region " ToolTips "

	''' <summary>
	''' Pointer events at an unchanged position are skipped. Otherwise the item under the pointer,
	''' or Nothing, becomes ItemToolTip and the tooltip is rebuilt.
	''' </summary>
	Private Sub lvDiscursos_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles lvDiscursos.MouseMove
		On Error GoTo Err_lvAsignaciones_MouseMove

		If X = e.X AndAlso Y = e.Y Then
			Exit Sub
		Else
			X = e.X
			Y = e.Y
		End If

		ItemToolTip = lvDiscursos.GetItemAt(e.X, e.Y)

		InfoToolTip()
Err_lvAsignaciones_MouseMove:
	End Sub

	''' <summary>
	''' Same tracking as lvDiscursos_MouseMove, with its own error label.
	''' </summary>
	Private Sub lvAyudante_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles lvAyudante.MouseMove
		Dim lvItem As System.Windows.Forms.ListViewItem

		If X = e.X AndAlso Y = e.Y Then
			Exit Sub
		Else
			X = e.X
			Y = e.Y
		End If

		On Error GoTo Err_lvAyudante_MouseMove
		ItemToolTip = lvAyudante.GetItemAt(e.X, e.Y)

		InfoToolTip()
Err_lvAyudante_MouseMove:
	End Sub

	''' <summary>
	''' Builds the tooltip from fixed column positions. Column 5 is the state, 0 the date, 1 the
	''' type, 2 the room, and 3 and 4 the title and source. Column 6 is the aspect, followed by the
	''' flags in 10 to 12. Column 7 is the frame, 8 the person, 9 the time, and 13 and 14 the
	''' message and comment. Long text is wrapped at 75 characters with an eight-space indent.
	''' </summary>
	Private Sub InfoToolTip()
		Dim nLength As Integer = 75
		Dim sIndex As String = "        "
		Dim Temporal As String
		Dim sText As String

		On Error Resume Next

		If ItemToolTip Is Nothing Then
			ToolTip1.SetToolTip(ItemToolTip.ListView, Nothing)
		Else
			sText &= ItemToolTip.SubItems(5).Text & vbLf
			sText &= ItemToolTip.Text & " - " & ItemToolTip.SubItems(1).Text & ". Sala: " & ItemToolTip.SubItems(2).Text & vbLf

			If ItemToolTip.SubItems(3).Text <> "" Then
				Temporal = "Título: " & ItemToolTip.SubItems(3).Text & " "
			Else
				Temporal = Nothing
			End If

			sText &= SeparateText(Temporal & IIf(ItemToolTip.SubItems(4).Text <> "", "(" & ItemToolTip.SubItems(4).Text & ")", ""), nLength, sIndex).Trim & vbLf & vbLf

			If ItemToolTip.SubItems(6).Text <> "" Then
				sText &= "AO: " & ItemToolTip.SubItems(6).Text & " (" & _
				 IIf(ItemToolTip.SubItems(10).Text.ToUpper = "", "-", "X") & "," & _
				 IIf(ItemToolTip.SubItems(11).Text = "", "-", "X") & "," & _
				 IIf(ItemToolTip.SubItems(12).Text = "", "-", "X") & ")" & vbLf
			End If

			If ItemToolTip.SubItems(7).Text <> "" Then
				sText &= "Marco: " & SeparateText(ItemToolTip.SubItems(7).Text, nLength, sIndex).Trim & vbLf
			End If

			If ItemToolTip.SubItems(8).Text <> "" Then
				' The list's name decides whether column 8 is labelled as the helper or as the
				' assigned student.
				sText &= IIf(ItemToolTip.ListView.Name = "lvDiscursos", "Ayudante: " & ItemToolTip.SubItems(8).Text, "Asignada: " & ItemToolTip.SubItems(8).Text) & vbLf
			End If

			sText &= "Tiempo " & ItemToolTip.SubItems(9).Text & vbLf

			If ItemToolTip.SubItems(13).Text <> "" Then
				sText &= "MSG: " & vbLf & sIndex & SeparateText(ItemToolTip.SubItems(13).Text, nLength, sIndex).Trim & vbLf
			End If

			If ItemToolTip.SubItems(14).Text <> "" Then
				sText &= "Info: " & vbLf & sIndex & SeparateText(ItemToolTip.SubItems(14).Text, nLength, sIndex).Trim & vbLf
			End If
			ToolTip1.SetToolTip(ItemToolTip.ListView, sText)
		End If
	End Sub

#End Region

End Class
