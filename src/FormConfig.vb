' Edits the program's settings in two tabs. The General tab loads and stores autostart, topmost,
' the management application, the image application and the language through ModuleRegistry. The
' Softwares tab edits application sections held in Config.Sections, with the section being edited
' kept in _config_app and _original_name telling a new entry, an update or a rename apart when
' saving. Dragging from PictureBox1 onto another program's window records that window's chain of
' class names and same-class indexes into the field picked by the radio buttons. The flags
' _loaded, _update_combo and _reading_user_apps stop selection handlers from reacting while lists
' are being filled.
Imports ManagedWinapi.Windows

Public Class FormConfig

	''' <summary>
	''' Stays False until Load has filled every list, so selection events raised during filling do
	''' not load an application.
	''' </summary>
	Private _loaded As Boolean = False
	''' <summary>
	''' Text in the current language shown in a field box instead of the stored value once that
	''' field is linked; set by changeLang.
	''' </summary>
	Private lang_linked As String = ""
	Private _test_title As String = ""
	''' <summary>
	''' Display name of the first management combo entry, whose Key is "nolink"; changeLang does not
	''' change it.
	''' </summary>
	Private _nolink_title As String = "No link"
	''' <summary>
	''' Maps the link type keys "id" and "name" to their display texts; cbLinkTypes lists the
	''' values, and SaveConfig and checkLinkType compare the combo text with them to get the key
	''' back.
	''' </summary>
	Private _link_type As New Hashtable
	Private _link_error As String = ""

	'Onglet application
	Private _config_app As ConfigSection = Nothing
	''' <summary>
	''' Name the section had when it was loaded, or empty for a section not yet stored.
	''' </summary>
	Private _original_name As String = ""
	''' <summary>
	''' True while updateCbSoftGestions refills the management combo, so the selection events it
	''' raises are ignored.
	''' </summary>
	Private _update_combo As Boolean = False

	'Récup du curseur...
	Private _pict_mouse_down As Boolean = False
	''' <summary>
	''' Last screen position handled during a drag; MouseMove does nothing while the cursor stays on
	''' it.
	''' </summary>
	Private _cursor_x As Integer = 0
	Private _cursor_y As Integer = 0
	''' <summary>
	''' Window captured under the cursor in the current drag; handle 0 means none yet.
	''' </summary>
	Private _window As New ManagedWinapi.Windows.SystemWindow(IntPtr.Zero)

	''' <summary>
	''' True while the list is rebuilt, so marking a row Selected does not reload the section
	''' through the list's selection handler.
	''' </summary>
	Private _reading_user_apps As Boolean = False

	''' <summary>
	''' An unselected combo stores an empty string. The management application is stored by its
	''' section Key, the image application by its text, and the language in lower case; nothing
	''' reaches the registry until Write runs here.
	''' </summary>
	Private Sub btValid_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btValid.Click
		ModuleRegistry.AutoStart = chkAutostart.Checked
		ModuleRegistry.TopMost = chkTopmost.Checked
		If cbSoftGestion.SelectedItem Is Nothing Then
			ModuleRegistry.SoftGestion = ""
		Else
			ModuleRegistry.SoftGestion = CType(cbSoftGestion.SelectedItem, ConfigSection).Key
		End If
		If cbSoftImages.SelectedItem Is Nothing Then
			ModuleRegistry.SoftImage = ""
		Else
			ModuleRegistry.SoftImage = cbSoftImages.SelectedItem.ToString
		End If

		'Langages
		ModuleRegistry.Lang = cbLangs.SelectedItem.ToString.ToLower
		ModuleRegistry.Write()

		DialogResult = System.Windows.Forms.DialogResult.OK
		Me.Close()
	End Sub

	Private Sub btCancel_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btCancel.Click
		DialogResult = System.Windows.Forms.DialogResult.Cancel
		Close()
	End Sub

	''' <summary>
	''' Order matters: the list is filled before the management combo, _link_type gets its two keys
	''' before changeLang writes their texts, and _loaded is set only at the end.
	''' </summary>
	Private Sub FormConfig_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load

		'Icône
		Icon = My.Resources.Olink

		txtNom.ReadOnly = True

		'App de l'utilisateur
		readUserApplications()

		'Démarrage
		chkAutostart.Checked = ModuleRegistry.AutoStart

		'Topmost
		chkTopmost.Checked = ModuleRegistry.TopMost

		'Img. médicales
		Dim name_app As String = ""
		' The empty first item lets a stored empty SoftImage match an entry.
		cbSoftImages.Items.Add("")
		For Each name_app In QuickVisionApps.Keys
			cbSoftImages.Items.Add(name_app)
		Next
		cbSoftImages.SelectedItem = ModuleRegistry.SoftImage

		'Gestion
		If Config.Sections.ContainsKey(ModuleRegistry.SoftGestion) Then
			updateCbSoftGestions(ModuleRegistry.SoftGestion)
		Else
			updateCbSoftGestions("nolink")
		End If

		_link_type.Add("id", "")
		_link_type.Add("name", "")
		' Captions are translated only when a current language name is set.
		If Language.Name = "" = False Then changeLang(Language.Name)

		'Langages
		For Each name_app In Langs.Keys
			cbLangs.Items.Add(Majuscule(name_app))
		Next
		' Selecting the item raises cbLangs_SelectedIndexChanged, which calls changeLang with the
		' chosen language.
		cbLangs.SelectedItem = Majuscule(ModuleRegistry.Lang)

		_loaded = True
		' Replays the selection now that _loaded is True, so the combo's application is shown in
		' the Softwares tab.
		cbSoftGestion_SelectedIndexChanged(Nothing, Nothing)

	End Sub

	''' <summary>
	''' Rebuilds the management combo with the "nolink" entry first, then every other section sorted
	''' by Name through the SortedList. It selects the entry whose Key equals SelectedKey or, when
	''' SelectedKey is empty, the Key of the entry selected before the refill. Example: SelectedKey
	''' "" and an earlier selection with Key "X" give the entry with Key "X" again. If that section
	''' is gone, the index stays -1 and nothing is selected. SortedList.Add throws on two sections
	''' with the same Name.
	''' </summary>
	Private Sub updateCbSoftGestions(ByVal SelectedKey As String)

		_update_combo = True

		Dim config_app As ConfigSection = Nothing
		Dim softs As New SortedList(Of String, ConfigSection)
		For Each config_app In Config.Sections.Values
			If config_app.Key = "nolink" = False Then
				softs.Add(config_app.Name, config_app)
			End If
		Next

		Dim current_key As String = ""
		If cbSoftGestion.SelectedIndex >= 0 Then
			current_key = CType(cbSoftGestion.SelectedItem, ConfigSection).Name
		End If
		If cbSoftGestion.SelectedItem Is Nothing = False Then
			current_key = CType(cbSoftGestion.SelectedItem, ConfigSection).Key
		End If

		' Clearing raises the selection handler, which _update_combo keeps inert.
		cbSoftGestion.Items.Clear()

		cbSoftGestion.Items.Add(New ConfigSection(_nolink_title, "nolink"))
		For Each config_app In softs.Values
			cbSoftGestion.Items.Add(config_app)
		Next
		cbSoftGestion.DisplayMember = "Name"
		cbSoftGestion.ValueMember = "Key"
		If SelectedKey = "" = False Then
			current_key = SelectedKey
		End If
		' i counts positions from 0, and the last entry whose Key matches wins.
		Dim i As Integer = -1
		Dim index As Integer = -1
		For Each config_app In cbSoftGestion.Items
			i += 1
			If current_key = "" = False Then
				If config_app.Key = current_key Then index = i
			End If
		Next
		cbSoftGestion.SelectedIndex = index
		' Pending selection events run while _update_combo is still True, so they are ignored.
		Application.DoEvents()

		_update_combo = False

	End Sub

	''' <summary>
	''' Loads the section named by the combo entry into the Softwares tab and selects its row in the
	''' list. The first entry, or a name with no section, clears the fields instead.
	''' </summary>
	Private Sub cbSoftGestion_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cbSoftGestion.SelectedIndexChanged
		'GESTION: Application sélectionnée.
		If _loaded = False Then Exit Sub
		If _update_combo Then Exit Sub
		If cbSoftGestion.SelectedItem Is Nothing Then Exit Sub

		If cbSoftGestion.SelectedIndex = 0 Then
			effacerChampsConfig()
		ElseIf Config.Sections.Contains(CType(cbSoftGestion.SelectedItem, ConfigSection).Name) Then
			_config_app = CType(Config.Sections(CType(cbSoftGestion.SelectedItem, ConfigSection).Name), ConfigSection)
			readConfigApplication()
			' Selecting the row raises lstUserApplications_SelectedIndexChanged, which reads the
			' same section again.
			For Each lstItem As ListViewItem In lstUserApplications.Items
				If lstItem.Text = _config_app.Name Then
					lstItem.Selected = True
					Exit For
				End If
			Next
			Application.DoEvents()
		Else
			effacerChampsConfig()
		End If
	End Sub

	''' <summary>
	''' Coming back to the first tab loads the combo's application into the fields again.
	''' </summary>
	Private Sub TabControl1_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles TabControl1.SelectedIndexChanged
		If TabControl1.SelectedIndex = 0 Then
			cbSoftGestion_SelectedIndexChanged(Nothing, Nothing)
		End If
	End Sub

	''' <summary>
	''' Looks up the Lang by the lower-cased name, sets every caption, and refills cbLinkTypes with
	''' the new link type texts through UpdateCB.
	''' </summary>
	Private Sub changeLang(ByVal LanguageName As String)

		'Textes
		Dim l As Lang = Langs.Item(LanguageName.ToLower)
		_test_title = l.Item("test")
		Text = l.Item("settings")
		btCancel.Text = l.Item("cancel")
		btValid.Text = l.Item("validate")

		btAjouter.Text = l.Item("add")
		btEnreg.Text = l.Item("save")
		btAnnuler.Text = l.Item("cancel")
		btCancel.Text = l.Item("cancel")
		btSuppr.Text = l.Item("delete")

		TabPage2.Text = l.Item("softwares")
		TabPage1.Text = l.Item("general")
		GroupBox1.Text = l.Item("software")
		GroupBox2.Text = l.Item("fields")
		ColumnHeader1.Text = l.Item("softwares")
		Label1.Text = l.Item("soft_name")
		LabelChemin.Text = l.Item("path")
		btImport.Text = l.Item("import")
		btExport.Text = l.Item("export")

		rdNom.Text = l.Item("name")
		rdPrenom.Text = l.Item("first_name")
		rdDossier.Text = l.Item("file_id")
		rdNaissance.Text = l.Item("birth_date")
		rdSecu.Text = l.Item("ss_id")
		btTest.Text = l.Item("test")

		chkAutostart.Text = l.Item("auto_start")
		chkTopmost.Text = l.Item("top_most")

		Label3.Text = l.Item("soft_gst")
		Label4.Text = l.Item("soft_img")
		Label5.Text = l.Item("language")

		lblChamps.Text = l.Item("fields_req_1")
		lblChamps2.Text = l.Item("fields_req_2")
		lblChamps3.Text = l.Item("fields_req_3")

		LabelLinkType.Text = l.Item("link_type")

		lang_linked = l.Item("linked")
		_link_error = l.Item("link_error")
		_link_type.Item("id") = l.Item("link_type_id")
		_link_type.Item("name") = l.Item("link_type_name")
		UpdateCB(cbLinkTypes, _link_type)

		' Linked fields of the loaded section show the placeholder text in the new language.
		If _config_app Is Nothing = False Then
			If _config_app.Item("name") = "" = False Then txtNom.Text = lang_linked
			If _config_app.Item("first_name") = "" = False Then txtPrenom.Text = lang_linked
			If _config_app.Item("number") = "" = False Then txtDossier.Text = lang_linked
			If _config_app.Item("birth_date") = "" = False Then txtNaissance.Text = lang_linked
			If _config_app.Item("ssid") = "" = False Then txtSecu.Text = lang_linked
		End If

	End Sub

	'//////////////////////////////////////////////////////////////////////////////////////////////////////////////////
	'*** Onglet Application ************************************************************************************************
	'//////////////////////////////////////////////////////////////////////////////////////////////////////////////////

	Private Sub btEnreg_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btEnreg.Click
		' SaveConfig must run first, so _config_app.Name already holds the new name when the combo
		' is rebuilt with that name selected.
		SaveConfig()
		updateCbSoftGestions(_config_app.Name)
		Config.Write()
		checkTest()
		btSuppr.Enabled = True
		readUserApplications()
	End Sub

	''' <summary>
	''' Copies name, path and link type from the form into _config_app and stores it in
	''' Config.Sections under its Name, then writes the file. Values of the captured fields are
	''' already in _config_app.Fields. _config_app must not be Nothing.
	''' </summary>
	Private Sub SaveConfig()

		'Avant sauvegarde
		_config_app.Name = txtNomSoft.Text.Trim
		' Key follows Name, also on a rename, since the file keeps only the Name and the General
		' tab selects and stores the management application by its Key.
		_config_app.Key = _config_app.Name

		_config_app.Fields.Item("path") = txtDirSoft.Text.Trim
		' The picked item's text tells the link by name from the link by id, as in checkLinkType.
		If cbLinkTypes.Text = _link_type.Item("name") Then _config_app.Fields.Item("link_type") = "name"
		' If the combo text matches neither text, link_type keeps its earlier value.
		If cbLinkTypes.Text = _link_type.Item("id") Then _config_app.Fields.Item("link_type") = "id"

		' Sections are keyed by Name. An existing entry of the same name is replaced. For a rename,
		' the old key is removed first.
		If _original_name = "" Then
			'Nouvelle data !
			If Config.Sections.ContainsKey(_config_app.Name) Then
				' Example: a new section named "A" when "A" already exists replaces the old one.
				Config.Sections.Item(_config_app.Name) = _config_app
			Else
				Config.Sections.Add(_config_app.Name, _config_app)
			End If
		Else
			'Modification d'une data existante
			If _original_name = _config_app.Name Then
				'Mise à jour de l'application existante
				Config.Sections.Item(_config_app.Name) = _config_app
			Else
				'Renommage de l'application existante
				Config.Sections.Remove(_original_name)
				' Example: original "A" and current name "B": "A" is removed and the section is
				' stored under "B".
				Config.Sections.Item(_config_app.Name) = _config_app
			End If

		End If
		' The next Save tells an update from a rename by this name.
		_original_name = _config_app.Name

		Config.Write()

	End Sub

	''' <summary>
	''' Refills Combo with the values of List in the Hashtable's key order and selects one. With
	''' SelectedKey set, the item whose key equals it is chosen. Otherwise the item whose text
	''' equals SelectedText, or else the text that was selected before the refill, is chosen.
	''' Example: SelectedKey "id" selects the text stored under "id" in any language. With no match,
	''' the index is -1.
	''' </summary>
	Private Sub UpdateCB(ByRef Combo As ComboBox, ByVal List As Collections.Hashtable, Optional ByVal SelectedKey As String = "", Optional ByVal SelectedText As String = "")

		Dim key As String = ""
		Dim tag As String = ""

		If Combo.SelectedIndex >= 0 Then tag = Combo.SelectedItem.ToString
		If SelectedKey = "" = False Then tag = SelectedKey
		If SelectedText = "" = False Then tag = SelectedText

		' Clearing and reselecting raise cbLinkTypes_SelectedIndexChanged, which runs
		' checkLinkType.
		Combo.Items.Clear()
		Dim i As Integer = -1 'this first item is at index 0
		Dim index As Integer = -1
		For Each key In List.Keys
			i += 1
			If SelectedKey = "" Then
				If tag = List(key) Then index = i
			Else
				If tag = key Then index = i
			End If
			Combo.Items.Add(List(key))
		Next
		Combo.SelectedIndex = index
		Application.DoEvents()

	End Sub

	''' <summary>
	''' Every field key is created empty, so later lookups and SaveConfig find them; the empty
	''' _original_name makes SaveConfig add the section. With no field linked, checkTest disables
	''' the Test button.
	''' </summary>
	Private Sub btAjouter_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btAjouter.Click

		'Création d'un nouveau modèle
		_config_app = New ConfigSection("", "")
		_original_name = ""
		_config_app.Fields.Add("process", "")
		_config_app.Fields.Add("path", "")
		_config_app.Fields.Add("link_type", "id")
		_config_app.Fields.Add("name", "")
		_config_app.Fields.Add("first_name", "")
		_config_app.Fields.Add("number", "")
		_config_app.Fields.Add("birth_date", "")
		_config_app.Fields.Add("ssid", "")

		GroupBox1.Enabled = True
		GroupBox2.Enabled = True
		PictureBox1.Enabled = True
		btSuppr.Enabled = False

		rdNom.Checked = True
		txtNomSoft.Text = ""
		txtDirSoft.Text = ""
		txtNom.Text = ""
		txtPrenom.Text = ""
		txtDossier.Text = ""
		txtNaissance.Text = ""
		txtSecu.Text = ""

		txtNomSoft.Focus()

		checkTest()
		checkLinkType()

	End Sub

	''' <summary>
	''' With _config_app set to Nothing, checkLinkType and the drag capture have nothing to act on.
	''' The editors are disabled and the list is rebuilt with no row selected.
	''' </summary>
	Private Sub effacerChampsConfig()

		_original_name = ""
		_config_app = Nothing

		rdNom.Checked = True
		txtNomSoft.Text = ""
		txtDirSoft.Text = ""
		txtNom.Text = ""
		txtPrenom.Text = ""
		txtDossier.Text = ""
		txtNaissance.Text = ""
		txtSecu.Text = ""

		GroupBox1.Enabled = False
		txtNom.BackColor = SystemColors.Control
		txtPrenom.BackColor = SystemColors.Control
		txtDossier.BackColor = SystemColors.Control
		txtNaissance.BackColor = SystemColors.Control
		txtSecu.BackColor = SystemColors.Control

		GroupBox2.Enabled = False
		PictureBox1.Enabled = False

		btTest.Enabled = False
		btSuppr.Enabled = False

		readUserApplications()

	End Sub

	''' <summary>
	''' Removes the edited section from Config.Sections and writes the file. If it was the General
	''' tab's management application, the registry value is cleared; that change is written only by
	''' btValid_Click.
	''' </summary>
	Private Sub btSuppr_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btSuppr.Click

		If _config_app Is Nothing = False Then

			rdNom.Checked = True
			txtNomSoft.Text = ""
			txtDirSoft.Text = ""
			txtNom.Text = ""
			txtPrenom.Text = ""
			txtDossier.Text = ""
			txtNaissance.Text = ""
			txtSecu.Text = ""

			GroupBox1.Enabled = False
			txtNom.BackColor = SystemColors.Control
			txtPrenom.BackColor = SystemColors.Control
			txtDossier.BackColor = SystemColors.Control
			txtNaissance.BackColor = SystemColors.Control
			txtSecu.BackColor = SystemColors.Control

			GroupBox2.Enabled = False
			PictureBox1.Enabled = False

			If _config_app.Name = "" = False Then
				If Config.Sections.ContainsKey(_config_app.Name) Then
					Config.Sections.Remove(_config_app.Name)
					' The registry holds the Key while this compares the Name; they are equal
					' because SaveConfig sets Key to Name.
					If ModuleRegistry.SoftGestion = _config_app.Name Then
						ModuleRegistry.SoftGestion = ""
						' Selecting the no-link entry runs the combo handler, which clears the
						' fields and sets _config_app to Nothing; no later line here reads it.
						cbSoftGestion.SelectedIndex = 0
					End If
					updateCbSoftGestions("")
					Config.Write()
				End If
			End If

			_original_name = ""
			_config_app = Nothing
			btSuppr.Enabled = False
			Application.DoEvents()

			readUserApplications()
		End If
	End Sub

	''' <summary>
	''' Shows _config_app in the form and records its name as _original_name so a later Save can
	''' detect a rename. A linked field shows the placeholder text, not its stored path. _config_app
	''' must be set before the call.
	''' </summary>
	Private Sub readConfigApplication()

		_original_name = _config_app.Name
		GroupBox1.Enabled = True
		GroupBox2.Enabled = True
		PictureBox1.Enabled = True

		'Réinit.
		rdNom.Checked = True
		txtNom.Text = ""
		txtPrenom.Text = ""
		txtDossier.Text = ""
		txtNaissance.Text = ""
		txtSecu.Text = ""

		If _config_app.Item("name") = "" = False Then txtNom.Text = lang_linked
		If _config_app.Item("first_name") = "" = False Then txtPrenom.Text = lang_linked
		If _config_app.Item("number") = "" = False Then txtDossier.Text = lang_linked
		If _config_app.Item("birth_date") = "" = False Then txtNaissance.Text = lang_linked
		If _config_app.Item("ssid") = "" = False Then txtSecu.Text = lang_linked

		' The stored link_type is passed as a key, so the matching item is found in any display
		' language.
		UpdateCB(cbLinkTypes, _link_type, _config_app.Item("link_type"))
		'Valeurs.

		txtNomSoft.Text = _config_app.Name
		' Setting these boxes raises TextChanged, which runs checkFields.
		txtDirSoft.Text = CStr(_config_app.Fields.Item("path"))

		btSuppr.Enabled = True
		btEnreg.Enabled = True

		checkTest()
		checkLinkType()

	End Sub

	''' <summary>
	''' A drag starts only while the picture box is enabled, which is only while a section is being
	''' edited.
	''' </summary>
	Private Sub PictureBox1_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles PictureBox1.MouseDown
		'Déplacement du curseur
		If PictureBox1.Enabled = False Then Exit Sub
		_pict_mouse_down = True
		' Each drag starts with no captured window.
		_window = New ManagedWinapi.Windows.SystemWindow(IntPtr.Zero)

		PictureBox1.Cursor = System.Windows.Forms.Cursors.Cross

	End Sub
	''' <summary>
	''' During a drag, on each cursor move it finds the window under the cursor and skips it if it
	''' is the window already captured or belongs to this form. Otherwise it shows that window's
	''' text in the box of the chosen field and highlights the window.
	''' </summary>
	Private Sub PictureBox1_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles PictureBox1.MouseMove
		'Détection de la Window.

		If _pict_mouse_down Then
			If _cursor_x <> System.Windows.Forms.Cursor.Position.X OrElse _
				_cursor_y <> System.Windows.Forms.Cursor.Position.Y Then
				_cursor_x = System.Windows.Forms.Cursor.Position.X
				_cursor_y = System.Windows.Forms.Cursor.Position.Y

				Dim window As ManagedWinapi.Windows.SystemWindow = ManagedWinapi.Windows.SystemWindow.FromPointEx(_cursor_x, _cursor_y, False, False)

				If window.HWnd = _window.HWnd Then Exit Sub

				Dim parent As ManagedWinapi.Windows.SystemWindow = window
				Do
					' The top-level ancestor is reached when the parent's handle is 0.
					If CType(parent.Parent.HWnd, Long) = 0 Then Exit Do
					parent = parent.Parent
				Loop

				' Windows of this form, including the picture box under the cursor when the drag
				' starts, are never captured.
				If parent.HWnd = Me.Handle Then Exit Sub

				Dim textbox As System.Windows.Forms.TextBox = Nothing
				If rdNom.Checked Then textbox = Me.txtNom
				If rdPrenom.Checked Then textbox = Me.txtPrenom
				If rdDossier.Checked Then textbox = Me.txtDossier
				If rdNaissance.Checked Then textbox = Me.txtNaissance
				If rdSecu.Checked Then textbox = Me.txtSecu

				' The text is only a preview; the field's stored value is set on MouseUp.
				textbox.Text = getText(window)
				_window = window
				_window.Refresh()
				window.Highlight()
			End If
		End If

	End Sub

	Private Sub PictureBox1_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles PictureBox1.MouseUp

		If PictureBox1.Enabled = False Then Exit Sub

		_pict_mouse_down = False
		' Nothing is stored unless a window was hovered during this drag, since MouseDown sets
		' _window to handle 0.
		If CType(_window.HWnd, Long) > 0 Then
			PictureBox1.Cursor = System.Windows.Forms.Cursors.Default

			'On détecte toutes les classes, l'ordre est important !
			Dim classes As New ArrayList
			DetectWindow(_window, classes)

			'Paramètre
			Dim champ As String = ""
			If rdNom.Checked Then champ = "name"
			If rdPrenom.Checked Then champ = "first_name"
			If rdDossier.Checked Then champ = "number"
			If rdNaissance.Checked Then champ = "birth_date"
			If rdSecu.Checked Then champ = "ssid"

			Dim path As String = ""
			' DetectWindow adds the picked window first and its top-level ancestor last. Reversing
			' puts them top-down before they are joined with SEP_LIGNE. Example: entries ["C" &
			' SEP_INFOS & "2", "T" & SEP_INFOS & "1"] become the path "T" & SEP_INFOS & "1" &
			' SEP_LIGNE & "C" & SEP_INFOS & "2".
			classes.Reverse()
			For Each classe As String In classes
				If path <> "" Then path &= SEP_LIGNE
				path &= classe
			Next

			' Only the field picked by the radio buttons is overwritten.
			_config_app.Fields.Item(champ) = path

			checkTest()
			checkLinkType()

		End If

	End Sub

	''' <summary>
	''' Builds one line per linked field from getContent; the process name is passed only for the
	''' name field. If a process name is stored and no running process has that name, compared in
	''' lower case and trimmed, the whole message becomes _link_error.
	''' </summary>
	Private Sub btTest_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btTest.Click

		'TEST *************************************************************************

		'Affiche le contenu des champs en vue du test
		Dim message As String = ""
		If _config_app.Item("name") = "" = False Then message = _
			String.Concat(message, rdNom.Text, " : ", getContent(_config_app.Item("name"), CStr(_config_app.Fields.Item("process")), ""), vbCrLf)
		If _config_app.Item("first_name") = "" = False Then message = _
			String.Concat(message, rdPrenom.Text, " : ", getContent(_config_app.Item("first_name"), "", ""), vbCrLf)
		If _config_app.Item("number") = "" = False Then message = _
			String.Concat(message, rdDossier.Text, " : ", getContent(_config_app.Item("number"), "", ""), vbCrLf)
		If _config_app.Item("birth_date") = "" = False Then message = _
			String.Concat(message, rdNaissance.Text, " : ", getContent(_config_app.Item("birth_date"), "", ""), vbCrLf)
		If _config_app.Item("ssid") = "" = False Then message = _
			String.Concat(message, rdSecu.Text, " : ", getContent(_config_app.Item("ssid"), "", ""), vbCrLf)

		If _config_app.Item("process") = "" = False Then

			Dim found As Boolean = False
			Dim proc As System.Diagnostics.Process
			For Each proc In System.Diagnostics.Process.GetProcesses
				If proc.ProcessName.ToLower.Trim = _config_app.Item("process").ToLower.Trim Then
					found = True
					Exit For
				End If
			Next

			If found = False Then message = _link_error

		End If

		' A form shown with ShowDialog is not disposed when it closes, so Dispose is called here.
		Dim frm As New FormTest
		frm.Text = _test_title
		frm.Label1.Text = message
		frm.ShowDialog()
		frm.Dispose()

	End Sub

	''' <summary>
	''' Recursively adds, for the window and then each ancestor, an entry of its class name,
	''' SEP_INFOS and n. n is the window's 1-based position among windows of the same class in the
	''' parent's AllDescendantWindows, which counts descendants at any depth, or among
	''' AllToplevelWindows for the top. Example: same-class windows A, B, C in enumeration order
	''' with ChildWindow B give n = 2.
	''' </summary>
	Public Sub DetectWindow(ByRef ChildWindow As ManagedWinapi.Windows.SystemWindow, ByRef Classes As ArrayList)

		Dim ParentWindow As ManagedWinapi.Windows.SystemWindow = ChildWindow.Parent

		If CType(ParentWindow.HWnd, Long) > 0 Then
			Dim i As Integer = 0
			For Each child As ManagedWinapi.Windows.SystemWindow In ParentWindow.AllDescendantWindows
				'Si la fenêtre a le même nom de classe, on indexe
				If child.ClassName = ChildWindow.ClassName Then
					i += 1
					If child.HWnd = ChildWindow.HWnd Then
						'On a trouvé l'index de la bonne fénêtre.
						Exit For
					End If
				End If
			Next
			Classes.Add(ChildWindow.ClassName & SEP_INFOS & CStr(i))

			' The recursion stops at a window whose parent handle is 0.
			DetectWindow(ParentWindow, Classes)

		Else

			Dim i As Integer = 0
			For Each child As ManagedWinapi.Windows.SystemWindow In ManagedWinapi.Windows.SystemWindow.AllToplevelWindows
				'Si la fenêtre a le même nom de classe, on indexe
				If child.ClassName = ChildWindow.ClassName Then
					i += 1
					If child.HWnd = ChildWindow.HWnd Then
						'On a trouvé l'index de la bonne fénêtre.
						Exit For
					End If
				End If
			Next

			Classes.Add(ChildWindow.ClassName & SEP_INFOS & CStr(i))

			' Only the top-level window's process fills the process name, and then the path and
			' software name, and only those still empty.
			If ChildWindow.Process Is Nothing = False Then
				If _config_app.Fields.Item("process") = "" Then
					_config_app.Fields.Item("process") = ChildWindow.Process.ProcessName
				End If
				' The modules of an elevated process, or of one of another bitness, can't be read. The path
				' and the software name then stay as they are.
				Try
					If ChildWindow.Process.MainModule Is Nothing = False Then
						If txtDirSoft.Text = "" Then txtDirSoft.Text = ChildWindow.Process.MainModule.FileName
						' Example: product "P" with version "1.0" gives "P - 1.0".
						If txtNomSoft.Text = "" = True Then _
							txtNomSoft.Text = Trim(ChildWindow.Process.MainModule.FileVersionInfo.ProductName & " - " & _
							ChildWindow.Process.MainModule.FileVersionInfo.ProductVersion)
					End If
				Catch ex As System.ComponentModel.Win32Exception
				End Try
			End If

		End If


	End Sub

	Private Sub txtNomSoft_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtNomSoft.TextChanged
		checkFields()
	End Sub

	''' <summary>
	''' Save is enabled only when both the software name and the path are non-blank after trimming.
	''' </summary>
	Private Sub checkFields()
		Dim ok As Boolean = True

		If txtNomSoft.Text.Trim = "" Then ok = False
		If txtDirSoft.Text.Trim = "" Then ok = False

		btEnreg.Enabled = ok

	End Sub

	''' <summary>
	''' Lists every section key except "nolink" and marks the row of the edited section as selected.
	''' </summary>
	Private Sub readUserApplications()

		_reading_user_apps = True
		lstUserApplications.Items.Clear()

		Dim name_app As String = ""
		For Each name_app In Config.Sections.Keys
			If name_app = "nolink" = False Then
				Dim item As New ListViewItem(name_app)
				If _config_app Is Nothing = False AndAlso _config_app.Name = name_app Then
					item.Selected = True
				End If
				lstUserApplications.Items.Add(item)
			End If
		Next

		' Pending selection events run while the flag is still set, so they are ignored.
		Application.DoEvents()
		_reading_user_apps = False

	End Sub

	Private Sub checkTest()

		'Affiche le bouton Tester si au moins un champ est lié.
		Dim field_linked As Boolean = False
		' Any one non-empty field is enough to enable the Test button.
		If _config_app.Item("name") = "" = False Then field_linked = True
		If _config_app.Item("first_name") = "" = False Then field_linked = True
		If _config_app.Item("number") = "" = False Then field_linked = True
		If _config_app.Item("birth_date") = "" = False Then field_linked = True
		If _config_app.Item("ssid") = "" = False Then field_linked = True
		btTest.Enabled = field_linked

	End Sub

	Private Sub txtDirSoft_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtDirSoft.TextChanged
		checkFields()
	End Sub

	Private Sub lstUserApplications_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles lstUserApplications.SelectedIndexChanged
		If _reading_user_apps = False Then
			If lstUserApplications.SelectedItems.Count > 0 Then
				' The first selected row's text is used as the key into Config.Sections.
				_config_app = CType(Config.Sections.Item(lstUserApplications.SelectedItems.Item(0).Text), ConfigSection)
				readConfigApplication()
			End If
		End If
	End Sub

	Private Sub cbLangs_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cbLangs.SelectedIndexChanged
		If cbLangs.SelectedIndex >= 0 Then
			' A selected item with empty text is ignored.
			If cbLangs.SelectedItem.ToString = "" = False Then changeLang(cbLangs.SelectedItem.ToString)
		End If
	End Sub

	''' <summary>
	''' Exports only the edited section. The name, path and link type boxes reach _config_app only
	''' through SaveConfig, so the export holds them as of the last Save.
	''' </summary>
	Private Sub btExport_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btExport.Click

		If _config_app Is Nothing Then Exit Sub

		SaveFileDialog1.Filter = "Fichiers ini (*.ini)|*.ini"
		SaveFileDialog1.InitialDirectory = My.Computer.FileSystem.SpecialDirectories.MyDocuments
		SaveFileDialog1.FileName = "O-link data " & _config_app.Name & ".ini"

		If SaveFileDialog1.ShowDialog() = DialogResult.OK Then

			Dim export_file As New ConfigFile(SaveFileDialog1.FileName)
			export_file.Sections.Add(_config_app.Name, _config_app)
			export_file.Write()

		End If
	End Sub

	Private Sub btImport_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btImport.Click

		OpenFileDialog1.Filter = "Fichiers ini (*.ini)|*.ini"
		OpenFileDialog1.InitialDirectory = My.Computer.FileSystem.SpecialDirectories.MyDocuments
		OpenFileDialog1.FileName = ""
		If OpenFileDialog1.ShowDialog() = DialogResult.OK Then
			Dim file As New ConfigFile(OpenFileDialog1.FileName)

			file.Read()
			Dim imported_app As ConfigSection
			Dim selected_name As String = ""
			If _config_app Is Nothing = False Then
				' Puts the current form values into Config before the merge; an imported section
				' with the same Name then replaces them.
				SaveConfig()
				selected_name = _config_app.Name
			End If

			For Each imported_app In file.Sections.Values
				' An imported section replaces any existing one with the same Name. selected_name
				' ends on the last section read.
				If Config.Sections.ContainsKey(imported_app.Name) Then
					Config.Sections.Item(imported_app.Name) = imported_app
					selected_name = imported_app.Name
				Else
					Config.Sections.Add(imported_app.Name, imported_app)
					selected_name = imported_app.Name
				End If
			Next
			Config.Write()
			' The combo and the list are rebuilt with the last imported name selected.
			updateCbSoftGestions(selected_name)

			Dim key As String = ""
			lstUserApplications.Items.Clear()
			For Each key In Config.Sections.Keys
				' The no-link section is kept out of the list, as in readUserApplications.
				If key = "nolink" Then Continue For
				Dim item As New ListViewItem(key)
				If key = selected_name Then
					item.Selected = True
				End If
				lstUserApplications.Items.Add(item)
			Next
			Application.DoEvents()

			' The loop exits after its first key, so the form shows only the first section in the
			' file's key order.
			If file.Sections.Count > 0 Then
				For Each key In file.Sections.Keys()
					_config_app = CType(file.Sections.Item(key), ConfigSection)
					readConfigApplication()
					Exit For
				Next
			End If

		End If

	End Sub

	Private Sub btAnnuler_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btAnnuler.Click

		' Reloads the section of the selected row from Config, dropping unsaved typed values.
		If lstUserApplications.SelectedItems.Count > 0 Then
			_config_app = CType(Config.Sections.Item(lstUserApplications.SelectedItems.Item(0).Text), ConfigSection)
			readConfigApplication()
		End If

	End Sub

	Private Sub cbLinkTypes_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cbLinkTypes.SelectedIndexChanged
		checkLinkType()
	End Sub

	''' <summary>
	''' Colours the boxes of required fields. Linking by name requires name and first name and greys
	''' the number box. Linking by id also requires the number. A required box is red while its
	''' field is empty and white once set. Example: link by id with only name captured gives red
	''' number and first name boxes and a white name box.
	''' </summary>
	Private Sub checkLinkType()

		If _config_app Is Nothing Then Exit Sub

		If cbLinkTypes.Text = _link_type.Item("name") Then
			txtDossier.BackColor = SystemColors.Control
			If _config_app.Item("name") = "" Then
				txtNom.BackColor = Color.Red
			Else
				txtNom.BackColor = Color.White
			End If
			If _config_app.Item("first_name") = "" Then
				txtPrenom.BackColor = Color.Red
			Else
				txtPrenom.BackColor = Color.White
			End If
		ElseIf cbLinkTypes.Text = _link_type.Item("id") Then
			If _config_app.Item("number") = "" Then
				txtDossier.BackColor = Color.Red
			Else
				txtDossier.BackColor = Color.White
			End If
			If _config_app.Item("name") = "" Then
				txtNom.BackColor = Color.Red
			Else
				txtNom.BackColor = Color.White
			End If
			If _config_app.Item("first_name") = "" Then
				txtPrenom.BackColor = Color.Red
			Else
				txtPrenom.BackColor = Color.White
			End If
		End If

	End Sub

End Class
