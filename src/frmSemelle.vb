' Main MDI window of the pile-cap program. At load it creates the Data and Note_de_calcul folders
' under the current directory and unpacks Aide.zip when Aide is missing. It then reads the ini
' configuration, or writes it from defaults, and opens the data form as a maximised child. The
' File commands reset or replace the shared objects (Semel, Poto, Pieu, Barrette, bet, aci, Aff,
' Combinaisons) and then redraw the data form through Affichage_Donnees, which input forms also
' call when they are disposed. A calculation must first pass Coherence_donnees; it then saves an
' RTF note in Aff.msgResult, opens a drawing and unlocks printing through Affichage_Impression,
' and Fermeture_Dessins locks it again whenever the data may change.
Imports System.Windows.Forms

Public Class frmSemelle
    ''' <summary>
    ''' Print gate shared by the two print buttons. At 0 they return at once; at 1 they print or
    ''' preview frmDessin.pdoc. A successful calculation and the drawing menu set it to 1. New,
    ''' Fermeture_Dessins and the start or failure of a calculation set it back to 0. No other value
    ''' is ever assigned here.
    ''' </summary>
    Dim Affichage_Impression As Integer = 0
    ''' <summary>
    ''' Full path of the last RTF note written by a successful calculation, read by the
    ''' note-of-calculation menu. It stays empty until a calculation saves a note, and New and Open
    ''' leave it unchanged, so it can still point at a previous project's note.
    ''' </summary>
    Dim Fichier_NotedeCalcul As String = String.Empty
    ''' <summary>
    ''' The data form opened by frmSemelle_Load, redrawn by New and Open.
    ''' </summary>
    Dim frmDon As frmDonnees
