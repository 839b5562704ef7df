Imports System.Data.OleDb, System.IO, System.Net.Mail, CrystalDecisions.CrystalReports.Engine, CrystalDecisions.Shared

''' <summary>
''' Form that lists the print models of the current print function from modeles_imp, loads the
''' chosen Crystal report into the crAper viewer with database logon and an added selection formula,
''' and can export that report to a file and pass it to one of several mail methods.
''' </summary>
Friend Class FrmImprimer
    Inherits System.Windows.Forms.Form
    ''' <summary>
    ''' One report document is reused for every selection: each Load replaces the previous report,
    ''' and the document is closed only when the form closes.
    ''' </summary>
    Dim rptDoc As New ReportDocument()
    ''' <summary>
    ''' Holds the model rows from the last ClickRDB: column 0 is the model name shown in the list,
    ''' column 1 the report file path loaded on selection.
    ''' </summary>
    Dim objetDataSet As New DataSet

    ''' <summary>
    ''' Selection formula added to the report, picked by ClickRDB from the report type (detail or
    ''' list).
    ''' </summary>
    Dim ParamModele As String
    ''' <summary>
    ''' Filled once in Load according to TypeDeBase and applied to every report table by
    ''' SetDBLogonForReport after each report load.
    ''' </summary>
    Dim myConnectionInfo As New ConnectionInfo
    ''' <summary>
    ''' Empty until a model is selected; CmdMessage_Click does nothing while it is empty, and it
    ''' becomes part of the export file name.
    ''' </summary>
    Dim ModeleChoisi As String

    ''' <summary>
    ''' Stays False during initialization so the radio-button handlers do not call ClickRDB before
    ''' Load has captured RepertoireActuel.
    ''' </summary>
    Dim AffichagePossible As Boolean = False
    ''' <summary>
    ''' A single send form lives as long as this form, so the fields typed by the user are kept
    ''' between sends; it is closed in FormClosing.
    ''' </summary>
    Dim vLocFrmEnvoi As New frm_EnvoiMail
    ''' <summary>
    ''' Working directory captured at load; it is restored before each query, each report load and
    ''' at closing, and it is the folder for exported files.
    ''' </summary>
    Dim RepertoireActuel As String
    ''' <summary>
    ''' Paths of exported files kept on disk: slots 0 to iCompteNbFichiers-1 are waiting for
    ''' deletion at closing, and slot iCompteNbFichiers holds the file being sent. 21 slots to start
    ''' with, grown one at a time by CmdMessage_Click.
    ''' </summary>
    Dim NomDufichier(20) As String
    Dim iCompteNbFichiers As Short

    ''' <summary>
    ''' Gives every table of rptDoc the shared connection settings; it must run after rptDoc.Load
    ''' and before the report reaches the viewer. Any exception shows message 12 with the report
    ''' name and returns False, and the caller then leaves the viewer unchanged.
    ''' </summary>
    Private Function SetDBLogonForReport(ByRef myConnectionInfo As ConnectionInfo) As Boolean
        Try
            Dim myTableLogOnInfo As New TableLogOnInfo
            For Each myTable As Table In rptDoc.Database.Tables
                ' Starts from the table's own logon info so only its ConnectionInfo is replaced
                ' and its other settings are kept.
                myTableLogOnInfo = myTable.LogOnInfo
                myTableLogOnInfo.ConnectionInfo = myConnectionInfo
                myTable.ApplyLogOnInfo(myTableLogOnInfo)
            Next
            Return True
        Catch
            AffMessage(RetourneChaine(12) & " - " & rptDoc.Name)
            Return False
        End Try
    End Function

    Private Sub FrmImprimer_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) _
            Handles MyBase.FormClosing
        Try
            ' Close is wrapped so that an error here cannot stop the cleanup below.
            rptDoc.Close()
        Catch
        End Try
        objetDataSet.Dispose()
        vLocFrmEnvoi.Close()

        ' Deletes kept exports from the last slot down to slot 0; missing or locked files are
        ' skipped, and the counter still drops so the loop always ends.
        Do While iCompteNbFichiers > 0
            If File.Exists(NomDufichier(iCompteNbFichiers - 1)) Then
                Try
                    File.Delete(NomDufichier(iCompteNbFichiers - 1))
                Catch ex As Exception
                End Try
            End If
            iCompteNbFichiers = iCompteNbFichiers - 1
        Loop
        System.IO.Directory.SetCurrentDirectory(RepertoireActuel)
    End Sub

    Private Sub FrmImprimer_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) _
            Handles MyBase.Load
        ' Must be captured before anything changes the directory, since ClickRDB, the selection
        ' handler and FormClosing all restore it.
        RepertoireActuel = System.IO.Directory.GetCurrentDirectory

        ' An empty CaptionFenetre falls back to resource string 2 as the title.
        If CaptionFenetre = "" Then
            Me.Text = RetourneChaine(2)   'Impression rapport
        Else
            Me.Text = CaptionFenetre
        End If
        LblChamps0.Text = RetourneChaine(4)       '"Choisissez un modèle d'impression à l'écran ou à l'adresse :"

        RdbType0.Text = RetourneChaine(6)             '"Détail par personne"
        RdbType1.Text = RetourneChaine(7)             '"Liste de personnes"
        ToolTip1.SetToolTip(cmdEP, RetourneChaine(10))    'Quitter
        ToolTip1.SetToolTip(CmdMessage, RetourneChaine(1))   'Envoyer le rapport à l'adresse
        TextBox1.Visible = FichierVisible

        ' From here on, checking a radio button reloads the model list; ClickRDB(0) below is
        ' called directly to fill the list for the detail type on opening.
        AffichagePossible = True
        cmdEP.Image = DirectCast(My.Resources.ResourceManager.GetObject("annuler"), Icon).ToBitmap
        ClickRDB(0)

        ' The send button is hidden when method 0 (SMTP) has no server or the method is negative;
        ' otherwise the send form is pre-filled from vgMessage.
        If (vgMessage.MethEnvoi = 0 And vgMessage.Serveur = "") Or vgMessage.MethEnvoi < 0 Then
            CmdMessage.Visible = False
        Else
            CmdMessage.Image = DirectCast(My.Resources.ResourceManager.GetObject("envoimessage"), Icon).ToBitmap

            vLocFrmEnvoi.TextBox2.Text = vgMessage.SujetMessage
            vLocFrmEnvoi.TextBox3.Text = vgMessage.EnvoiaMessage
            vLocFrmEnvoi.TextBox4.Text = vgMessage.ccaMessage
            vLocFrmEnvoi.TextBox5.Text = vgMessage.ExpeditMessage
            vLocFrmEnvoi.TextBox6.Text = vgMessage.CorpsMessage
            ' Format codes 0 to 3 map to the four radio buttons, and any other value checks the
            ' first one.
            Select Case vgMessage.FormatFichier
                Case 0 : vLocFrmEnvoi.RadioButton1.Checked = True
                Case 1 : vLocFrmEnvoi.RadioButton2.Checked = True
                Case 2 : vLocFrmEnvoi.RadioButton3.Checked = True
                Case 3 : vLocFrmEnvoi.RadioButton4.Checked = True
                Case Else : vLocFrmEnvoi.RadioButton1.Checked = True
            End Select
            ' The sender box and its label are shown only for method 0.
            If vgMessage.MethEnvoi <> 0 Then
                vLocFrmEnvoi.TextBox5.Visible = False
                vLocFrmEnvoi.Label6.Visible = False
            End If
        End If

        ' Cases 1 and 2 set server and credentials, case 1 adding the database name and case 2
        ' turning off integrated security; cases 3, 4 and the default use a CRQE connection with
        ' strNomDeBase as server name and differ only in the password: case 3 uses it as is, case
        ' 4 prefixes it with a line feed, and the default uses an empty password.
        Select Case TypeDeBase

            Case 1
                myConnectionInfo.ServerName = StrServeur
                myConnectionInfo.DatabaseName = strNomDeBase   ' nom de la base
                myConnectionInfo.UserID = strUtilisateur
                myConnectionInfo.Password = strMotDePasse

            Case 2
                myConnectionInfo.ServerName = StrServeur
                myConnectionInfo.UserID = strUtilisateur
                myConnectionInfo.Password = strMotDePasse
                myConnectionInfo.IntegratedSecurity = False

            Case 3
                myConnectionInfo.ServerName = strNomDeBase
                myConnectionInfo.Password = strMotDePasse
                myConnectionInfo.Type = ConnectionInfoType.CRQE
                myConnectionInfo.AllowCustomConnection = True

            Case 4
                myConnectionInfo.ServerName = strNomDeBase
                myConnectionInfo.Password = vbLf & strMotDePasse
                myConnectionInfo.Type = ConnectionInfoType.CRQE
                myConnectionInfo.AllowCustomConnection = True

            Case Else

                myConnectionInfo.ServerName = strNomDeBase
                myConnectionInfo.Password = ""
                myConnectionInfo.Type = ConnectionInfoType.CRQE
                myConnectionInfo.AllowCustomConnection = True

        End Select

        ' Pins the form to the left edge across the primary screen width; the Resize handler then
        ' sizes the viewer.
        Me.Left = 0
        Me.Width = Screen.PrimaryScreen.Bounds.Width
        crAper.DisplayStatusBar = True
        crAper.AllowedExportFormats = 143 'Si on veut proposer les formats Excel/Word dans la visu
        iCompteNbFichiers = 0
    End Sub

    ''' <summary>
    ''' Reloads the model list for report type 0 (detail) or 1 (list): it clears the dataset and
    ''' list, queries modeles_imp, lists column 0 of each row, and resets ModeleChoisi so sending
    ''' needs a new selection.
    ''' </summary>
    Private Sub ClickRDB(ByVal index As Short)
        'Recuperation de la liste des modèles:
        System.IO.Directory.SetCurrentDirectory(RepertoireActuel)
        objetDataSet.Clear()
        LstModeles.Items.Clear()
        Dim requete As String = "select * from modeles_imp where num_mod="
        ' Type 0 queries nFonctionImpression and type 1 its negative; with 7 the query has
        ' "num_mod= 7" (Str puts a leading space before positive numbers) or "num_mod=-7".
        If index = 0 Then
            requete = requete & Str(nFonctionImpression) & " order by modele"
            ParamModele = StrParamSimpleRapport
        Else
            requete = requete & Str(nFonctionImpression * -1) & " order by modele"
            ParamModele = StrParamListeRapport
        End If
        ' The Using block closes the connection even when Fill throws; the exception is not caught
        ' in this method.
        Using laConnection As New OleDbConnection(strChaineConnexion)
            Dim adapter As New OleDbDataAdapter(requete, laConnection)
            laConnection.Open()
            adapter.Fill(objetDataSet)
            adapter.Dispose()
            laConnection.Close()
        End Using


        Dim i As Short
        ' With no rows, the radio button of the requested type is disabled and the list stays
        ' empty.
        If objetDataSet.Tables.Item(0).Rows.Count = 0 Then 'Si pas de modèles
            If index = 0 Then RdbType0.Enabled = False Else RdbType1.Enabled = False

        Else
            For i = 0 To objetDataSet.Tables.Item(0).Rows.Count - 1
                ' Rows are added in table order, so a list index is also the row index used by the
                ' selection handler.
                LstModeles.Items.Add(objetDataSet.Tables.Item(0).Rows(i).Item(0))
            Next
        End If

        ModeleChoisi = ""
    End Sub

    ''' <summary>
    ''' Loads the report file named in column 1 of the selected row, applies the logon, merges
    ''' ParamModele into the record selection formula and gives the report to the viewer. A cleared
    ''' list gives SelectedIndex -1 and nothing is done.
    ''' </summary>
    Private Sub lstmodeles_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) _
            Handles LstModeles.SelectedIndexChanged
        If LstModeles.SelectedIndex < 0 Then Exit Sub

        Me.Cursor = System.Windows.Forms.Cursors.WaitCursor
        System.IO.Directory.SetCurrentDirectory(RepertoireActuel)

        'Affichage du modèle:
        Dim i As Short

        Dim ErreurFormule As Boolean
        Try
            i = LstModeles.SelectedIndex
            ' TextBox1 shows the report path; it is visible only when FichierVisible is set.
            TextBox1.Text = objetDataSet.Tables.Item(0).Rows(i).Item(1)
            ModeleChoisi = objetDataSet.Tables.Item(0).Rows(i).Item(0)
            ' A load failure restores the cursor, shows the message with its stack trace and
            ' leaves the viewer on its previous report.
            rptDoc.Load(objetDataSet.Tables.Item(0).Rows(i).Item(1))
        Catch e As Exception
            Me.Cursor = System.Windows.Forms.Cursors.Default
            AffMessage(RetourneChaine(12) & " : " & e.Message & " /Trace/ " & e.StackTrace)
            Exit Sub
        End Try

        ' FraTout is disabled while the report is prepared and re-enabled below on every path that
        ' gets this far.
        FraTout.Enabled = False
        If SetDBLogonForReport(myConnectionInfo) Then
            ' With an empty ParamModele the formula is left as it is, and ErreurFormule keeps its
            ' default False so the report is still shown.
            If ParamModele <> "" Then
                Try
                    'Test de la formule de selection initiale
                    'Ajout de la formule de selection
                    If Trim(rptDoc.RecordSelectionFormula) = "" Then
                        rptDoc.RecordSelectionFormula = ParamModele
                    Else
                        rptDoc.RecordSelectionFormula = rptDoc.RecordSelectionFormula + " AND " + ParamModele
                    End If
                    ErreurFormule = False
                Catch e As Exception
                    ErreurFormule = True
                    AffMessage(RetourneChaine(12) & " : " & e.Message)
                End Try
            End If
            If Not ErreurFormule Then
                ' Clearing the source first makes the viewer take the report again even though the
                ' same rptDoc object is assigned.
                crAper.ReportSource = Nothing
                crAper.ReportSource = rptDoc
            End If
        End If
        FraTout.Enabled = True
        Me.Cursor = System.Windows.Forms.Cursors.Default
    End Sub


    Private Sub FrmImprimer_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Resize
        ' The viewer fills the form minus fixed margins: a form 800 high with the viewer at top 60
        ' gives 800 - 60 - 45 = 695.
        crAper.Height = Me.Height - crAper.Top - 45
        crAper.Width = Me.Width - crAper.Left - 20
    End Sub

    Private Sub RdbType0_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) _
            Handles RdbType0.CheckedChanged
        ' Only reacts when this button becomes checked, so the button being unchecked does not
        ' reload the list a second time.
        If AffichagePossible And RdbType0.Checked Then ClickRDB(0)
    End Sub

    Private Sub RdbType1_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) _
            Handles RdbType1.CheckedChanged
        If AffichagePossible And RdbType1.Checked Then ClickRDB(1)
    End Sub

    Private Sub AffMessage(ByVal strMess As String)

        ' Errors while showing the message are ignored, so a failure here does not escape from the
        ' Catch blocks that call this method.
        On Error Resume Next
        Dim fenetreMessage As New FrmMessageRes
        fenetreMessage.Text = RetourneChaine(11)         'Saisie incorrecte
        fenetreMessage.TxtMess.Text = strMess
        fenetreMessage.ShowDialog()

    End Sub

    Private Sub cmdEP_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) _
            Handles cmdEP.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Needs a selected model; after the send dialog, and only if ValidationEnvoiMessage is set, it
    ''' copies the fields back to vgMessage, exports the report to a timestamped file in
    ''' RepertoireActuel and sends it by the method in MethEnvoi.
    ''' </summary>
    Private Sub CmdMessage_Click(sender As Object, e As EventArgs) Handles CmdMessage.Click
        Dim NomFichierSortie As String
        If ModeleChoisi = "" Then Exit Sub

        vLocFrmEnvoi.ShowDialog()
        If ValidationEnvoiMessage Then

            Dim moptions As ExportOptions
            Dim doptions As DiskFileDestinationOptions = New DiskFileDestinationOptions
            Dim pdfRtfWordFormatOptions As PdfRtfWordFormatOptions = New PdfRtfWordFormatOptions
            Dim excelFormatOptions As ExcelFormatOptions = New ExcelFormatOptions

            Try
                vgMessage.SujetMessage = vLocFrmEnvoi.TextBox2.Text
                vgMessage.EnvoiaMessage = vLocFrmEnvoi.TextBox3.Text
                vgMessage.ccaMessage = vLocFrmEnvoi.TextBox4.Text
                vgMessage.ExpeditMessage = vLocFrmEnvoi.TextBox5.Text
                vgMessage.CorpsMessage = vLocFrmEnvoi.TextBox6.Text

                'Suffixe du fichier:
                If vLocFrmEnvoi.RadioButton1.Checked Then
                    vgMessage.FormatFichier = 0
                    NomFichierSortie = ".pdf"
                Else
                    If vLocFrmEnvoi.RadioButton2.Checked Then
                        vgMessage.FormatFichier = 1
                        NomFichierSortie = ".doc"
                    Else
                        If vLocFrmEnvoi.RadioButton3.Checked Then
                            vgMessage.FormatFichier = 2
                            NomFichierSortie = ".xls"
                        Else
                            If vLocFrmEnvoi.RadioButton4.Checked Then
                                vgMessage.FormatFichier = 3
                                NomFichierSortie = ".rtf"
                            End If
                        End If
                    End If
                End If

                ' Name is directory, model name, a space, the time as ddMMyy HHmmss and the
                ' extension; with one-second resolution two exports in the same second share a
                ' name, so an older file of that name is deleted first.
                NomFichierSortie = RepertoireActuel & "\" & ModeleChoisi & " " & Format(Now, "ddMMyy HHmmss") & NomFichierSortie

                If File.Exists(NomFichierSortie) Then
                    'detruit demiere trace
                    Try
                        File.Delete(NomFichierSortie)
                    Catch ex As Exception
                    End Try
                End If

                doptions.DiskFileName = NomFichierSortie
                moptions = rptDoc.ExportOptions

                ' The export goes to a disk file; Word, RTF and PDF share one format options
                ' object, Excel uses its own, and unknown codes export as PDF.
                With moptions
                    .ExportDestinationType = ExportDestinationType.DiskFile

                    .DestinationOptions = doptions
                    Select Case vgMessage.FormatFichier
                        Case 0
                            .ExportFormatType = ExportFormatType.PortableDocFormat
                            .ExportFormatOptions = pdfRtfWordFormatOptions
                        Case 1
                            .ExportFormatType = ExportFormatType.WordForWindows
                            .ExportFormatOptions = pdfRtfWordFormatOptions
                        Case 2
                            .ExportFormatType = ExportFormatType.Excel
                            .ExportFormatOptions = excelFormatOptions
                        Case 3
                            .ExportFormatType = ExportFormatType.RichText
                            .ExportFormatOptions = pdfRtfWordFormatOptions
                        Case Else
                            .ExportFormatType = ExportFormatType.PortableDocFormat
                            .ExportFormatOptions = pdfRtfWordFormatOptions
                    End Select
                End With

                rptDoc.Export()

                ' When the counter passes the last index the array grows by one slot: counter 21
                ' with upper bound 20 gives ReDim to 21.
                If iCompteNbFichiers > UBound(NomDufichier) Then ReDim Preserve NomDufichier(iCompteNbFichiers)
                NomDufichier(iCompteNbFichiers) = NomFichierSortie

                ' Each send routine reads the file from slot iCompteNbFichiers. SMTP has sent the
                ' file when EnvoiSMTP returns, so the file is deleted and the slot reused; the
                ' counter advances only if that delete fails, so closing tries again. The other
                ' methods leave the file for the mail program and count it for deletion at
                ' closing. A method outside 0 to 4 exports the file but neither sends nor counts
                ' it.
                Select Case vgMessage.MethEnvoi
                    Case 0
                        EnvoiSMTP()
                        If File.Exists(NomDufichier(iCompteNbFichiers)) Then
                            Try
                                File.Delete(NomDufichier(iCompteNbFichiers))
                            Catch ex As Exception
                                iCompteNbFichiers = iCompteNbFichiers + 1
                            End Try
                        End If
                    Case 1
                        EnvoiMailTo()
                        iCompteNbFichiers = iCompteNbFichiers + 1
                    Case 2
                        EnvoiCdeMessagerie()
                        iCompteNbFichiers = iCompteNbFichiers + 1
                    Case 3
                        EnvoiOutlook()
                        iCompteNbFichiers = iCompteNbFichiers + 1
                    Case 4
                        EnvoiMAPI()
                        iCompteNbFichiers = iCompteNbFichiers + 1
                End Select
            Catch ex As Exception
                ' Any failure during export or sending shows message 17 with the full exception.
                AffMessage(RetourneChaine(17) & ex.ToString)
                Exit Sub
            End Try

        End If
    End Sub

    ''' <summary>
    ''' Sends one mail with the current export attached through vgMessage's server and port. With
    ''' AuthentifSMTP = 1, explicit credentials are used when both user and password are set,
    ''' otherwise default credentials. Errors show message 16 and are not passed on.
    ''' </summary>
    Private Sub EnvoiSMTP()

        Dim SmtpMail As New SmtpClient
        Dim Message As New MailMessage
        Dim enclosure As Attachment = Nothing

        Try
            SmtpMail.Host = vgMessage.Serveur
            SmtpMail.Port = vgMessage.NumPortSMTP
            If vgMessage.AuthentifSMTP = 1 Then
                If vgMessage.UserSMTP <> "" And vgMessage.PasswSMTP <> "" Then
                    SmtpMail.Credentials = New System.Net.NetworkCredential(vgMessage.UserSMTP, vgMessage.PasswSMTP)
                Else
                    SmtpMail.UseDefaultCredentials = True
                End If
            End If

            enclosure = New Attachment(NomDufichier(iCompteNbFichiers))
            Message.Subject = vgMessage.SujetMessage
            ' MailAddressCollection.Add accepts several comma-separated addresses, so the
            ' recipient and CC fields may hold lists.
            Message.To.Add(vgMessage.EnvoiaMessage)
            If vgMessage.ExpeditMessage <> "" Then
                Dim SenderAddress As New MailAddress(vgMessage.ExpeditMessage)
                Message.From = SenderAddress
            End If
            If vgMessage.ccaMessage <> "" Then
                Message.CC.Add(vgMessage.ccaMessage)
            End If
            Message.IsBodyHtml = False
            Message.Body = vgMessage.CorpsMessage
            Message.Attachments.Add(enclosure)
            SmtpMail.Send(Message)
        Catch ex As Exception
            AffMessage(RetourneChaine(16) & ex.ToString)
            Exit Sub
        Finally
            ' Disposing the attachment releases the handle on the exported file so the caller can
            ' delete it right after.
            If enclosure IsNot Nothing Then enclosure.Dispose()
            Message.Dispose()
            SmtpMail.Dispose()
        End Try

    End Sub

    ''' <summary>
    ''' Builds a mail string from vgMessage's fragments: PhraseExpa and the recipient, then CC,
    ''' subject and body each with its own phrase only when not empty, then the attachment path and
    ''' PhraseFin; Process.Start hands it to the shell's handler.
    ''' </summary>
    Private Sub EnvoiMailTo()

        Dim cmdmailto As String
        cmdmailto = vgMessage.PhraseExpa & vgMessage.EnvoiaMessage
        If vgMessage.ccaMessage <> "" Then
            cmdmailto = cmdmailto & vgMessage.PhraseCC & vgMessage.ccaMessage
        End If
        If vgMessage.SujetMessage <> "" Then
            cmdmailto = cmdmailto & vgMessage.PhraseSujet & vgMessage.SujetMessage
        End If
        If vgMessage.CorpsMessage <> "" Then
            cmdmailto = cmdmailto & vgMessage.PhraseCorps & vgMessage.CorpsMessage
        End If
        cmdmailto = cmdmailto & vgMessage.PhrasePieceJ & NomDufichier(iCompteNbFichiers) & vgMessage.PhraseFin

        Try
            Process.Start(cmdmailto)
        Catch ex As Exception
            AffMessage(RetourneChaine(16) & ex.ToString)
            Exit Sub
        End Try

    End Sub

    Private Sub EnvoiCdeMessagerie()

        Dim CmdMessagerie As String
        ' Same assembly as EnvoiMailTo but starting with PhraseCde, and run as a command line
        ' through Shell with normal focus.
        CmdMessagerie = vgMessage.PhraseCde & vgMessage.PhraseExpa & vgMessage.EnvoiaMessage
        If vgMessage.ccaMessage <> "" Then
            CmdMessagerie = CmdMessagerie & vgMessage.PhraseCC & vgMessage.ccaMessage
        End If
        If vgMessage.SujetMessage <> "" Then
            CmdMessagerie = CmdMessagerie & vgMessage.PhraseSujet & vgMessage.SujetMessage
        End If
        If vgMessage.CorpsMessage <> "" Then
            CmdMessagerie = CmdMessagerie & vgMessage.PhraseCorps & vgMessage.CorpsMessage
        End If
        CmdMessagerie = CmdMessagerie & vgMessage.PhrasePieceJ & NomDufichier(iCompteNbFichiers) & vgMessage.PhraseFin

        Try
            Shell(CmdMessagerie, vbNormalFocus)
        Catch ex As Exception
            AffMessage(RetourneChaine(16) & ex.ToString)
            Exit Sub

        End Try

    End Sub

    ''' <summary>
    ''' Creates Outlook late-bound through its ProgID, fills a new item of type 0 from vgMessage,
    ''' attaches the export and displays the message for the user instead of sending it. If the
    ''' ProgID is not registered, GetTypeFromProgID returns Nothing, CreateInstance throws, and
    ''' message 16 is shown.
    ''' </summary>
    Private Sub EnvoiOutlook()
        Try
            ' 1. start a new Outlook instance
            Dim app As Type = Type.GetTypeFromProgID("Outlook.Application")
            Dim OApp = Activator.CreateInstance(app)

            ' 2. create a new message
            Dim OMail = OApp.CreateItem(0) 'olMailItem  
            With OMail
                ' 3. set the address(es)
                .SentOnBehalfOfName = vgMessage.ExpeditMessage
                .To = vgMessage.EnvoiaMessage

                If vgMessage.ccaMessage <> "" Then
                    .cc = vgMessage.ccaMessage
                End If
                If vgMessage.SujetMessage <> "" Then
                    .Subject = vgMessage.SujetMessage
                End If
                If vgMessage.CorpsMessage <> "" Then
                    .body = vgMessage.CorpsMessage
                End If

                ' 5. Add the file
                .Attachments.Add(NomDufichier(iCompteNbFichiers))

                ' 6. show the form
                .Display()
            End With
            OMail = Nothing
            OApp = Nothing
        Catch ex As Exception
            Me.AffMessage(RetourneChaine(16) & ex.ToString)
        End Try
    End Sub

    ''' <summary>
    ''' Sends through classe_Courrier: recipient, optional CC and the export as attachment, then
    ''' EnvoiCourrier with 1, the subject and the body; failures show message 16.
    ''' </summary>
    Private Sub EnvoiMAPI()

        Try
            Dim objEnvoiMAPI As New classe_Courrier
            objEnvoiMAPI.AjoutDestinataire(vgMessage.EnvoiaMessage)

            If vgMessage.ccaMessage <> "" Then
                objEnvoiMAPI.AjoutCC(vgMessage.ccaMessage)
            End If

            objEnvoiMAPI.AjoutPJ(NomDufichier(iCompteNbFichiers))
            objEnvoiMAPI.EnvoiCourrier(1, vgMessage.SujetMessage, vgMessage.CorpsMessage)
        Catch ex As Exception
            AffMessage(RetourneChaine(16) & ex.ToString)
            Exit Sub
        End Try

    End Sub

End Class
