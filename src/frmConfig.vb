''' <summary>
''' Edits the program's preferences: shared settings held in Aff, Semel, Poto, Pieu and Barrette are
''' shown in the controls by Affichage and read back by Lecture. On load, the Word choice is hidden
''' when no Word.Application key is registered, and then Affichage fills the form. OK runs Lecture
''' and closes, so the shared values change only in memory; Save does the same and also writes them
''' to cfg_SemellePieux_EC2.ini in the working directory through Ecriture_fichier_Cfg_Ini. Lecture
''' reports failure through its ByRef flag, and each button closes the form only while that flag
''' stays True. Length fields are shown as a hundred times the stored value and divided by 100 again
''' when read.
''' </summary>
Public Class frmConfig

#Region "Evenements liés au formulaire"

    Private Sub frmConfig_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try
            'Test la présence Word 
            Dim CodeClé As Microsoft.Win32.RegistryKey

            ' Only the presence of the key under HKEY_CLASSES_ROOT is tested, and the key is
            ' closed at once because nothing is read from it.
            CodeClé = My.Computer.Registry.ClassesRoot.OpenSubKey("Word.Application")
            If CodeClé Is Nothing Then RbtnWord.Visible = False Else CodeClé.Close()

            ' Fills the controls from the shared settings. An exception from either step lands in
            ' the Catch below, and the form stays open with whatever was already filled.
            Affichage()
        Catch ex As Exception
            MessageBox.Show("Erreur lors de la lecture du fichier de configuration: " & Environment.NewLine & ex.Message & ex.StackTrace, Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try

    End Sub

    Private Sub BtnSauvegarde_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnSauvegarde.Click
        ' Must start True, because Lecture only ever sets it to False.
        Dim Verif As Boolean = True
        Dim FileName As String = String.Empty


        Try
            ' The path follows the process working directory, so the file lands wherever that
            ' directory currently points.
            FileName = System.IO.Directory.GetCurrentDirectory().ToString & "\cfg_SemellePieux_EC2.ini"

            Lecture(Verif)

            ' If any field is invalid the form stays open so the user can correct it, and nothing
            ' is written.
            If Verif = False Then Exit Sub

            ' Ecriture_fichier_Cfg_Ini catches and reports its own write errors, so execution
            ' still reaches the close below when the file could not be written.
            Ecriture_fichier_Cfg_Ini(FileName)


            Me.Dispose()
            Me.Close()
        Catch ex As Exception
            MessageBox.Show("Erreur lors de la lecture du fichier: " & Environment.NewLine & ex.Message & ex.StackTrace, Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    ''' <summary>
    ''' Closes without reading the controls, so the shared settings keep the values they had on
    ''' entry, including any change made by the General.Variables_generales call in BtnReinit_Click.
    ''' </summary>
    Private Sub BtnQuit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnQuit.Click
        Me.Dispose()
        Me.Close()
    End Sub

    Private Sub BtnReinit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnReinit.Click
        ' MessageBox.Show returns a DialogResult, which is stored here as an Integer and compared
        ' with Yes.
        Dim rep As Integer = MessageBox.Show("Attention, vous allez modifier vos préférences !!!!" & Environment.NewLine & "Voulez-vous continuer?", "Poutre BA EC2", MessageBoxButtons.YesNo, MessageBoxIcon.Warning, MessageBoxDefaultButton.Button1)
        If rep = Windows.Forms.DialogResult.Yes Then
            ' Changes the shared values immediately, before OK or Save is pressed; Affichage then
            ' shows them in the controls.
            General.Variables_generales()
            Affichage()
        End If
    End Sub

#End Region

#Region "Méthodes"

    ''' <summary>
    ''' Copies every control into the shared settings. Each check is independent, so all faulty
    ''' fields are reported in one pass. A field that fails keeps its previous shared value, while
    ''' the valid fields are already updated. Verif is only ever lowered, never raised.
    ''' </summary>
    Private Sub Lecture(ByRef Verif As Boolean)

        Try
            'Répertoire des Données
            If RbtnDatadefaut.Checked = True Then
                Aff.msgData = System.IO.Directory.GetCurrentDirectory().ToString & "\Data"
                ' 1 marks the default folder, and Affichage uses it to choose which radio button
                ' to tick.
                Aff.i_data = 1
            Else
                If LblData.Text = String.Empty Then
                    MessageBox.Show("Erreur lors de la lecture du champ de texte concernant le répertoire des données.", Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Warning)
                    Verif = False
                Else
                    Aff.msgData = LblData.Text
                    ' A custom path equal to the default still counts as default: picking the
                    ' working directory's Data folder in the browser stores 1, so the default
                    ' button is ticked next time.
                    If LblData.Text = System.IO.Directory.GetCurrentDirectory().ToString & "\Data" Then
                        Aff.i_data = 1
                    Else
                        Aff.i_data = 2
                    End If
                End If
            End If

            'Rép résultats
            If RbtnResultDefaut.Checked = True Then
                Aff.msgResult = System.IO.Directory.GetCurrentDirectory().ToString & "\Note_de_calcul"
                Aff.i_result = 1
            Else
                If LblResult.Text = String.Empty Then
                    MessageBox.Show("Erreur lors de la lecture du champ de texte concernant le répertoire des données.", Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Warning)
                    Verif = False
                Else
                    Aff.msgResult = LblResult.Text
                    If LblResult.Text = System.IO.Directory.GetCurrentDirectory().ToString & "\Note_de_calcul" Then
                        Aff.i_result = 1
                    Else
                        Aff.i_result = 2
                    End If
                End If
            End If

            'Rédacteur
            If TxtRedacteur.Text = String.Empty Then
                ' An empty name falls back to a fixed default text, and an empty site name does
                ' the same below.
                Aff.Redacteur = "GalvoVel_Ingenierie"
            Else
                Aff.Redacteur = TxtRedacteur.Text
            End If

            'Chantier
            If TxtChantier.Text = String.Empty Then
                Aff.Chantier = "A_definir"
            Else
                Aff.Chantier = TxtChantier.Text
            End If

            'Reco Fr
            If ChkbReco_Fr.Checked = True Then
                Aff.Reco_Fr = True
            Else
                Aff.Reco_Fr = False
            End If

            'EN 1536
            If ChkbEN1536.Checked = True Then
                Aff.EN1536 = True
            Else
                Aff.EN1536 = False
            End If

            'Editeur
            If RbtnEditeurInterne.Checked = True Then Aff.Editeur = 1
            If RbtnWordPad.Checked = True Then Aff.Editeur = 2
            If RbtnWord.Checked = True Then Aff.Editeur = 3

            With Semel
                ' When the EN 1536 placement tolerance is ticked, the pile overhang box is
                ' disabled and not read, so debordPieu keeps its former value.
                If ChkbDebordEN1536.Checked = False Then
                    .Tolerance_implantationEN1536 = False
                    If GestionderreurTextbox(txtDebordPieu, EP1) = True Then
                        ' CInt rounds to the nearest integer before the division, and / returns a
                        ' Double: "25" gives 0.25, while "25.6" becomes 26 and then 0.26.
                        .debordPieu = CInt(txtDebordPieu.Text) / 100
                    Else
                        Verif = False
                    End If
                Else
                    .Tolerance_implantationEN1536 = True
                End If


                If GestionderreurTextbox(txtDebordPoteau, EP1) = True Then
                    .debordPoteau = CInt(txtDebordPoteau.Text) / 100
                Else
                    Verif = False
                End If


                If GestionderreurTextbox(txtEnrInfmin, EP1) = True Then
                    ' CDbl keeps the decimals here: "3.5" becomes 0.035, and Affichage shows it
                    ' back as "3.5" with the #0.0 format. Parsing follows the current culture's
                    ' decimal separator.
                    .enrminInf = CDbl(txtEnrInfmin.Text) / 100
                Else
                    Verif = False
                End If

                If GestionderreurTextbox(txtEnrMinLatSup, EP1) = True Then
                    .enrminLatSup = CDbl(txtEnrMinLatSup.Text) / 100
                Else
                    Verif = False
                End If

                If GestionderreurTextbox(TxtStmin, EP1) = True Then
                    .stminConf = CInt(TxtStmin.Text) / 100
                Else
                    Verif = False
                End If

                If GestionderreurTextbox(TxtStMax, EP1) = True Then
                    .stMaxConf = CInt(TxtStMax.Text) / 100
                Else
                    Verif = False
                End If

            End With

            ' The amorce values of Poto, Pieu and Barrette are read the same way, outside the
            ' Semel block because they belong to other shared objects.
            If GestionderreurTextbox(TxtAmorcePoteau, EP1) = True Then
                Poto.amorce = CInt(TxtAmorcePoteau.Text) / 100
            Else
                Verif = False
            End If

            If GestionderreurTextbox(TxtAmorcePieu, EP1) = True Then
                Pieu.amorce = CInt(TxtAmorcePieu.Text) / 100
            Else
                Verif = False
            End If

            If GestionderreurTextbox(TxtAmorceBarrette, EP1) = True Then
                Barrette.amorce = CInt(TxtAmorceBarrette.Text) / 100
            Else
                Verif = False
            End If


        Catch ex As Exception
            ' An exception from a conversion lands here and stops the remaining reads, so the
            ' fields after it keep their previous shared values.
            MessageBox.Show("Erreur lors de la lecture du formulaire, veuillez le corriger" & Environment.NewLine & ex.Message & ex.StackTrace, Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
            Verif = False
        End Try
    End Sub

    ''' <summary>
    ''' Shows the shared settings in the controls. The order of the assignments matters, because
    ''' several setters fire CheckedChanged handlers.
    ''' </summary>
    Private Sub Affichage()
        'Nom du Redacteur et de l'affaire
        TxtChantier.Text = Aff.Chantier
        TxtRedacteur.Text = Aff.Redacteur

        'Répertoire des Resultats
        If Aff.i_result = 1 Then
            ' Ticking a default button raises its CheckedChanged handler, which overwrites the
            ' label with the default path. The labels are therefore filled after the radio
            ' buttons, so the stored path is the one shown.
            RbtnResultDefaut.Checked = True
        Else
            RbtnResultPerso.Checked = True
        End If

        'Répertoire des Données
        If Aff.i_data = 1 Then
            RbtnDatadefaut.Checked = True
        Else
            RbtndataPerso.Checked = True
        End If
        LblData.Text = Aff.msgData
        LblResult.Text = Aff.msgResult

        'EN 1536
        If Aff.EN1536 = True Then
            ' ChkbEN1536 and ChkbDebordEN1536 mirror each other through their handlers, so this
            ' also sets ChkbDebordEN1536. The Semel block below sets it again from
            ' Tolerance_implantationEN1536, and that later value wins for both boxes.
            ChkbEN1536.Checked = True
        Else
            ChkbEN1536.Checked = False
        End If

        'Reco Fr
        ChkbReco_Fr.Checked = Aff.Reco_Fr

        'Editeur
        Select Case Aff.Editeur
            ' A value outside 1 to 3 leaves the editor buttons as they are.
            Case 1
                RbtnEditeurInterne.Checked = True
            Case 2
                RbtnWordPad.Checked = True
            Case 3
                RbtnWord.Checked = True
        End Select

        'Selon l'EN 1536
        'Les variables globales stockées
        With Semel
            If .Tolerance_implantationEN1536 = True Then
                ChkbDebordEN1536.Checked = True
                txtDebordPieu.Enabled = False
            Else
                ChkbDebordEN1536.Checked = False
                'Débord de la semelle par rapport au pieu
                txtDebordPieu.Enabled = True
                ' A stored 0.25 is shown as "25". The #0 format rounds to a whole number, so a
                ' stored 0.256 would show as "26".
                txtDebordPieu.Text = (.debordPieu * 100).ToString("#0")
            End If

            'Débord de la semelle par rapport au poteau
            txtDebordPoteau.Text = (.debordPoteau * 100).ToString("#0")


            'Enrobage minimal latéral et supérieur de la semelle
            txtEnrMinLatSup.Text = (.enrminLatSup * 100).ToString("#0.0")


            'Enrobage minimal inférieur de la semelle
            txtEnrInfmin.Text = (.enrminInf * 100).ToString("#0.0")


            'Ecartement minimum et maximum des barres
            TxtStmin.Text = (.stminConf * 100).ToString("#0")
            TxtStMax.Text = (.stMaxConf * 100).ToString("#0")

        End With

        TxtAmorcePoteau.Text = (Poto.amorce * 100).ToString("#0")
        TxtAmorcePieu.Text = (Pieu.amorce * 100).ToString("#0")
        TxtAmorceBarrette.Text = (Barrette.amorce * 100).ToString("#0")
    End Sub

    ''' <summary>
    ''' Creates the file, or overwrites an existing one, and writes one value per line in a fixed
    ''' order, with plain header lines between the groups. Booleans are written as True or False,
    ''' and doubles are formatted with the current culture.
    ''' </summary>
    Public Sub Ecriture_fichier_Cfg_Ini(ByVal filename As String)
        Dim file As IO.StreamWriter = Nothing

        Try
            file = IO.File.CreateText(filename) 'Ecrit un nouveau fichier INI, comme dire une fois, si déjà present mais pas verrouillé, l'efface et le recree

            file.WriteLine("Fichier des valeurs par défauts Poutre BA EC2") 'écrit dans le fichier texte.
            file.WriteLine("Onglet Général")  'écrit dans le fichier texte.    ' permet d'écrire dans le fichier qu'on a créé ' plus haut

            file.WriteLine(Aff.Redacteur)  'écrit dans le fichier texte.
            file.WriteLine(Aff.Chantier)  'écrit dans le fichier texte.
            file.WriteLine(Aff.msgResult)    '  écrit dans le fichier texte.
            file.WriteLine(Aff.msgData)      '  écrit dans le fichier texte.
            ' i_result and i_data share this single line, separated by a space.
            file.WriteLine(Aff.i_result & " " & Aff.i_data)  'écrit dans le fichier texte.
            file.WriteLine("Onglet codes de calcul") 'écrit dans le fichier texte.
            ' This group holds only Reco_Fr.
            file.WriteLine(Aff.Reco_Fr) 'écrit dans le fichier texte.
            file.WriteLine("Onglet Editeur") 'écrit dans le fichier texte.
            file.WriteLine(Aff.Editeur) 'écrit dans le fichier texte.
            file.WriteLine("Onglet Elements Calculs") 'écrit dans le fichier texte.
            With Semel
                ' Values are written as stored, that is after the division by 100, not as shown in
                ' the form.
                file.WriteLine(.debordPieu)
                file.WriteLine(.debordPoteau)
                file.WriteLine(.enrminInf)
                file.WriteLine(.enrminLatSup)
                file.WriteLine(.stminConf)
                file.WriteLine(.stMaxConf)
            End With
            file.WriteLine("Onglet Elements Dessin") 'écrit dans le fichier texte.
            file.WriteLine(Poto.amorce) 'écrit dans le fichier texte.
            file.WriteLine(Pieu.amorce) 'écrit dans le fichier texte.
            file.WriteLine(Barrette.amorce) 'écrit dans le fichier texte.

            file.Flush()
        Catch ex As Exception
            Dim message As String
            message = "Le fichier n'a pas pu être ouvert ou écrit" & Environment.NewLine & "Vérifiez que le nom du fichier et son chemin d'accès soient exact" & Environment.NewLine & Environment.NewLine & "Exception: " & ex.Message
            MessageBox.Show(message, "Module écriture fichier configuration", MessageBoxButtons.OK, MessageBoxIcon.Error)
        Finally
            ' Close runs in every case, so the file handle is released even when a write fails;
            ' file stays Nothing if CreateText itself threw.
            If Not file Is Nothing Then file.Close()
        End Try

    End Sub


    Private Sub BtnResultModif_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnResultModif.Click
        Try
            ' FolderBrowserDialog1 is shared with BtnDataModif_Click, so each handler resets
            ' RootFolder and Description before showing it.
            With FolderBrowserDialog1
                .RootFolder = Environment.SpecialFolder.Desktop
                .Description = "Selectionnez le répertoire pour les notes de calcul"
                .ShowNewFolderButton = True

                If .ShowDialog() = Windows.Forms.DialogResult.OK Then
                    If .SelectedPath = String.Empty Then
                        MessageBox.Show("Aucune sélection", "Modification de répertoire ...", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                    Else
                        ' Only the label changes here; Lecture copies it into Aff.msgResult when
                        ' OK or Save is pressed. Cancel leaves the label unchanged.
                        LblResult.Text = .SelectedPath
                    End If
                End If
            End With
        Catch ex As Exception
            MessageBox.Show(ex.Message, "Modification de répertoire ...", MessageBoxButtons.OK, MessageBoxIcon.Warning)
        End Try
    End Sub

    Private Sub RbtnResultDefaut_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RbtnResultDefaut.CheckedChanged
        ' The event also fires when the button is unticked, and this check keeps that case from
        ' acting.
        If RbtnResultDefaut.Checked = True Then
            BtnResultModif.Enabled = False
            LblResult.Text = System.IO.Directory.GetCurrentDirectory().ToString() & "\Note_de_calcul"
        End If
    End Sub

    Private Sub RbtnResultPerso_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RbtnResultPerso.CheckedChanged
        If RbtnResultPerso.Checked = True Then
            BtnResultModif.Enabled = True
            ' The label keeps its current text until a folder is picked with BtnResultModif.
            BtnResultModif.Focus()
        End If
    End Sub

    Private Sub RbtnDatadefaut_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RbtnDatadefaut.CheckedChanged
        If RbtnDatadefaut.Checked = True Then
            BtnDataModif.Enabled = False
            LblData.Text = System.IO.Directory.GetCurrentDirectory().ToString() & "\Data"
        End If
    End Sub

    Private Sub RbtndataPerso_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RbtndataPerso.CheckedChanged
        If RbtndataPerso.Checked = True Then
            BtnDataModif.Enabled = True
            BtnDataModif.Focus()
        End If
    End Sub


    ''' <summary>
    ''' Follows the same flow as BtnResultModif_Click, but fills LblData, which Lecture copies into
    ''' Aff.msgData.
    ''' </summary>
    Private Sub BtnDataModif_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnDataModif.Click
        Try
            With FolderBrowserDialog1
                .RootFolder = Environment.SpecialFolder.Desktop
                .Description = "Selectionnez le répertoire pour les fichiers de données"
                .ShowNewFolderButton = True

                If .ShowDialog() = Windows.Forms.DialogResult.OK Then
                    If .SelectedPath = String.Empty Then
                        MessageBox.Show("Aucune sélection", "Modification de répertoire ...", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                    Else
                        LblData.Text = .SelectedPath
                    End If
                End If
            End With
        Catch ex As Exception
            MessageBox.Show(ex.Message, "Modification de répertoire ...", MessageBoxButtons.OK, MessageBoxIcon.Warning)
        End Try
    End Sub

    ''' <summary>
    ''' Applies the form to the shared settings for this session only; nothing is written to the INI
    ''' file.
    ''' </summary>
    Private Sub BtnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnOK.Click
        Dim Verif As Boolean = True

        Try
            Lecture(Verif)

            If Verif = False Then Exit Sub

            Me.Dispose()
            Me.Close()
        Catch ex As Exception
            MessageBox.Show("Erreur lors de la lecture du formulaire: " & Environment.NewLine & ex.Message & ex.StackTrace, Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    ''' <summary>
    ''' Each numeric box hands key filtering to General.Gestion_Keypress. The two enr boxes pass
    ''' False as the last argument, and they are also the only fields that Lecture reads with CDbl.
    ''' </summary>
    Private Sub txtDebordPieu_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtDebordPieu.KeyPress
        General.Gestion_Keypress(e, txtDebordPieu, True, True)
    End Sub

    Private Sub txtDebordPoteau_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtDebordPoteau.KeyPress
        General.Gestion_Keypress(e, txtDebordPoteau, True, True)
    End Sub

    Private Sub txtEnrInfmin_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtEnrInfmin.KeyPress
        General.Gestion_Keypress(e, txtEnrInfmin, True, False)
    End Sub

    Private Sub txtEnrMinLatSup_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtEnrMinLatSup.KeyPress
        General.Gestion_Keypress(e, txtEnrMinLatSup, True, False)
    End Sub

    Private Sub TxtStmin_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TxtStmin.KeyPress
        General.Gestion_Keypress(e, TxtStmin, True, True)
    End Sub

    Private Sub TxtStMax_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TxtStMax.KeyPress
        General.Gestion_Keypress(e, TxtStMax, True, True)
    End Sub

    Private Sub TxtAmorcePoteau_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TxtAmorcePoteau.KeyPress
        General.Gestion_Keypress(e, TxtAmorcePoteau, True, True)
    End Sub

    Private Sub TxtAmorcePieu_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TxtAmorcePieu.KeyPress
        General.Gestion_Keypress(e, TxtAmorcePieu, True, True)
    End Sub

    Private Sub TxtAmorceBarrette_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TxtAmorceBarrette.KeyPress
        General.Gestion_Keypress(e, TxtAmorceBarrette, True, True)
    End Sub
#End Region

    ''' <summary>
    ''' Changing ChkbEN1536 raises its own handler, which sets this box to the same value. WinForms
    ''' raises CheckedChanged only on an actual change, so the pair settles after one round.
    ''' </summary>
    Private Sub ChkbDebordEN1536_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ChkbDebordEN1536.CheckedChanged
        If ChkbDebordEN1536.Checked = True Then
            ChkbEN1536.Checked = True
            txtDebordPieu.Enabled = False
        Else
            ChkbEN1536.Checked = False
            txtDebordPieu.Enabled = True
        End If
    End Sub

    Private Sub BtnHlpDebord_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnHlpDebord.Click
        Dim frm As New frmAide

        ' Aff.FichierAide is set before the help form is shown, and each help button uses its own
        ' value.
        Aff.FichierAide = 1
        frm.Show()
    End Sub

    Private Sub BtnHlpEN1536_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnHlpEN1536.Click
        Dim frm As New frmAide

        Aff.FichierAide = 11
        frm.Show()

    End Sub

    ''' <summary>
    ''' Keeps the tolerance box in step; that box's handler then enables or disables txtDebordPieu.
    ''' </summary>
    Private Sub ChkbEN1536_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ChkbEN1536.CheckedChanged
        If ChkbEN1536.Checked = True Then
            ChkbDebordEN1536.Checked = True
        Else
            ChkbDebordEN1536.Checked = False
        End If

    End Sub

End Class