#Region "Chargement et Fermeture formulaire Mdi_Semelle_Pieux"
    ''' <summary>
    ''' Starts with the status bar, print buttons and every input and calculation menu switched off,
    ''' except Géométrie, which is never disabled here. This means only geometry can be entered
    ''' before a footing exists. Only a Semel that is already Defini after the configuration step
    ''' turns the input and calculation menus back on. Résultats stays off until a calculation
    ''' succeeds.
    ''' </summary>
    Private Sub frmSemelle_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        ' Read after Lecture_fichier_Ini: a False value there leads to a second reset to defaults
        ' and the default-configuration message.
        Dim Bconf As Boolean = True

        ' The status bar and its menu check are set together so the check mark matches the
        ' visibility; MnuBarreEtat_Click copies Checked back into Visible.
        StatusStrip.Visible = False 'Barre d'état
        MnuBarreEtat.Checked = False 'Barre d'état
        PrintToolStripButton.Visible = False
        PrintPreviewToolStripButton.Visible = False

        mnuCharge.Enabled = False
        mnuMateriaux.Enabled = False
        mnuFerraillage.Enabled = False
        mnuModelisation.Enabled = False
        mnuCalcul.Enabled = False
        mnuRésultats.Enabled = False

        '----------------------------------------
        'Lecture du fichier de données par défaut
        '----------------------------------------
        Dim Verif As Boolean = True
        Dim CheminIni As String = String.Empty

        'Création des Directory s'ils n'existent pas

        Try
            Me.Text = "Semelle sur pieux en béton armé : [aucun fichier chargé ]"
            ' Every folder here is built from the process's current directory, not the
            ' executable's folder. Starting the program from another working directory therefore
            ' creates and reads Data, Note_de_calcul, Aide and the ini file there.
            If My.Computer.FileSystem.DirectoryExists(System.IO.Directory.GetCurrentDirectory().ToString + "\Data") = False Then
                My.Computer.FileSystem.CreateDirectory(System.IO.Directory.GetCurrentDirectory().ToString + "\Data")
            End If
            If My.Computer.FileSystem.DirectoryExists(System.IO.Directory.GetCurrentDirectory().ToString + "\Note_de_calcul") = False Then
                My.Computer.FileSystem.CreateDirectory(System.IO.Directory.GetCurrentDirectory().ToString + "\Note_de_calcul")
            End If

            '-----------------------------------------------------------
            'Ajout de l'Aide s'il n'existe pas : décompression du fichier Aide.zip 
            '-----------------------------------------------------------
            If My.Computer.FileSystem.DirectoryExists(System.IO.Directory.GetCurrentDirectory().ToString + "\Aide") = False Then
                ' The inner Try keeps a failed extraction from stopping the load: it only shows a
                ' message and start-up goes on. Because the Aide folder is created before
                ' extraction, it exists even when extraction throws, so later starts skip this
                ' block.
                Try
                    Dim startPath As String = System.IO.Directory.GetCurrentDirectory().ToString + "\Aide.zip"
                    My.Computer.FileSystem.CreateDirectory(System.IO.Directory.GetCurrentDirectory().ToString + "\Aide")
                    Dim extractPath As String = System.IO.Directory.GetCurrentDirectory().ToString + "\Aide"
                    System.IO.Compression.ZipFile.ExtractToDirectory(startPath, extractPath)
                Catch ex As Exception
                    MessageBox.Show("Problème de décompression du fichier Aide.zip" + System.Environment.NewLine + _
                                    "Exception: " + ex.Message, Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                End Try
            End If

            '-----------------
            'Gestion du .cfg
            '-----------------
            CheminIni = System.IO.Directory.GetCurrentDirectory().ToString + "\cfg_SemellePieux_EC2.ini"
            ' With no ini file, defaults are loaded and written out through frmConfig, so the next
            ' start finds and reads them. With a file present, defaults are loaded first, then the
            ' file is read over them.
            If System.IO.File.Exists(CheminIni) = False Then
                'Si le fichier n'existe pas, création à partir des valeurs par défaut
                Variables_generales()
                ' frmConfig is reached through its default form instance; calling a method on it
                ' creates that instance without showing it.
                frmConfig.Ecriture_fichier_Cfg_Ini(CheminIni)
            Else
                'Si le fichier existe, lecture à partir du fichier
                Try
                    Variables_generales() 'Reset de toutes les variables générales
                    ' Bconf goes in as True; the test below runs the reset only when the read
                    ' leaves it False.
                    Lecture_fichier_Ini(CheminIni, Bconf)
                    If Bconf = False Then
                        Variables_generales()
                        MessageBox.Show("Appel à la configuration par défaut", "Module démarrage", MessageBoxButtons.OK, MessageBoxIcon.Information)
                    End If
                Catch ex As Exception
                    ' An exception while reading the file is handled like a False Bconf: after the
                    ' error and its stack trace, defaults are reloaded and the user is told so.
                    MessageBox.Show("Erreur lors du chargement du logiciel:" + System.Environment.NewLine + _
                                    "Exception: " + ex.Message + System.Environment.NewLine + _
                                    ex.StackTrace, "Module général", MessageBoxButtons.OK, MessageBoxIcon.Information)
                    Variables_generales()
                    MessageBox.Show("Appel à la configuration par défaut", "Module démarrage", MessageBoxButtons.OK, MessageBoxIcon.Information)
                End Try

            End If
            ' Semel is read only after the whole configuration step. Whether it is Defini here
            ' depends on the state that step left, and that alone decides if the input and
            ' calculation menus open.
            If Semel.Defini = True Then
                mnuCharge.Enabled = True
                mnuMateriaux.Enabled = True
                mnuFerraillage.Enabled = True
                mnuModelisation.Enabled = True
                mnuCalcul.Enabled = True
            End If

            '----------------------------------------------------
            'Chargement du formulaire d'acquisition de données
            '----------------------------------------------------
            frmDon = New frmDonnees
            ' The data form becomes an MDI child of this window. Its splitter is set to one eighth
            ' of the form's width before Show; for example, a 1200-pixel-wide form gets a distance
            ' of 150.
            frmDon.MdiParent = Me
            frmDon.SpC1.SplitterDistance = CInt(frmDon.Width / 8)
            frmDon.Show()
            ' The form is tiled, then maximised, and ControlBox is turned off so the data form has
            ' no close box. ShowNewForm and OpenFile redraw it through frmDon.
            frmDon.MdiParent.LayoutMdi(MdiLayout.TileVertical)
            frmDon.WindowState = FormWindowState.Maximized
            frmDon.ControlBox = False

        Catch ex As Exception
            ' Reached by any failure outside the two inner Try blocks: folder creation, the ini
            ' write for a missing file, or setting up the data form. The steps after the failing
            ' one are skipped, but the window stays open.
            MessageBox.Show("Erreur lors de la lecture du fichier de configuration: " + System.Environment.NewLine + _
                            ex.Message + System.Environment.NewLine + _
                            ex.StackTrace, _
                            Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Error, _
                            MessageBoxDefaultButton.Button1)
        End Try


    End Sub

    ''' <summary>
    ''' Every close of the main window asks first, and any answer but Yes cancels it. Exit calls
    ''' Me.Close, so the menu command goes through the same question.
    ''' </summary>
    Private Sub frmSemelle_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        Dim tb As DialogResult = MessageBox.Show("Voulez-vous quitter l'application ?", Me.Text, MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button1)
        If tb = Windows.Forms.DialogResult.Yes Then
            e.Cancel = False
        Else
            e.Cancel = True
        End If
    End Sub


#End Region
#Region "Fichier"
    ''' <summary>
    ''' Starts a blank project. Drawings are closed, each shared data object is replaced by a new
    ''' instance and the combination list by a new list, and the configuration is reloaded as at
    ''' start-up. A missing ini file is not rewritten here, as at load; it only leads to the
    ''' default-configuration message.
    ''' </summary>
    Private Sub ShowNewForm(ByVal sender As Object, ByVal e As EventArgs) Handles NewToolStripMenuItem.Click, NewToolStripButton.Click
        'Initialisation des variables: affaire et données. Réaffichage
        Dim CheminIni As String = String.Empty
        Dim Bconf As Boolean = True

        Try
            Semel.Defini = False
            ' Drawings are closed before the shared objects are replaced, so no drawing window
            ' stays open over the new blank project.
            Fermeture_Dessins()

            Semel = New clsSemelle
            Poto = New clsPoteau
            Pieu = New clsPieu
            Barrette = New clsBarrette
            ' A new list object, whereas Open empties the existing one. Any other holder of the
            ' old list reference keeps the old combinations after New.
            Combinaisons = New List(Of Combinaison)
            bet = New clsBeton
            aci = New clsAcier
            Aff = New clsAffaire


            ' The print gate and buttons are reset and every input menu except Géométrie is
            ' switched off. The new project has no defined footing until geometry is entered.
            Affichage_Impression = 0
            PrintToolStripButton.Visible = False
            PrintPreviewToolStripButton.Visible = False

            mnuCharge.Enabled = False
            mnuMateriaux.Enabled = False
            mnuFerraillage.Enabled = False
            mnuModelisation.Enabled = False
            mnuCalcul.Enabled = False
            mnuRésultats.Enabled = False

            ' Defaults are applied before the ini file is looked for, so the project starts from
            ' them even when the file is missing or cannot be read.
            Variables_generales()
            'Vérifier si le fichier de configuration existe
            CheminIni = System.IO.Directory.GetCurrentDirectory().ToString + "\cfg_SemellePieux_EC2.ini"
            ' A missing file sets Bconf to False, which skips the read and goes straight to the
            ' second reset and its message.
            If System.IO.File.Exists(CheminIni) = False Then
                Bconf = False
            End If
            If Bconf = True Then
                Lecture_fichier_Ini(CheminIni, Bconf)
            End If
            If Bconf = False Then
                Variables_generales()
                MessageBox.Show("Appel à la configuration par défaut", "Module démarrage", MessageBoxButtons.OK, MessageBoxIcon.Information)
            End If


        Catch ex As Exception
            ' An exception anywhere in the reset or the read falls back to defaults with two
            ' messages. Execution then carries on past the Try.
            MessageBox.Show("Erreur lors du chargement du logiciel:" + System.Environment.NewLine + _
                            "Exception: " + ex.Message, "Module général", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Variables_generales()
            MessageBox.Show("Appel à la configuration par défaut", "Module démarrage", MessageBoxButtons.OK, MessageBoxIcon.Information)
        End Try

        ' The title is reset after the Try whatever happened inside it. The data form redraw that
        ' follows therefore shows the blank or default project in every case.
        Me.Text = "Semelle sur pieux en béton armé : [ aucun fichier chargé ]"
        ' Outside the Try, so the data form is redrawn even when the configuration fell back to
        ' defaults.
        Affichage_Donnees()

    End Sub

    ''' <summary>
    ''' Lets the user pick a project file. On OK it resets the shared objects as New does, splits
    ''' the chosen path, hands the folder part to DeSerializeData and redraws the data form. Whether
    ''' or not the dialog was confirmed, the input menus are then set from Semel.Defini, Résultats
    ''' is switched off and the print buttons are hidden.
    ''' </summary>
    Private Sub OpenFile(ByVal sender As Object, ByVal e As EventArgs) Handles OpenToolStripMenuItem.Click, OpenToolStripButton.Click
        Dim OpenFileDialog1 As New OpenFileDialog
        Dim T1 As String
        Dim T2 As String
        Dim vrf As Boolean


        Try
            'Ouverture d'un fichier de données avec navigation
            With OpenFileDialog1
                ' The starting folder comes from the current Aff, read before Aff is replaced
                ' below. The data folder of the previous project or configuration is used, and My
                ' Documents only when it is empty.
                If Aff.msgData <> String.Empty Then
                    .InitialDirectory = Aff.msgData
                Else
                    .InitialDirectory = My.Computer.FileSystem.SpecialDirectories.MyDocuments
                End If
                .FileName = ""
                ' With CheckFileExists and CheckPathExists, the dialog accepts only an existing
                ' file. Lecture_chaine therefore receives the path of a real file.
                .CheckFileExists = True
                .CheckPathExists = True
                .DefaultExt = "txt"
                .DereferenceLinks = True
                .Title = "Ouvrir le projet"
                ' FilterIndex is 1-based, so text files are the filter selected when the dialog
                ' opens.
                .FilterIndex = 1
                .Filter = "Fichiers textes (*.txt)|*.txt|Tous les fichiers (*.*)|*.*"
                .Multiselect = False
                .RestoreDirectory = True 'Réinitialise le répertoire  courant avant de fermer, si l'utilisateur a modifié le répertoire en cours.
                .ShowHelp = True
                .ShowReadOnly = False 'Affiche une case cocher lecture seule
                .ReadOnlyChecked = False  'Lecture seule coché par défaut sinon false

                'Affichage de la boite de dialogue
                If (.ShowDialog(Me) = Windows.Forms.DialogResult.OK) Then
                    ' Only a confirmed choice replaces the current project. Cancel leaves every
                    ' shared object, the title and the drawings as they were and goes straight to
                    ' the menu update below.
                    Fermeture_Dessins()
                    Semel = New clsSemelle
                    Poto = New clsPoteau
                    Pieu = New clsPieu
                    Barrette = New clsBarrette

                    bet = New clsBeton
                    aci = New clsAcier
                    Aff = New clsAffaire

                    ' Emptied in place rather than replaced, so every holder of this list
                    ' reference sees it emptied before the new combinations are loaded.
                    Combinaisons.Clear()

                    ' The chosen path is stored on the new Aff. Save asks for a name only when
                    ' FileName is empty, so this path is what it reuses.
                    Aff.FileName = .FileName

                    T1 = Aff.FileName
                    T2 = String.Empty
                    vrf = True
                    ' Lecture_chaine rewrites T1 to the bare file name and puts the folder, with
                    ' its trailing separator, into T2. The title bar shows only the file name.
                    Lecture_chaine(T1, T2, vrf)
                    ' vrf is still True unless Lecture_chaine threw. DeSerializeData then receives
                    ' T2, the folder part ending in its separator, and may set vrf to False
                    ' itself.
                    If vrf = True Then
                        DeSerializeData(T2, vrf)
                        ' On success the title shows only the file name left in T1; otherwise it
                        ' shows the no-data-file text. The data form is redrawn in both cases.
                        If vrf = True Then Me.Text = "Semelle sur pieux en béton armé : [" & T1 & " ]" Else Me.Text = "Semelle sur pieux en béton armé : [ aucun fichier de données ]"
                        Affichage_Donnees()
                    Else
                        ' Here the path could not be split. Semel was just replaced by a new
                        ' clsSemelle, so this test reads that new object's Defini.
                        If Semel.Defini = False Then
                            Me.Text = "Semelle sur pieux en béton armé : [ aucun fichier de données ]"
                        End If

                    End If
                End If
                ' These lines run whether or not the dialog was confirmed. After a cancel they
                ' re-derive the menus from the unchanged project, and Résultats is still switched
                ' off.
                mnuRésultats.Enabled = False
                If Semel.Defini = False Then
                    mnuCharge.Enabled = False
                    mnuMateriaux.Enabled = False
                    mnuFerraillage.Enabled = False
                    mnuModelisation.Enabled = False
                    mnuCalcul.Enabled = False
                Else
                    mnuCharge.Enabled = True
                    mnuMateriaux.Enabled = True
                    mnuFerraillage.Enabled = True
                    mnuModelisation.Enabled = True
                    mnuCalcul.Enabled = True
                End If

                PrintToolStripButton.Visible = False
                PrintPreviewToolStripButton.Visible = False
            End With

        Catch ex As Exception
            ' Any exception while reading the file also resets the title. Depending on where it
            ' happened, the shared objects may already have been replaced by the new empty
            ' instances.
            Me.Text = "Semelle sur pieux en béton armé : [ aucun fichier de données ]"
            MessageBox.Show("Erreur lors de la lecture du fichier: " + System.Environment.NewLine + _
                            ex.Message + ex.StackTrace, "Ouverture de fichier data: " + Aff.FileName, MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try

    End Sub

    ''' <summary>
    ''' Splits a full path at the last backslash or slash. For example, "C:\Proj\Ex1.txt" gives chemin =
    ''' "Ex1.txt" and Racine = "C:\Proj\". A path with no separator leaves chemin unchanged and Racine
    ''' empty. Verif is only ever set to False here, on an exception.
    ''' </summary>
    Friend Shared Sub Lecture_chaine(ByRef chemin As String, ByRef Racine As String, ByRef Verif As Boolean)
        ' For "C:\Proj\Ex1.txt": Len gives 15 and the last separator is at 8. nc = 15 - 8 = 7
        ' keeps "Ex1.txt", and bz = 15 - 7 = 8 keeps "C:\Proj\".
        Try
            Dim nc As Integer
            Dim bz As Integer
            Dim pos As Integer
            Dim Stot As String = String.Empty
            ' Trim runs first so that leading or trailing spaces are counted neither in the length
            ' nor in the separator position.
            chemin = Trim(chemin)
            nc = Len(chemin)
            bz = nc
            ' InStrRev is 1-based and returns 0 when the character is absent. Taking the larger
            ' value finds the last separator of either kind in a path that mixes backslashes and
            ' slashes.
            pos = Math.Max(InStrRev(chemin, "\"), InStrRev(chemin, "/"))
            nc = nc - pos
            Stot = chemin
            ' bz ends equal to pos, the length of the folder part including its separator; with no
            ' separator, both are 0 and Left returns an empty string.
            bz = bz - nc
            chemin = Microsoft.VisualBasic.Right(chemin, nc) 'nom du fichier
            Racine = Microsoft.VisualBasic.Left(Stot, bz) 'chemin d'accès
        Catch ex As Exception
            MessageBox.Show("Erreur lors de la lecture du la chaine " & chemin.ToString + System.Environment.NewLine + _
                             ex.Message + ex.StackTrace, _
                             "Module Lecture_Chaine", MessageBoxButtons.OK, _
                             MessageBoxIcon.Information, MessageBoxDefaultButton.Button1)
            ' The only place Verif changes: callers must set it to True before the call and read
            ' False as a failed split.
            Verif = False
        End Try


    End Sub

    ''' <summary>
    ''' Saves the project to Aff.FileName. With no name yet, it asks for a project name and builds
    ''' the path inside Aff.msgData with a .txt extension; for example, the proposed answer gives
    ''' msgData + "\Exemple 1.txt". A name that already exists, such as one set by Open or Save As,
    ''' is reused without any question.
    ''' </summary>
    Private Sub SaveToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SaveToolStripMenuItem.Click, SaveToolStripButton.Click
        Try
            'Enregistrement du projet. La structure du projet comprendra:
            '   * un fichier clsAffaire et ses propriétés

            If Aff.FileName = String.Empty Then
                Dim msg As String = "Validez le nom de l'affaire"
                Dim titre As String = "Semelle sur pieux en béton armé"
                Dim val_default As String = "Exemple 1"
                Aff.FileName = InputBox(msg, titre, val_default)
                Aff.FileName = Aff.msgData + "\" + Aff.FileName + ".txt"
            End If

            ' SerializeData is called with no argument, only after Aff.FileName has been settled
            ' just above.
            SerializeData()
        Catch ex As Exception
            ' Errors from the name prompt or the save are reported with their stack trace. The
            ' name chosen in the prompt stays on Aff even when writing fails.
            MessageBox.Show("Erreur:" + System.Environment.NewLine + _
                        ex.Message + System.Environment.NewLine + _
                        ex.StackTrace, Me.Text, MessageBoxButtons.OK, _
                        MessageBoxIcon.Error, MessageBoxDefaultButton.Button1)
        End Try
    End Sub


    ''' <summary>
    ''' Aff.FileName changes only when the dialog returns OK, and saving follows at once. A cancel
    ''' leaves both the stored name and the files on disk untouched.
    ''' </summary>
    Private Sub SaveAsToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SaveAsToolStripMenuItem.Click
        Try
            Dim res As DialogResult
            Dim saveFileDialog1 As New SaveFileDialog

            'Enregistrer Sous: change de nom, réinitialise le message(dates) dans la structure

            saveFileDialog1.Title = "Enregistrer le projet sous ..."

            ' Same starting-folder rule as Open: the project's data folder, or My Documents when
            ' it is empty.
            If Aff.msgData <> String.Empty Then
                saveFileDialog1.InitialDirectory = Aff.msgData
            Else
                saveFileDialog1.InitialDirectory = My.Computer.FileSystem.SpecialDirectories.MyDocuments
            End If

            saveFileDialog1.Filter = "Fichiers texte (*.txt)|*.txt|Tous les fichiers (*.*)|*.*"
            saveFileDialog1.FilterIndex = 1
            saveFileDialog1.RestoreDirectory = True
            ' The default extension is not set, so a typed name without an extension is accepted
            ' as the user wrote it when the first filter is not applied.
            res = saveFileDialog1.ShowDialog()

            If res = System.Windows.Forms.DialogResult.OK Then
                Aff.FileName = saveFileDialog1.FileName
                SerializeData()
            End If
        Catch ex As Exception
            MessageBox.Show("Erreur:" + System.Environment.NewLine + _
                        ex.Message + System.Environment.NewLine + _
                        ex.StackTrace, Me.Text, MessageBoxButtons.OK, _
                        MessageBoxIcon.Error, MessageBoxDefaultButton.Button1)
        End Try

    End Sub


    ''' <summary>
    ''' At gate 0 nothing happens. At gate 1 the user picks a printer for frmDessin.pdoc, and the
    ''' page is printed only when the dialog returns OK. Any other gate value matches no case and
    ''' does nothing.
    ''' </summary>
    Private Sub PrintToolStripButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PrintToolStripButton.Click
        Try
            Select Case Affichage_Impression
                Case 0
                    Exit Sub
                Case 1
                    'Le dessin est imprimé une fois, sur l'imprimante choisie dans la boîte de dialogue
                    PrintDialog1.Document = frmDessin.pdoc
                    'Afficher la boîte de dialogue pour la console frmDessin.
                    If (PrintDialog1.ShowDialog() = Windows.Forms.DialogResult.OK) Then
                        'Imprimer le dessin selon les options choisies dans la boîte de dialogue.
                        frmDessin.pdoc.Print()
                    End If
            End Select
        Catch ex As Exception
            MessageBox.Show("Erreur lors de l'impression:" + System.Environment.NewLine + _
                            ex.Message + System.Environment.NewLine + _
                            ex.StackTrace, "Impression ...", MessageBoxButtons.OK, MessageBoxIcon.Exclamation, MessageBoxDefaultButton.Button1)
        End Try

    End Sub

    ''' <summary>
    ''' Preview follows the same gate as printing. At 1, frmDessin.pdoc is shown in a modal preview
    ''' dialog in landscape, and its print controller is saved before the preview and put back after
    ''' it closes.
    ''' </summary>
    Private Sub PrintPreviewToolStripButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PrintPreviewToolStripButton.Click
        Try
            Select Case Affichage_Impression
                Case 0
                    Exit Sub
                Case 1
                    AddHandler frmDessin.pdoc.PrintPage, AddressOf frmDessin.pdoc_PrintPage
                    Dim ppdlg As New PrintPreviewDialog()
                    ' L'aperçu de Mono laisse son contrôleur d'aperçu sur le document: celui de
                    ' l'impression est remis après, sans quoi Imprimer n'imprimerait plus.
                    Dim Controleur As Printing.PrintController = frmDessin.pdoc.PrintController
                    ppdlg.Document = frmDessin.pdoc
                    ' Landscape is set on the document's default page settings, so it also applies
                    ' to later prints of the same document, not only to this preview.
                    ppdlg.Document.DefaultPageSettings.Landscape = True
                    ppdlg.ShowDialog() 'Affiche la console Apercu avant Impression
                    frmDessin.pdoc.PrintController = Controleur

            End Select
        Catch ex As Exception
            MessageBox.Show("Erreur lors de la visualisation avant impression:" + System.Environment.NewLine + _
                            ex.Message + System.Environment.NewLine + _
                            ex.StackTrace, "Impression ...", MessageBoxButtons.OK, MessageBoxIcon.Exclamation, MessageBoxDefaultButton.Button1)
        End Try
    End Sub
    ''' <summary>
    ''' Closing through Me.Close raises FormClosing, so Exit asks the same confirmation as the
    ''' title-bar close box.
    ''' </summary>
    Private Sub ExitToolsStripMenuItem_Click(ByVal sender As Object, ByVal e As EventArgs) Handles ExitToolStripMenuItem.Click
        Me.Close()
    End Sub

#End Region
#Region "Modules de saisie des données"
    ''' <summary>
    ''' Drawings are closed before geometry is edited. Close followed by Show on the default form
    ''' instance gives a fresh geometry form on each click, because a closed modeless form is
    ''' disposed and the default instance is recreated on the next access.
    ''' </summary>
    Private Sub mnuGéométrie_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuGéométrie.Click
        Fermeture_Dessins()
        frmGeom.Close()
        frmGeom.Show()
        ' Attached after Show, to the instance just shown. Each new instance needs its own
        ' handler, since the previous one was disposed with its form, and closing the form redraws
        ' the data view.
        AddHandler frmGeom.Disposed, AddressOf Affichage_Donnees
    End Sub

    ''' <summary>
    ''' Redraws the data view: tree, loads table and sketch. New and Open call it, and each input
    ''' form when it is disposed: under Mono the data view gets no Activated when an input form
    ''' closes (the main window is not activated again, and its tree does not take the focus on a
    ''' click).
    ''' </summary>
    Private Sub Affichage_Donnees()
        ' Always uses the frmDon created at load. The data tree and the loads table are refilled
        ' before the picture box is repainted.
        Dim ze As frmDonnees = frmDon
        ze.Affichage_Données()
        ze.Affichage_Charges()
        ' Refresh invalidates Pb1 and repaints it at once, so the sketch matches the data just
        ' reloaded.
        ze.Pb1.Refresh()
    End Sub

    ''' <summary>
    ''' Closes the drawings left open by New, Open, Géométrie, Ferraillage and Modélisation: they
    ''' would repaint from the bar lists of the last calculation, which no longer fit the data.
    ''' Résultats stays disabled and printing off until the next calculation.
    ''' </summary>
    Private Sub Fermeture_Dessins()
        ' MdiChildren returns an array built at the time of the call, so closing children inside
        ' the loop does not disturb the enumeration. Only frmDessin windows are closed; the data
        ' form and any input form stay open.
        For Each fd As Form In Me.MdiChildren
            If TypeOf fd Is frmDessin Then fd.Close()
        Next
        ' The print gate, Résultats and the print buttons are reset together with the drawings, so
        ' nothing can print or show results from a closed calculation.
        Affichage_Impression = 0
        mnuRésultats.Enabled = False
        PrintToolStripButton.Visible = False
        PrintPreviewToolStripButton.Visible = False
    End Sub

    ''' <summary>
    ''' Unlike Géométrie, Ferraillage and Modélisation, the loads form leaves drawings open. The
    ''' form is recreated on each click, and its disposal redraws the data view.
    ''' </summary>
    Private Sub mnuCharge_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuCharge.Click
        Try
            frmCharge.Close()
            frmCharge.Show()
            AddHandler frmCharge.Disposed, AddressOf Affichage_Donnees
        Catch ex As Exception
            ' Any exception while building or showing the form gets the same missing-definitions
            ' message; the exception text itself is not shown.
            MessageBox.Show("Affichage formulaire Charge impossible!" + System.Environment.NewLine + _
                            "Définitions manquantes.", "Affichage formulaire Charges", MessageBoxButtons.OK, MessageBoxIcon.Warning)
        End Try

    End Sub
    ''' <summary>
    ''' Same pattern as the loads form: drawings stay open, a fresh instance is shown, and closing
    ''' it redraws the data view.
    ''' </summary>
    Private Sub MateriauxToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuMateriaux.Click
        Try
            frmMateriaux.Close()
            frmMateriaux.Show()
            AddHandler frmMateriaux.Disposed, AddressOf Affichage_Donnees
        Catch ex As Exception
            MessageBox.Show("Affichage formulaire Matériaux impossible!" + System.Environment.NewLine + _
                            "Définitions manquantes.", "Affichage formulaire Matériaux", MessageBoxButtons.OK, MessageBoxIcon.Warning)
        End Try


    End Sub
    ''' <summary>
    ''' Closes drawings, then shows a fresh reinforcement form. No Disposed handler is attached
    ''' here, so closing this form does not redraw the data view.
    ''' </summary>
    Private Sub FerraillageToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuFerraillage.Click
        Fermeture_Dessins()
        Try
            frmFerraillage.Close()
            frmFerraillage.Show()
        Catch ex As Exception
            MessageBox.Show("Affichage formulaire Ferraillage impossible!" + System.Environment.NewLine + _
                            "Définitions manquantes.", "Affichage formulaire Ferraillage", MessageBoxButtons.OK, MessageBoxIcon.Warning)
        End Try

    End Sub
    ''' <summary>
    ''' Closes drawings, then shows a fresh modelling form. Its disposal redraws the data view like
    ''' the geometry, loads and materials forms.
    ''' </summary>
    Private Sub EnvironnementToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuModelisation.Click
        Fermeture_Dessins()
        Try
            frmEnvironnement.Close()
            frmEnvironnement.Show()
            AddHandler frmEnvironnement.Disposed, AddressOf Affichage_Donnees
        Catch ex As Exception
            MessageBox.Show("Affichage formulaire Environnement impossible!" + System.Environment.NewLine + _
                            "Définitions manquantes.", "Affichage formulaire Environnement", MessageBoxButtons.OK, MessageBoxIcon.Warning)
        End Try


    End Sub
#End Region
#Region "Calcul_resultat"
    ''' <summary>
    ''' Runs a calculation. The data are checked first, then the hypotheses and then the engine's
    ''' results are written into one RTF writer over a StringWriter, and the text is saved to a
    ''' time-stamped file in Aff.msgResult. A new drawing opens at the end. Printing and Résultats
    ''' are switched on only after the engine returns Verif True.
    ''' </summary>
    Private Sub CalculToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuCalcul.Click
        Dim Verif As Boolean = True
        Dim nomNote_de_calcul As String
        Dim sw As New System.IO.StringWriter
        ' Everything written to rw, hypotheses and results alike, ends up in sw. The base font is
        ' a 12-point regular generic serif.
        Dim rw As New To_Rtf.RtfAnsiTextWriter(sw, New Font(FontFamily.GenericSerif, 12, FontStyle.Regular))
        Dim RtfString As String
        Dim cas As Integer = 1 'dernier chapitre écrit par Ecriture_Hypothese_Note_de_calcul
        Try
            ' Printing and results are locked before the check, so a refused check or a stopped
            ' engine leaves them locked.
            Affichage_Impression = 0
            mnuRésultats.Enabled = False
            PrintToolStripButton.Visible = False
            PrintPreviewToolStripButton.Visible = False

            '-----------------------------------
            'Vérification de la cohérence des données
            '-----------------------------------
            Coherence_donnees(Verif)
            ' Coherence_donnees sets Verif to False both on blocking errors and when the user
            ' declines to go on despite warnings, so either case ends here.
            If Verif = False Then
                Exit Sub 'Retour modification des paramètres (coherence_donnees) ou Accord sur les avertissements (coherence_donnees avec Verif=true)
            End If

            '----------------------------------------------
            'Ecriture du contexte du calcul dans la note de calcul
            '---------------------------------------------
            Aff.msg_Avertiss.Clear()
            ' The warnings list was emptied just above, so the count checked after saving holds
            ' only this run's warnings. The hypotheses go into rw first, and the engine appends to
            ' the same writer.
            Ecriture_Hypothese_Note_de_calcul(rw)
            '-----------------------------------
            'Note de calcul+Ferraillage+Modélisation
            '-----------------------------------
            Calcul_Semelle_Pieux_EC2.Calcul_Semelle_Sur_Pieux_Suivant_EC2(cas, Verif, rw)
            ' A False Verif from the engine stops everything: no note file is written and no
            ' drawing opens. The gate and buttons are locked again.
            If Verif = False Then
                Affichage_Impression = 0
                mnuRésultats.Enabled = False
                PrintToolStripButton.Visible = False
                PrintPreviewToolStripButton.Visible = False

                MessageBox.Show("Calcul arrêté", "Moteur de calcul", MessageBoxButtons.OK, MessageBoxIcon.Information)
                Exit Sub 'bug fin de calcul dans modélisation
            End If
            ' From here printing and the Résultats menu are live, before the note is written. A
            ' failure while saving lands in the Catch with them still enabled.
            Affichage_Impression = 1
            mnuRésultats.Enabled = True
            PrintToolStripButton.Visible = True
            PrintPreviewToolStripButton.Visible = True
            '----------------------------------
            'Edition de la note de calcul
            '----------------------------------
            nomNote_de_calcul = "Semelle_Pieux_" + Mise_en_Forme_date(CStr(Date.Now)) + ".rtf"
            ' The note goes into the project's results folder under a name stamped by
            ' Mise_en_Forme_date with the current time. Its full path is kept in
            ' Fichier_NotedeCalcul for the note menu.
            Fichier_NotedeCalcul = Aff.msgResult + "\" & nomNote_de_calcul

            ' Generate is called before sw is read, and the whole string is then written in one
            ' call.
            rw.Generate()
            RtfString = sw.ToString()
            ' WriteAllText creates the file or overwrites one with the same name. It throws if the
            ' results folder does not exist, which ends in the Catch.
            System.IO.File.WriteAllText(Fichier_NotedeCalcul, RtfString)

            ' The closing message depends only on whether the engine added warnings to
            ' Aff.msg_Avertiss during this run.
            If Aff.msg_Avertiss.Count = 0 Then
                MessageBox.Show("Calcul terminé !", "Semelle sur pieux EC2", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Else
                MessageBox.Show("Calcul terminé !" + System.Environment.NewLine + _
                                "Attention: voir les avertissements.", "Semelle sur pieux EC2", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            End If
            '-----------------------------------
            'Afficher le dessin (option)
            '-----------------------------------
            Dim Nouveau_frmDessin As frmDessin = New frmDessin
            ' Each successful calculation opens a new maximised drawing as an MDI child. Earlier
            ' drawings are closed only by Fermeture_Dessins, for instance on the next New, Open or
            ' Géométrie.
            Nouveau_frmDessin.MdiParent = Me
            Nouveau_frmDessin.WindowState = Windows.Forms.FormWindowState.Maximized
            Nouveau_frmDessin.Show()
        Catch ex As Exception
            MessageBox.Show("Erreur lors de l'édition de la note de calcul " + System.Environment.NewLine + _
                            ex.Message + System.Environment.NewLine + _
                            ex.StackTrace, Me.Text, MessageBoxButtons.OK, _
                            MessageBoxIcon.Error, MessageBoxDefaultButton.Button1)
        End Try

    End Sub

    ''' <summary>
    ''' Opens another maximised drawing on each click and sets the print gate to 1. The print
    ''' buttons' visibility is left as it is.
    ''' </summary>
    Private Sub DessinDuFerraillageToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DessinDuFerraillageToolStripMenuItem.Click
        Try
            Dim Nouveau_frmDessin As frmDessin = New frmDessin
            Affichage_Impression = 1
            Nouveau_frmDessin.MdiParent = Me
            Nouveau_frmDessin.WindowState = Windows.Forms.FormWindowState.Maximized
            Nouveau_frmDessin.Show()
        Catch ex As Exception
            MessageBox.Show("Erreur lors de l'affichage du dessin de coffrage ferraillage " + System.Environment.NewLine + _
                            ex.Message + ex.StackTrace, "Appel au module Dessin", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try

    End Sub

    ''' <summary>
    ''' Opens the last note in the editor chosen by Aff.Editeur, and any other value does nothing.
    ''' For the built-in editor the path goes to frmEdit. For WordPad or Word, a registry key under
    ''' the classes root is only checked for presence and then closed; Process.Start then receives
    ''' the note path itself.
    ''' </summary>
    Private Sub NoteDeCalculToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NoteDeCalculToolStripMenuItem.Click
        Try
            Select Case Aff.Editeur
                Case Module1.TypeEditeur.EDITEURSA
                    Dim sa As New Editeur.frmEdit
                    sa.Affichage_frmEdit(Fichier_NotedeCalcul)
                Case Module1.TypeEditeur.WORPAD
                    Dim supportedapp As Microsoft.Win32.RegistryKey = My.Computer.Registry.ClassesRoot.OpenSubKey("wordpad.exe")
                    If supportedapp Is Nothing Then
                        MessageBox.Show("WordPad inaccessible!" + System.Environment.NewLine + _
                                        "Impossible d'afficher la note de calcul", Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                        Exit Sub
                    Else
                        supportedapp.Close()
                        Dim AppPath As String = My.Application.Info.DirectoryPath
                        Dim pstart As New ProcessStartInfo("wordpad.exe")
                        pstart.WindowStyle = ProcessWindowStyle.Normal
                        pstart.Arguments = Fichier_NotedeCalcul
                        ' Given a file path alone, Process.Start opens the file with the program
                        ' that the shell associates with its extension.
                        System.Diagnostics.Process.Start(pstart.Arguments)
                    End If
                Case Module1.TypeEditeur.WORD
                    ' Same presence check as for WordPad, on the Word automation key. A missing
                    ' key shows a message and returns without opening anything.
                    Dim supportedapp As Microsoft.Win32.RegistryKey = My.Computer.Registry.ClassesRoot.OpenSubKey("word.application")
                    If supportedapp Is Nothing Then
                        MessageBox.Show("Word inaccessible!" + System.Environment.NewLine + _
                                        "Impossible d'afficher la note de calcul", Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                        Exit Sub
                    Else
                        supportedapp.Close()
                        Dim AppPath As String = My.Application.Info.DirectoryPath
                        Dim pstart As New ProcessStartInfo("word.exe")
                        pstart.WindowStyle = ProcessWindowStyle.Normal
                        pstart.Arguments = Fichier_NotedeCalcul
                        System.Diagnostics.Process.Start(pstart.Arguments)
                    End If
            End Select


        Catch ex As Exception
            ' Failures in the editor call or the process start are shown with their stack trace,
            ' and the method returns normally.
            Dim message As String = "Impossible d'afficher la note de calcul" + System.Environment.NewLine + _
                                    "Exception: " + ex.Message + ex.StackTrace

            MessageBox.Show(message, Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        End Try

    End Sub

    ''' <summary>
    ''' Builds a quantities document. It writes a centred title chosen by footing type, then a
    ''' header with date, author, site and program version, and Metre_Semelle appends the body. The
    ''' text is saved in Aff.msgResult under a time-stamped name and opened in the configured
    ''' editor, like the note.
    ''' </summary>
    Private Sub MétréToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MétréToolStripMenuItem.Click
        Dim Fichier_Metre As String = String.Empty
        Dim Metre As String = String.Empty
        Dim Msg As String = String.Empty

        Try

            Dim sw As New System.IO.StringWriter
            ' The whole quantities document uses a 9-point regular generic serif as its base font.
            Dim rw As New To_Rtf.RtfAnsiTextWriter(sw, New Font(FontFamily.GenericSerif, 9, FontStyle.Regular))

            '---------------------------------
            'Création du document RTF
            '---------------------------------
            rw.WriteStartGroup()
            rw.NewParagraph(To_Rtf.RtfAnsiTextWriter.Align.centre)
            rw.Bold = True
            rw.FontSize = 18
            rw.Underline = True
            ' Only footing types 1 and 2 have a title; any other type leaves the title paragraph
            ' empty and carries on.
            Select Case Semel.type
                Case 1
                    rw.WriteString("Métré d'une semelle en béton armé sur un pieu")
                Case 2
                    rw.WriteString("Métré d'une semelle en béton armé sur deux pieux")
            End Select

            ' Bold, size and underline are reset right after the title, so only the title is
            ' 18-point, bold and underlined.
            rw.NewLine()
            rw.Bold = False
            rw.FontSize = 9
            rw.Underline = False
            rw.NewParagraph(To_Rtf.RtfAnsiTextWriter.Align.gauche)
            rw.WriteString("Métré du : ")
            Msg = Mise_en_Forme_date(CStr(Date.Now))
            rw.WriteString(Msg)
            rw.NewLine()
            rw.WriteString("Rédacteur : " + Aff.Redacteur)
            rw.NewLine()
            rw.WriteString("Chantier : " + Aff.Chantier)
            rw.NewLine()
            ' The version is the running assembly's version, and the year range ends at the
            ' current year.
            rw.WriteString("Logiciel : Semelle BA sur pieux EC2 -  version " + My.Application.Info.Version.ToString + _
                            "   2004 - " + Date.Now.Year.ToString())
            rw.NewLine()
            ' The header group is closed before Metre_Semelle writes the body into the same
            ' writer.
            rw.WriteEndGroup()


            Metre_Semelle(rw)

            '-------------------------
            '  Enregistrement du fichier
            '------------------------
            Fichier_Metre = "Semelle_Pieux__Metre_" + Mise_en_Forme_date(CStr(Date.Now)) + ".rtf"
            ' The file name is built from the current time formatted by Mise_en_Forme_date, so a
            ' new file is written whenever that stamp differs.
            Metre = Aff.msgResult + "\" & Fichier_Metre
            rw.Generate()
            Dim RtfString As String = sw.ToString()
            System.IO.File.WriteAllText(Metre, RtfString)

            ' Same editor choice and registry presence checks as the note menu, applied to the
            ' quantities file. An unmatched editor value writes the file but opens nothing.
            Select Case Aff.Editeur
                Case Module1.TypeEditeur.EDITEURSA
                    'appel du module editeur
                    Dim sa As New Editeur.frmEdit
                    sa.Affichage_frmEdit(Metre)
                Case Module1.TypeEditeur.WORPAD
                    Dim supportedapp As Microsoft.Win32.RegistryKey = My.Computer.Registry.ClassesRoot.OpenSubKey("wordpad.exe")
                    If supportedapp Is Nothing Then
                        MessageBox.Show("WordPad inaccessible!" + System.Environment.NewLine + _
                                        "Impossible d'afficher le métré", Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                        Exit Sub
                    Else
                        supportedapp.Close()
                        'Lancement Wordpad
                        Dim AppPath As String = My.Application.Info.DirectoryPath
                        Dim pstart As New ProcessStartInfo("wordpad.exe")
                        pstart.WindowStyle = ProcessWindowStyle.Normal
                        pstart.Arguments = Metre
                        System.Diagnostics.Process.Start(pstart.Arguments)
                    End If
                Case Module1.TypeEditeur.WORD
                    Dim supportedapp As Microsoft.Win32.RegistryKey = My.Computer.Registry.ClassesRoot.OpenSubKey("word.application")
                    If supportedapp Is Nothing Then
                        MessageBox.Show("Word inaccessible!" + System.Environment.NewLine + _
                                        "Impossible d'afficher le métré", Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                        Exit Sub
                    Else
                        supportedapp.Close()
                        'Lancement Word
                        Dim AppPath As String = My.Application.Info.DirectoryPath
                        Dim pstart As New ProcessStartInfo("word.exe")
                        pstart.WindowStyle = ProcessWindowStyle.Normal
                        pstart.Arguments = Metre
                        System.Diagnostics.Process.Start(pstart.Arguments)
                    End If
            End Select

        Catch ex As Exception
            ' Any failure while building, saving or opening the document ends here with a message.
            Msg = "Impossible d'afficher le métré" + System.Environment.NewLine + _
                   "Exception: " + ex.Message + ex.StackTrace
            MessageBox.Show(Msg, Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        End Try
    End Sub
#End Region
#Region "Outils et configuration"
    ''' <summary>
    ''' Starts the system calculator. A failed start is reported, and the rest of the program is not
    ''' affected.
    ''' </summary>
    Private Sub CalculatriceToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MnuCalculatrice.Click, CalculatriceToolStripButton.Click
        Try
            Dim pstart As New ProcessStartInfo("calc.exe")
            System.Diagnostics.Process.Start(pstart)
            ' The window style is set after the process has started, so it does not affect this
            ' start.
            pstart.WindowStyle = ProcessWindowStyle.Normal
        Catch ex As Exception
            Dim Msg As String = "Erreur lors du chargement de la calculatrice Windows" + System.Environment.NewLine + _
                                "Exception: " + ex.Message + ex.StackTrace
            MessageBox.Show(Msg, Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        End Try

    End Sub

    ''' <summary>
    ''' A new reinforcement-section form is created and shown modeless on each click, with no MDI
    ''' parent. Several can be open at once.
    ''' </summary>
    Private Sub MnuCombinaisonBarresHA_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MnuCombinaisonBarresHA.Click
        Try
            Dim nouvformbarres As New Section_Acier.frmSectionAcier
            nouvformbarres.Show()
        Catch ex As Exception
            Dim Msg As String = "Impossible d'afficher la calculette de section d'armatures!" + System.Environment.NewLine + _
                                "Exception: " + ex.Message + ex.StackTrace
            MessageBox.Show(Msg, Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        End Try

    End Sub


    ''' <summary>
    ''' Visibility copies the menu item's Checked state as it stands after the click.
    ''' </summary>
    Private Sub MnuBarreOutils_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MnuBarreOutils.Click
        'Affichage ou non de la ToolStrip
        ToolStrip.Visible = MnuBarreOutils.Checked
    End Sub

    Private Sub MnuBarreEtat_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MnuBarreEtat.Click
        StatusStrip.Visible = MnuBarreEtat.Checked
    End Sub

    ''' <summary>
    ''' Close then Show gives a fresh configuration form through its default instance. It is shown
    ''' modeless with no MDI parent.
    ''' </summary>
    Private Sub MnuConfiguration_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuConfiguration.Click
        Try
            'Permet de configurer la géométrie par défaut + matériaux par défaut + chemin d'accès par défaut + Editeur de la note de calcul par défaut
            frmConfig.Close()
            frmConfig.Show()
        Catch ex As Exception
            MessageBox.Show("Affichage formulaire Configuration impossible!" + System.Environment.NewLine + _
                            "Erreur:" + System.Environment.NewLine + ex.ToString, "Affichage formulaire Configuration", MessageBoxButtons.OK, MessageBoxIcon.Warning)
        End Try
    End Sub

#End Region

#Region "?"
    ''' <summary>
    ''' Opens the user manual. The registry only confirms that a PDF reader class is present; the
    ''' manual path is then given to Process.Start, so the shell opens the PDF with its associated
    ''' reader.
    ''' </summary>
    Private Sub IndexToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles IndexToolStripMenuItem.Click, _
        HelpToolStripButton.Click
        Try
            Dim supportedapp As Microsoft.Win32.RegistryKey = My.Computer.Registry.ClassesRoot.OpenSubKey("acroPDF.PDF")
            If supportedapp Is Nothing Then
                MessageBox.Show("Impossible d'accèder à Acrobat Reader!" + System.Environment.NewLine + _
                                "Lecture manuel d'utilisation abandonné.", Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                Exit Sub
            Else
                supportedapp.Close()
                Dim AppPath As String = My.Application.Info.DirectoryPath
                'Appel du fichier pdf dans Acrobat Reader
                Dim pstart As New ProcessStartInfo("AcroRd32.exe")
                pstart.WindowStyle = ProcessWindowStyle.Normal
                ' The manual is looked for in the executable's folder, not in the current
                ' directory used for the Data, Aide and ini paths.
                pstart.Arguments = AppPath + "\Semelle_Pieux_Notice.pdf"
                System.Diagnostics.Process.Start(pstart.Arguments)
            End If
        Catch ex As Exception
            Dim msg As String = String.Empty
            msg = "Impossible d'afficher le manuel d'utilisation" + System.Environment.NewLine + _
                  "Exception: " + ex.Message

            MessageBox.Show(msg, Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        End Try
    End Sub


    ''' <summary>
    ''' Shows a fresh About form, centred and at a fixed 453 by 450 size. It stays modeless, so the
    ''' main window remains usable.
    ''' </summary>
    Private Sub AboutToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AboutToolStripMenuItem.Click
        Try
            'Version logicielle
            frmSplash.Close()
            frmSplash.Width = 453
            frmSplash.Height = 450
            frmSplash.StartPosition = FormStartPosition.CenterScreen
            frmSplash.Show()
        Catch ex As Exception
            MessageBox.Show("Affichage Version logicielle impossible!" + System.Environment.NewLine + _
                            "Erreur:" + System.Environment.NewLine + ex.ToString, "Affichage version logicielle", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            ' If the first attempt fails, the form is shown again at the same size, with its
            ' version label replaced by the unknown-version text.
            frmSplash.Width = 453
            frmSplash.Height = 450
            frmSplash.StartPosition = FormStartPosition.CenterScreen
            frmSplash.LblVersion.Text = "Version non identifiable"
            frmSplash.Show()

        End Try
    End Sub

#End Region

    ''' <summary>
    ''' Checks the data before a calculation. Problems are gathered in messg and counted in nbv:
    ''' blocking ones also set Verif False, while warnings only raise nbv. At the end, blocking
    ''' problems are shown as an error; warnings alone ask whether to continue, and No sets Verif
    ''' False. Verif is never set to True here, so the caller must set it first. Some checks ask at
    ''' once and can stop immediately or change Semel.Cadre_Modele.
    ''' </summary>
    Private Sub Coherence_donnees(ByRef Verif As Boolean)
        Dim messg As String = "Vérification de la cohérence des données:" + System.Environment.NewLine
        Dim nbv As Integer = 0
        With Semel
            ' Either plan dimension below 0.3, or a column or pile not defined, stops at once with
            ' its own message, and no other check runs. For example, bx = 0.25 fails even when by
            ' = 2.0.
            If .bx < 0.3 Or .by < 0.3 Or Poto.Defini = False Or Pieu.Defini = False Then
                messg = "Aucune géométrie n'a été renseignée. Pas de calcul possible"
                MessageBox.Show(messg, Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
                Verif = False
                Exit Sub
            End If

            'Vérification de la cohérence des données pour semelle
            Select Case .type
                Case 1
                    '----------------------------------------------------------------------
                    'Semelle sur un pieu ferraillage par barres , calcul sous flexion
                    '----------------------------------------------------------------------
                    'Rien

                Case 2
                    '----------------------------------------------------------------------
                    'Semelle sur deux pieux ferraillage par barres , calcul sous flexion
                    '----------------------------------------------------------------------

                    Select Case .Methode_de_Calcul
                        Case 1
                            'Méthode inconnue: Pas de message

                        Case 2
                            'si la méthode des Recommandations Professionnelles est applicable
                            'vérification de la hauteur de la semelle: calcul à partir de l'entraxe des pieux, de la section du poteau
                            Dim d As Double = .h - .enrInf - 0.01
                            Dim dm As Double
                            ' The depth d must reach half the pile spacing less a quarter of the
                            ' column width. Example: pieuLx = 1.80, px = 0.40 and enrInf = 0.05
                            ' give 0.90 - 0.10 = 0.80, so dm = 0.80 + 0.05 + 0.01 = 0.86. This
                            ' check is a warning: it counts in nbv and leaves Verif unchanged.
                            If d < Pieu.pieuLx / 2 - Poto.px / 4 Then
                                dm = Pieu.pieuLx / 2 - Poto.px / 4 + .enrInf + 0.01
                                messg = messg + "La hauteur de la semelle n'est pas compatible avec la méthode des Recommandations Professionnelles." + System.Environment.NewLine + _
                                        "La hauteur de la semelle renseignée est de " + (.h * 100).ToString("#0.00") + " cm, elle devrait être au minimum de " + (dm * 100).ToString("#0.00") + " cm." + System.Environment.NewLine
                                nbv = nbv + 1
                            End If
                        ' Strut-and-tie needs a slenderness above 1, taking 0.9·h as the lever
                        ' arm. For example, pieuLx = 1.80 and h = 1.00 give 1.80 / 0.90 = 2.00,
                        ' which passes. With h = 2.00 the ratio is 1.80 / 1.80 = 1.00, which
                        ' blocks because the test is <= 1.
                        Case 3
                            'Vérification de la condition de rigidité (géométrique)
                            'élancement minimum = 1.0 - Il faut que la condition soit vérifiée pour calculer un Tirant
                            Dim elancement As Double = Pieu.pieuLx / (0.9 * .h)
                            'Vérification de la semelle pour la méthode du tirant
                            If elancement <= 1.0 Then
                                messg = messg + "Semelle classée comme flexible." + System.Environment.NewLine + _
                                        "Pour l'utilisation de la méthode BT de l'Eurocode, la semelle doit être considérée comme rigide voire semi-flexible, c'est à dire avec un élancement (distance entraxe pieux)/(bras de levier de la semelle) supérieur à 1. " + _
                                        "Or, ce dernier est égal à" & Pieu.pieuLx.ToString("#0.00") & " / " & (0.9 * .h).ToString("#0.00") & " = " & (Pieu.pieuLx / (0.9 * .h)).ToString("#0.00") & " < 1 " + System.Environment.NewLine
                                Verif = False
                                nbv = nbv + 1
                            End If

                        ' Bending needs a slenderness of at most 4. For example, pieuLx = 3.00 and
                        ' h = 0.60 give 3.00 / 0.54 = 5.56, which blocks. For a Double, h = 0
                        ' gives an infinite ratio, which also blocks here.
                        Case 4
                            'Vérification de la condition de rigidité (géométrique)
                            'élancement maximum = 4.0 - Il faut que la condition soit vérifiée pour calculer le Moment de la semelle
                            Dim elancement As Double = Pieu.pieuLx / (0.9 * .h)
                            'Vérification de la semelle pour le calcul de la flexion

                            If elancement > 4 Then
                                messg = messg + "Semelle classée comme rigide." + System.Environment.NewLine + _
                                    "Pour l'utilisation de la méthode Flexion de l'Eurocode, la semelle doit être considérée comme flexible voire semi-flexible, c'est à dire avec un élancement (distance entraxe pieux)/(bras de levier de la semelle) inférieur à 4. " + _
                                    "Or, ce dernier est égal à" & Pieu.pieuLx.ToString("#0.00") & " / " & (0.9 * .h).ToString("#0.00") & " = " & (Pieu.pieuLx / (0.9 * .h)).ToString("#0.00") & " > 4 " + System.Environment.NewLine
                                Verif = False
                                nbv = nbv + 1
                            End If
                    End Select

            End Select

            '-------------------------------------
            'Analyse des combinaisons en ELU ou ELS
            '-------------------------------------
            Aff.Combinaison_ELU_ELS()
            ' Combinaison_ELU_ELS runs first and Aff.ELU and Aff.ELScar are read right after it. A
            ' zero ELU count blocks the calculation; a zero characteristic SLS count only warns.
            If Aff.ELU = 0 Then
                messg = messg + "Aucune valeur de combinaison ELU n'a été renseignée dans le formulaire Charge." + System.Environment.NewLine
                Verif = False
                nbv = nbv + 1
            End If
            If Aff.ELScar = 0 Then
                messg = messg + "Aucune valeur de combinaison ELS Caractéristique n'a été renseignée dans le formulaire Charge. La valeur de contrainte caractéritique sur le pieu ne pourra être renseingée." + System.Environment.NewLine
                nbv = nbv + 1
            End If

            '--------------------------------------------------------
            ' Vérifcation des charges par rapport à la flexion
            '-------------------------------------------------------
            Poto.Verif_Flexion()
            ' Verif_Flexion runs before FlexionX is read. For a type 1 footing, FlexionX = 2 asks
            ' at once whether to go on. Cancel stops the check immediately, so no later checks run
            ' and nothing is collected in messg is shown.
            Select Case .type
                Case 1
                    '----------------------------------------------------------------------
                    'Semelle sur un pieu ferraillage par barres , calcul sous flexion
                    '----------------------------------------------------------------------
                    If Poto.FlexionX = 2 Then
                        'flexion à vérifier pour le pieu pour toutes les méthodes
                        Dim messg1 As String = String.Empty
                        messg1 = "Sous les efforts appliquées, la semelle de fondation sollicite le pieu en flexion. Le logiciel ne dimensionne pas les armatures de la semelle par rapport à cette hypothèse et n'a pas été conçu pour traiter  ce cas de figure. Les résultats seront aberrants." + System.Environment.NewLine + _
                                 "Voulez-vous :" + System.Environment.NewLine + _
                                 "  * Continuer....: réponse = Oui" + System.Environment.NewLine + _
                                 "  * Abandonner...: réponse = Annuler"
                        ' The dialog result is converted to Integer and compared with
                        ' DialogResult.Cancel. Every other answer counts as going on.
                        Dim ret As Integer = CInt(MessageBox.Show(messg1, "Formulaire général: Module Coherence_donnees", _
                                                                      MessageBoxButtons.OKCancel, MessageBoxIcon.Question))

                        Select Case ret
                            Case Windows.Forms.DialogResult.Cancel
                                Verif = False
                                Exit Sub
                            Case Else
                                messg1 = String.Empty
                        End Select
                    End If
                ' Types 2 and 3 share this check. With FlexionX = 2, the pile tension is worked
                ' out, and only a True Traction asks whether to go on.
                Case 2, 3
                    '----------------------------------------------------------------------
                    'Semelle sur deux pieux ferraillage par barres , calcul sous flexion
                    '----------------------------------------------------------------------
                    If Poto.FlexionX = 2 Then
                        'flexion à vérifier pour le pieu pour toutes les méthodes:déterminer l'état du pieu (effort normal, SSD ( avec un calcul du Lcr au préalable selon l'EC3-1-1-5.4.1.1(4))
                        .Verification_traction_Pieu()
                        ' Traction is read right after Verification_traction_Pieu; Cancel stops
                        ' the check immediately, as for type 1.
                        If .Traction = True Then
                            'tirant à vérifier pour le pieu pour toutes les méthodes
                            Dim messg1 As String = String.Empty
                            messg1 = "Sous les efforts appliquées, la semelle de fondation sollicite un pieu en traction. Le logiciel ne dimensionne pas les armatures par rapport à cette hypothèse et n'a pas été conçu pour traiter  ce cas de figure. Les résultats seront aberrants." + System.Environment.NewLine + _
                                     "Voulez-vous :" + System.Environment.NewLine + _
                                     "  * Continuer....: réponse = Oui" + System.Environment.NewLine + _
                                     "  * Abandonner...: réponse = Annuler"
                            Dim ret As Integer = CInt(MessageBox.Show(messg1, "Formulaire général: Module Coherence_donnees", _
                                                                          MessageBoxButtons.OKCancel, MessageBoxIcon.Question))

                            Select Case ret
                                Case Windows.Forms.DialogResult.Cancel
                                    Verif = False
                                    Exit Sub
                                Case Else
                                    messg1 = String.Empty
                            End Select
                        End If
                    End If
            End Select


            '----------------------------------------------------------------------
            'Semelle sur un pieu ferraillage par treillis soudés , calcul sous flexion
            '----------------------------------------------------------------------
            '*****Semelle sur un pieu non soumise à traction et calculée au poinçonnement  =====>pas de ferraillage par Treillis soudé
            '*****Semelle sous deux pieux soumise à un effor normal avec calcul des armatures par la méthode Recommandations Professionnelles=====> pas de ferraillage par Treillis soudé
            Select Case .type
                ' A type 1 footing with Type_Acier = 1 blocks; the message asks for another steel
                ' type.
                Case 1
                    If .Type_Acier = 1 Then
                        messg = messg + "Une semelle sur un pieu calculée ne peut être ferraillée en treillis soudé. Veuillez modifier le type d'acier retenu." + System.Environment.NewLine
                        Verif = False
                        nbv = nbv + 1
                    End If
                Case 2
                    Select Case .Methode_de_Calcul
                        Case 1
                            'Méthode inconnue: Pas de message

                        Case 2
                            'vérification de la hauteur de la semelle: calcul à partir de l'entraxe des pieux, de la section du poteau
                            Dim d As Double = .h - .enrInf - 0.01
                            Dim dm As Double

                            If d < Pieu.pieuLx / 2 - Poto.px / 4 Then
                                dm = Pieu.pieuLx / 2 - Poto.px / 4 + .enrInf + 0.01
                                messg = messg + "La hauteur de la semelle n'est pas compatible avec la méthode des Recommandations Professionnelles." + System.Environment.NewLine + _
                                "La hauteur de la semelle renseignée est de " + (.h * 100).ToString("#0.00") + " cm, elle devrait être au minimum de " + (dm * 100).ToString("#0.00") + " cm." + System.Environment.NewLine
                            End If
                            ' For method 2, pins or stirrups each get a Yes/No question. No
                            ' switches Cadre_Modele to 3, which changes the data before the
                            ' calculation; Yes keeps the current model.
                            Select Case .Cadre_Modele
                                Case 1 'Epingles
                                    Dim messg2 As String = String.Empty
                                    messg2 = "Les épingles ne sont pas nécessaires pour une semelle sur 2 pieux soumise uniquement à un effort normal (application de la méthode des Recommandations Professionnelles)." + System.Environment.NewLine + _
                                             "Voulez-vous :" + System.Environment.NewLine + _
                                             "  * ferrailler la semelle avec des épingles............: réponse = OUI" + System.Environment.NewLine + _
                                             "  * ferrailler la semelle uniquement avec des cadres...: réponse = NON"
                                    Dim ret As Integer = CInt(MessageBox.Show(messg2, "Formulaire général: Module Coherence_donnees", _
                                                                          MessageBoxButtons.YesNo, MessageBoxIcon.Question))

                                    If ret = Windows.Forms.DialogResult.No Then
                                        .Cadre_Modele = 3
                                    End If
                                    messg2 = String.Empty
                                Case 2 'Etriers
                                    Dim messg1 As String = String.Empty
                                    messg1 = "Les étriers ne sont pas nécessaires pour une semelle sur 2 pieux soumise uniquement à un effort normal (application de la méthode des Recommandations Professionnelles)." + System.Environment.NewLine + _
                                             "Voulez-vous :" + System.Environment.NewLine + _
                                             "  * ferrailler la semelle avec des étriers.............: réponse = OUI" + System.Environment.NewLine + _
                                             "  * ferrailler la semelle uniquement avec des cadres...: réponse = NON"
                                    Dim ret As Integer = CInt(MessageBox.Show(messg1, "Formulaire général: Module Coherence_donnees", _
                                                                          MessageBoxButtons.YesNo, MessageBoxIcon.Question))

                                    If ret = Windows.Forms.DialogResult.No Then
                                        .Cadre_Modele = 3
                                    End If
                                    messg1 = String.Empty
                            End Select
                    End Select

                    'correction de la valeur par défaut affichée dans le formulaire des armatures: dessin de la semelle, 
                    If .Cadre_Stmin = 0 Then
                        ' A zero minimum spacing is filled from the configured stminConf. For
                        ' example, Cadre_Stmin = 0 and stminConf = 0.10 give 0.10. It blocks only
                        ' when both are zero.
                        If .stminConf = 0 Then
                            messg = messg + "La valeur minimale d'espacement entre cadres n'a pas été renseignée." + System.Environment.NewLine
                            Verif = False
                            nbv = nbv + 1
                        Else
                            .Cadre_Stmin = .stminConf
                        End If
                    End If
                    ' The maximum spacing follows the same rule, using stMaxConf as its fallback.
                    If .Cadre_StMax = 0 Then
                        If .stMaxConf = 0 Then
                            messg = messg + "La valeur maximale d'espacement entre cadres n'a pas été renseignée." + System.Environment.NewLine
                            Verif = False
                            nbv = nbv + 1
                        Else
                            .Cadre_StMax = .stMaxConf
                        End If
                    End If

            End Select

            '---------------------------------------------------------------------------
            'Classe d'exposition: résistance minimale du béton
            '------------------------------------------------------------------------------
            If bet.fck <= 16 Then
                ' An fck at or below 16 always warns, whatever the class. Otherwise the ElseIf
                ' chain stops at the first true flag in the order XC1 (20 MPa), XC2 (25 MPa), the
                ' group that needs 35 MPa, then the one that needs 30 MPa. A footing flagged both
                ' XC1 and XD1 is therefore held to 20 MPa. All of these are warnings only and leave
                ' Verif unchanged.
                messg = messg + "La résistance caractéristique du béton n'est pas adaptée à la classe d'exposition de la semelle." + System.Environment.NewLine + _
                                " Il est quand même procédé au calcul mais un avertissement figurera dans la note de calcul." + System.Environment.NewLine
                nbv = nbv + 1
            ElseIf .XC1 = True Then
                '20 MPa minimum
                If bet.fck < 20 Then
                    messg = messg + "La résistance caractéristique du béton n'est pas adaptée à la classe d'exposition de la semelle. Elle doit être égale ou supérieure à 20 MPa." + System.Environment.NewLine + _
                            " Il est quand même procédé au calcul mais un avertissement figurera dans la note de calcul." + System.Environment.NewLine
                    nbv = nbv + 1
                End If

            ElseIf .XC2 = True Then
                '25 MPa minimum
                If bet.fck < 25 Then
                    messg = messg + "La résistance caractéristique du béton n'est pas adaptée à la classe d'exposition de la semelle. Elle doit être égale ou supérieure à 25 MPa." + System.Environment.NewLine + _
                            " Il est quand même procédé au calcul mais un avertissement figurera dans la note de calcul." + System.Environment.NewLine
                    nbv = nbv + 1

                End If

            ElseIf .XD3 = True Or .XS2 = True Or .XS3 = True Or .XA3 = True Then
                '35 MPa minimum
                If bet.fck < 35 Then
                    messg = messg + "La résistance caractéristique du béton n'est pas adaptée à la classe d'exposition de la semelle. Elle doit être égale ou supérieure à 35 MPa." + System.Environment.NewLine + _
                            "Il est quand même procédé au calcul mais un avertissement figurera dans la note de calcul." + System.Environment.NewLine
                    nbv = nbv + 1
                End If
            ElseIf .XC3 = True Or _
               .XC4 = True Or _
               .XD1 = True Or _
               .XD2 = True Or _
               .XD3 = True Or _
               .XS1 = True Or _
               .XS2 = True Or _
               .XS3 = True Or _
               .XF1 = True Or _
               .XF3 = True Or _
               .XA1 = True Or _
               .XA2 = True Or _
               .XA3 = True Then
                '30 MPa minimum
                If bet.fck < 30 Then
                    messg = messg + "La résistance caractéristique du béton n'est pas adaptée à la classe d'exposition de la semelle. Elle doit être égale ou supérieure à 30 MPa." + System.Environment.NewLine + _
                            " Il est quand même procédé au calcul mais un avertissement figurera dans la note de calcul." + System.Environment.NewLine
                    nbv = nbv + 1

                End If
            End If

            'Méthode:
            Select Case .type
                ' For types 1 and 2, only methods 1 to 3 pass and any other value blocks. Other
                ' footing types are not checked here.
                Case 1
                    If .Methode_de_Calcul < 1 Or .Methode_de_Calcul > 3 Then
                        messg = messg + "Modélisation - Méthode de calcul:" + System.Environment.NewLine + _
                                "La méthode de calcul n'a pas été définie. Revenez au formulaire Modélisation pour la définir." + System.Environment.NewLine
                        nbv = nbv + 1
                        Verif = False
                    End If

                Case 2
                    If .Methode_de_Calcul < 1 Or .Methode_de_Calcul > 3 Then
                        messg = messg + "Modélisation - Méthode de calcul:" + System.Environment.NewLine + _
                                "La méthode de calcul n'a pas été définie. Revenez au formulaire Modélisation pour la définir." + System.Environment.NewLine
                        nbv = nbv + 1
                        Verif = False
                    End If
            End Select
        End With

        ' Nothing is shown when nbv is 0, so a clean check returns with Verif unchanged. With
        ' blocking problems the list is shown once as an error and the calculation stops.
        If nbv >= 1 Then
            If Verif = False Then
                'Avertissement
                messg = messg + System.Environment.NewLine & "Veuillez corriger les données pour continuer le calcul."
                MessageBox.Show(messg, "Vérification cohérence données", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Else
                'Avertissement
                messg = messg + System.Environment.NewLine & "Voulez-vous continuer le calcul malgré les avertissements?."
                ' The default button is the second one, No, so pressing Enter stops the
                ' calculation instead of accepting the warnings.
                Dim result As DialogResult = MessageBox.Show(messg, "Vérification cohérence données", MessageBoxButtons.YesNo, MessageBoxIcon.Exclamation, MessageBoxDefaultButton.Button2)

                If result = Windows.Forms.DialogResult.No Then
                    Verif = False
                End If

            End If
        End If


    End Sub
End Class
