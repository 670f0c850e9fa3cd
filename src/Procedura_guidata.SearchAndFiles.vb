' Runs the wizard's device search, its back navigation, offline mode and the saving and loading of
' configuration files. Timer3 drives the automatic search, one probe per tick: checkConnected and
' then check_fw_rel try one port, baud, parity and address. A hit fills the connection controls
' and moves to step 7. Back navigation maps the step number held in stato to an earlier step and
' redraws it through nuovaTab. Configurations are INI files; each combo box is written as
' "text,index" and restored by its index only, so the order in which values are loaded back
' matters.
Imports Controlli
Imports System.IO.Ports
Imports System.Threading
Partial Public Class Procedura_guidata
    Inherits System.Windows.Forms.Form



    'check del fw releas
    Private Function check_fw_rel(ByVal com As String, ByVal baud As Integer, ByVal p As Integer, ByVal addr As Integer) As Boolean
        ' Opens the port with the given settings (8 data bits, one stop bit, no handshake) and
        ' reads one holding register. It returns True only when exactly one value comes back and
        ' that value is above 732. Every path, including an exception, closes the port, so the
        ' next probe can open it again.
        Dim pp As Parity

        Try
            'apro la connessione
            If mCom.Serial_isOpen Then mCom.Serial_Close()
            ' Parity code 0 gives None, 2 gives Even, and any other value, 1 included, gives Odd.
            ' Timer3_Tick passes the same number that it later uses as the index of
            ' cmbModbusParity.
            If p = 0 Then
                pp = Parity.None
            ElseIf p = 2 Then
                pp = Parity.Even
            Else
                pp = Parity.Odd
            End If
            ' The port is reopened on each call, even straight after checkConnected has probed
            ' with the same settings.
            mCom.Serial_Open(com, baud, pp, 8, StopBits.One, 100, Handshake.None)
            'definisco la struttura per la rtu
            mRtu.Modbus_setSerial(mCom)
            mRtu.nRetry = 3
            mRtu.Timeout = 800 'timeout di risposta legato al slow scan
            mRtu.Address = addr


            ' Reads one register at &H22 (34 decimal); a normal reply is an array of length 1.
            Dim reply() As Integer = mRtu.Read_Holding_Registers(&H22, 1) 'fw release 

            ' On any other reply length the port is closed and the function returns False.
            If reply.Length = 1 Then
                ' fw keeps the value read even when it is rejected below.
                fw = reply(0)
                ' Boundary example: a reply of 732 returns False, while 733 returns True.
                If reply(0) <= 732 Then
                    mCom.Serial_Close()
                    check_fw_rel = False
                    Exit Function
                End If
                mCom.Serial_Close()
                check_fw_rel = True
            Else
                mCom.Serial_Close()
            End If

        Catch ex As Exception

            'chiudo la connessione
            If mCom.Serial_isOpen Then mCom.Serial_Close()

            check_fw_rel = False

        End Try

    End Function

    ''' <summary>
    ''' Steps back from the current step. The later steps chain back as 6 to 12, 12 to 13, 13 to 5,
    ''' 5 to 4 and 4 to 3. Step 17 goes back to 9 and step 9 to 8. A stato with no branch here stays
    ''' as it is, and nuovaTab redraws that same tab.
    ''' </summary>
    Private Sub btnIndietro_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnIndietro.Click
        'scorro indietro la tab
        If stato = 0 Then
            ' Step 0 is the first step, so the back button is disabled and forward stays enabled.
            stato = 0
            btnIndietro.Enabled = False
            btnAvanti.Enabled = True
        ElseIf stato = 1 Then
            stato = 0
            btnIndietro.Enabled = False
            btnAvanti.Enabled = True
            ' Each return to step 0 or step 1 resets the status text to not connected, because the
            ' link found in later steps is no longer in use.
            txtStato.Text = My.Resources.StNonConnesso
        ElseIf stato = 3 Then
            stato = 1
            btnIndietro.Enabled = True
            btnAvanti.Enabled = False
            txtStato.Text = My.Resources.StNonConnesso
        ElseIf stato = 4 Then
            stato = 3
            btnIndietro.Enabled = True
            btnAvanti.Enabled = True
        ElseIf stato = 5 Then
            stato = 4
            ' stato4, stato12, stato13 and stato5 prepare the step being returned to before
            ' nuovaTab shows it.
            stato4()
            btnIndietro.Enabled = True
            btnAvanti.Enabled = True
        ElseIf stato = 6 Then
            stato = 12
            stato12()
            btnIndietro.Enabled = True
            btnAvanti.Enabled = True
        ElseIf stato = 7 Then
            stato = 1
            btnIndietro.Enabled = True
            btnAvanti.Enabled = True
            txtStato.Text = My.Resources.StNonConnesso
        ElseIf stato = 8 Then
            stato = 1
            btnIndietro.Enabled = True
            btnAvanti.Enabled = False
            txtStato.Text = My.Resources.StNonConnesso
        ElseIf stato = 9 Then
            stato = 8
            btnIndietro.Enabled = True
            btnAvanti.Enabled = False
        ElseIf stato = 10 Then
            ' Step 10 is the configuration test that btnTestCfg_Click starts with Timer4. Leaving
            ' it stops Timer2, Timer3 and Timer4, so no polling continues on step 7.
            stato = 7
            btnIndietro.Enabled = True
            btnAvanti.Enabled = False
            Timer2.Stop()
            Timer3.Stop()
            Timer4.Stop()
        ElseIf stato = 11 Then
            stato = 1
            btnIndietro.Enabled = True
            btnAvanti.Enabled = False
            ' Leaving the manual connection stops Timer2 so port polling does not run on another tab.
            Timer2.Stop()
        ElseIf stato = 12 Then
            stato = 13
            stato13()
            btnIndietro.Enabled = True
            btnAvanti.Enabled = True
        ElseIf stato = 13 Then
            stato = 5
            stato5()
            btnIndietro.Enabled = True
            btnAvanti.Enabled = True
        ElseIf stato = 17 Then
            ' Step 17 returns to step 9, the step that btnLoadFile_Click opens after a file is
            ' loaded.
            stato = 9
            btnAvanti.Enabled = False
            btnIndietro.Enabled = True
        End If

        'visualizzo la nuova tab
        nuovaTab()

    End Sub

    ''' <summary>
    ''' Offline mode reuses the tab of step 7 but starts no search. setOffline(True) then limits the
    ''' device actions on that tab.
    ''' </summary>
    Private Sub btnOffline_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOffline.Click
        'setto lo stato 
        stato = 7 'le stesse azioni di Ricerca automatica eccetto inizio ricerca
        'visualizzo la nuova tab
        nuovaTab()
        btnIndietro.Enabled = True
        btnAvanti.Enabled = False
        'setto modalita' offline
        setOffline(True)
    End Sub


    ''' <summary>
    ''' Stores the mode in offline and sets the four device buttons. Offline, only btnSendStrum is
    ''' enabled; online, all four are enabled. btnSendStrum is enabled in both modes.
    ''' </summary>
    Private Sub setOffline(ByVal b As Boolean)
        offline = b
        If b Then
            btnTestCfg.Enabled = False
            btnLoadStrum.Enabled = False
            btnSendStrum.Enabled = True
            Btn_InviaCfg.Enabled = False
        Else
            Btn_InviaCfg.Enabled = True
            btnTestCfg.Enabled = True
            btnLoadStrum.Enabled = True
            btnSendStrum.Enabled = True
        End If
    End Sub

    'ricerca in modalita' automatica
    Private Sub Timer3_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer3.Tick
        ' The timer stops itself so a slow serial probe cannot overlap with the next tick. It is
        ' restarted at the end only when the search goes on.
        Timer3.Stop()

        'max progress bar
        pBarRicercaAut.Value = ((ra_tent * 100) / ra_total)
        ' The progress bar uses the count before this increment, so the first tick shows 0. For
        ' example, with ra_total 200 and ra_tent 50 the bar shows 25.
        ra_tent += 1

        'preleva il baud dalla stringa completa
        Dim s As String = ra_values(ra_index)
        'baud index
        Dim bi As String = s.Substring(0, s.IndexOf(","))
        ' Each ra_values entry has the form "baudIndex,parity,first-last". For example,
        ' "3,0,1-247" gives bii 3, p "0", rangeIniziale "1" and rangeFinale "247".
        Dim bii As Integer = Integer.Parse(bi)
        s = s.Substring(s.IndexOf(",") + 1)

        'preleva baud 
        bi = cmbModbusBaud.Items(bii)
        ' The baud combo's item text is cut at its first space, and only the part before the space
        ' is passed to the port as the baud number.
        bi = bi.Substring(0, bi.IndexOf(" "))
        'preleva parity
        Dim p As String = s.Substring(0, s.IndexOf(","))
        s = s.Substring(s.IndexOf(",") + 1)
        'preleva indirizzi
        Dim rangeIniziale As String = s.Substring(0, s.IndexOf("-"))
        Dim rangeFinale As String = s.Substring(s.IndexOf("-") + 1)
        'con i,addr e gli addr_max proseguo nella ricerca
        'se e' la prima volta 
        If Not ra_newAddr Then
            ' ra_newAddr is False when a new entry or port starts, so the address range is loaded
            ' once. Later ticks then only increment ra_addr.
            ra_addr = CInt(rangeIniziale)
            ra_addr_max = CInt(rangeFinale)
            ra_newAddr = True
        End If

        ' Probes the current port ricautComs(ricautIndCom) with this entry's baud and parity at
        ' the current address.
        If checkConnected(ricautComs(ricautIndCom), CInt(bi), CInt(p), ra_addr) Then
            'come prima cosa verifico se la fw release è maggiore di 732
            If check_fw_rel(ricautComs(ricautIndCom), CInt(bi), CInt(p), ra_addr) Then
                'esce e imposta le variabili corrette
                Timer2.Stop()
                'ricarico le com disponibili
                cmbModbusCom.Items.Clear()
                ' The port list is rebuilt from ricautComs, so ricautIndCom is a valid index for
                ' the selection set below.
                cmbModbusCom.Items.AddRange(ricautComs)
                'setto la com selezionata
                cmbModbusCom.SelectedIndex = ricautIndCom
                'setto il baud 
                cmbModbusBaud.SelectedIndex = bii
                'setto parita'
                cmbModbusParity.SelectedIndex = CInt(p)
                'setto indirizzo 
                numModbusAddr.Value = ra_addr
                'setto stato
                stato = 7
                'visualizzo tab 
                btnIndietro.Enabled = True
                ' Forward is enabled because the device was found and its firmware was accepted.
                btnAvanti.Enabled = True 'per poter prossegguire nel set del sensore
                nuovaTab()
                'notifico lo stato
                visualizzaMsg(My.Resources.ConnessoaZ + " : " + cmbModbusCom.SelectedItem + " Addr : " + String.Format("{0}", numModbusAddr.Value) + " Baud : " + bi + " Parity : " + cmbModbusParity.SelectedItem)
                showStatoConnesso()
            Else
                'non esce e notifica incompatibilita 
                visualizzaMsg(My.Resources.FwError)
                ' Firmware that is too old ends the whole search at once; no other settings are
                ' tried. The wizard returns to step 1.
                txtStato.Text = My.Resources.StNonConnesso
                stato = 1
                nuovaTab()
                btnIndietro.Enabled = True
                btnAvanti.Enabled = False
            End If
        Else 'non trovato
            'incremento l'addr e controllo 
            ra_addr += 1
            ' Addresses change fastest, then list entries, then ports. For example, with two ports
            ' and two entries whose ranges are 1-2, at most 8 probes run: port 0 entry 0 addresses
            ' 1 and 2, port 0 entry 1 addresses 1 and 2, then the same four on port 1.
            If ra_addr > ra_addr_max Then
                'se finito passo oltre all'indice
                ra_index += 1
                'se finito sbarazzati dell' indice
                If ra_index = ra_values.Length Then
                    'se ho finito con questo indice passo al successivo
                    ricautIndCom += 1
                    'se sono rimasti indici lo rimetto a zero sennò esco con errore
                    If ricautIndCom = ricautComs.Length Then
                        'esco con errore 
                        visualizzaMsg(My.Resources.NonTrovatoZ)
                        ' Every port, entry and address has been tried without a reply, so the
                        ' search reports not found and returns to step 1 with Timer3 stopped.
                        txtStato.Text = My.Resources.StNonConnesso
                        stato = 1
                        nuovaTab()
                        btnIndietro.Enabled = True
                        btnAvanti.Enabled = False
                        Exit Sub
                    Else
                        'altro giro
                        ra_index = 0
                    End If
                End If
                'trovata nuova permutazione
                ra_newAddr = False
            End If
            ' Reached only while combinations remain. The success and failure branches above leave
            ' Timer3 stopped.
            Timer3.Start()
        End If
    End Sub

    'crea nuova configurazione
    Private Sub btnNuovaCfg_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnNuovaCfg.Click
        ' Moves to step 3 and fills every control from default_ini through loadCfgDefFromFile.
        stato = 3
        btnIndietro.Enabled = True
        btnAvanti.Enabled = True
        'carico la configurazione di default 
        loadCfgDefFromFile()


        'visualizzo la nuova tab
        nuovaTab()
    End Sub

    'salva la configurazione su file
    Private Sub btnSaveCfgFile_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSaveCfgFile.Click
        ' Any failure, from the dialog through the last write, is reported by the Catch below.
        Try
            'cancella il file e ricrealo 
            Dim sfd As New SaveFileDialog
            sfd.Title = My.Resources.SelSaveFile
            sfd.InitialDirectory = wkdir
            sfd.Filter = "(*.z4ai) | *.z4ai"
            If sfd.ShowDialog = Windows.Forms.DialogResult.OK Then
                Dim filename As String = sfd.FileName
                If IO.File.Exists(filename) Then
                    ' The old file is deleted and an empty one is created, so keys from an earlier
                    ' file do not survive. The stream is closed at once so that INI_SCRIVI can
                    ' open the file.
                    IO.File.Delete(filename)
                End If
                IO.File.Create(filename).Close()
                ' Combo boxes are stored as "text,index" through encodeCmb. Numeric and trackbar
                ' values are stored as plain values under their own keys.
                clsINI.INI_SCRIVI(filename, sezMain, KeyInputType1, encodeCmb(ComboBoxIN1Type))
                clsINI.INI_SCRIVI(filename, sezMain, KeyInputType2, encodeCmb(ComboBoxIN2Type))
                clsINI.INI_SCRIVI(filename, sezMain, KeyInputType3, encodeCmb(ComboBoxIN3Type))
                clsINI.INI_SCRIVI(filename, sezMain, KeyInputType4, encodeCmb(ComboBoxIN4Type))

                clsINI.INI_SCRIVI(filename, sezMain, KeyIScale1, nudInizioScala1.Value)
                clsINI.INI_SCRIVI(filename, sezMain, KeyIScale2, nudInizioScala2.Value)
                clsINI.INI_SCRIVI(filename, sezMain, KeyIScale3, nudInizioScala3.Value)
                clsINI.INI_SCRIVI(filename, sezMain, KeyIScale4, nudInizioScala4.Value)

                clsINI.INI_SCRIVI(filename, sezMain, KeyFScale1, nudFineScala1.Value)
                clsINI.INI_SCRIVI(filename, sezMain, KeyFScale2, nudFineScala2.Value)
                clsINI.INI_SCRIVI(filename, sezMain, KeyFScale3, nudFineScala3.Value)
                clsINI.INI_SCRIVI(filename, sezMain, KeyFScale4, nudFineScala4.Value)

                clsINI.INI_SCRIVI(filename, sezMain, KeyIST1, nudInizioScalaIngresso1.Value)
                clsINI.INI_SCRIVI(filename, sezMain, KeyIST2, nudInizioScalaIngresso2.Value)
                clsINI.INI_SCRIVI(filename, sezMain, KeyIST3, nudInizioScalaIngresso3.Value)
                clsINI.INI_SCRIVI(filename, sezMain, KeyIST4, nudInizioScalaIngresso4.Value)

                clsINI.INI_SCRIVI(filename, sezMain, KeyFST1, nudFineScalaIngresso1.Value)
                clsINI.INI_SCRIVI(filename, sezMain, KeyFST2, nudFineScalaIngresso2.Value)
                clsINI.INI_SCRIVI(filename, sezMain, KeyFST3, nudFineScalaIngresso3.Value)
                clsINI.INI_SCRIVI(filename, sezMain, KeyFST4, nudFineScalaIngresso4.Value)

                clsINI.INI_SCRIVI(filename, sezMain, KeyFilt1, trbarLivelloFiltro1.Value)
                clsINI.INI_SCRIVI(filename, sezMain, KeyFilt2, trbarLivelloFiltro2.Value)
                clsINI.INI_SCRIVI(filename, sezMain, KeyFilt3, trbarLivelloFiltro3.Value)
                clsINI.INI_SCRIVI(filename, sezMain, KeyFilt4, trbarLivelloFiltro4.Value)


                ' The Modbus settings to write to the device are saved in the same section as the
                ' input settings.
                clsINI.INI_SCRIVI(filename, sezMain, keyModConfiguration, encodeCmb(cmbMBon))
                clsINI.INI_SCRIVI(filename, sezMain, keyModAddr, NumericUpDownModbusNewAddr.Value)
                clsINI.INI_SCRIVI(filename, sezMain, keyModBaud, encodeCmb(ComboBoxNewBaud))
                clsINI.INI_SCRIVI(filename, sezMain, keyModParity, encodeCmb(ComboBoxNewParity))
                clsINI.INI_SCRIVI(filename, sezMain, keyModResponse, encodeCmb(ComboBoxDelay))

                clsINI.INI_SCRIVI(filename, sezMain, KeySpeedConv, encodeCmb(ComboBoxSpeed))

            End If
        Catch ex As Exception
            visualizzaMsgErrore(My.Resources.ErrSaveFile, ex)
        End Try
    End Sub

    Private Function encodeCmb(ByRef c As ComboBox) As String
        ' Example: a selected item "Odd" at index 2 is written as "Odd,2". A selection is
        ' required, because with SelectedIndex -1 the Items lookup throws.
        Return CStr(c.Items(c.SelectedIndex)) + "," + String.Format("{0}", c.SelectedIndex)
    End Function


    Private Sub decodeCmb(ByRef c As ComboBox, ByVal s As String)
        ' Only the text after the first comma is used, and it is converted to the index on
        ' assignment. For example, "Odd,2" selects index 2 whatever the item text is now.
        Dim si As String = s.Substring(s.IndexOf(",") + 1)
        c.SelectedIndex = si
    End Sub


    Private Sub btnLoadFile_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnLoadFile.Click
        ' A read value outside a control's Minimum and Maximum throws when it is assigned. The
        ' Catch reports it, and the values set before that point stay applied.
        Try
            Dim ofd As New OpenFileDialog
            ofd.CheckFileExists = True
            ofd.Multiselect = False
            ofd.Title = My.Resources.SelLoadFile
            ofd.InitialDirectory = wkdir
            ofd.Filter = "(*.z4ai) | *.z4ai"
            If ofd.ShowDialog = Windows.Forms.DialogResult.OK Then
                Dim filename As String = ofd.FileName

                ' Unlike loadCfgDefFromFile, this path does not call ImpostaLimitiInizioFineScala
                ' before the scale values are set; a changed input type sets the limits in its
                ' SelectedIndexChanged handler. Ends go before starts, as in loadCfgDefFromFile.
                decodeCmb(cmbMBon, clsINI.INI_LEGGI(filename, sezMain, keyModConfiguration, ""))
                ' The INI strings are converted on assignment to the numeric type of each
                ' control's Value.
                NumericUpDownModbusNewAddr.Value = clsINI.INI_LEGGI(filename, sezMain, keyModAddr, "")
                decodeCmb(ComboBoxNewBaud, clsINI.INI_LEGGI(filename, sezMain, keyModBaud, ""))
                decodeCmb(ComboBoxNewParity, clsINI.INI_LEGGI(filename, sezMain, keyModParity, ""))
                decodeCmb(ComboBoxDelay, clsINI.INI_LEGGI(filename, sezMain, keyModResponse, ""))

                decodeCmb(ComboBoxIN1Type, clsINI.INI_LEGGI(filename, sezMain, KeyInputType1, ""))
                decodeCmb(ComboBoxIN2Type, clsINI.INI_LEGGI(filename, sezMain, KeyInputType2, ""))
                decodeCmb(ComboBoxIN3Type, clsINI.INI_LEGGI(filename, sezMain, KeyInputType3, ""))
                decodeCmb(ComboBoxIN4Type, clsINI.INI_LEGGI(filename, sezMain, KeyInputType4, ""))

                nudFineScala1.Value = clsINI.INI_LEGGI(filename, sezMain, KeyFScale1, "")
                nudFineScala2.Value = clsINI.INI_LEGGI(filename, sezMain, KeyFScale2, "")
                nudFineScala3.Value = clsINI.INI_LEGGI(filename, sezMain, KeyFScale3, "")
                nudFineScala4.Value = clsINI.INI_LEGGI(filename, sezMain, KeyFScale4, "")

                nudInizioScala1.Value = clsINI.INI_LEGGI(filename, sezMain, KeyIScale1, "")
                nudInizioScala2.Value = clsINI.INI_LEGGI(filename, sezMain, KeyIScale2, "")
                nudInizioScala3.Value = clsINI.INI_LEGGI(filename, sezMain, KeyIScale3, "")
                nudInizioScala4.Value = clsINI.INI_LEGGI(filename, sezMain, KeyIScale4, "")

                nudInizioScalaIngresso1.Value = clsINI.INI_LEGGI(filename, sezMain, KeyIST1, "")
                nudInizioScalaIngresso2.Value = clsINI.INI_LEGGI(filename, sezMain, KeyIST2, "")
                nudInizioScalaIngresso3.Value = clsINI.INI_LEGGI(filename, sezMain, KeyIST3, "")
                nudInizioScalaIngresso4.Value = clsINI.INI_LEGGI(filename, sezMain, KeyIST4, "")

                nudFineScalaIngresso1.Value = clsINI.INI_LEGGI(filename, sezMain, KeyFST1, "")
                nudFineScalaIngresso2.Value = clsINI.INI_LEGGI(filename, sezMain, KeyFST2, "")
                nudFineScalaIngresso3.Value = clsINI.INI_LEGGI(filename, sezMain, KeyFST3, "")
                nudFineScalaIngresso4.Value = clsINI.INI_LEGGI(filename, sezMain, KeyFST4, "")

                trbarLivelloFiltro1.Value = clsINI.INI_LEGGI(filename, sezMain, KeyFilt1, "")
                trbarLivelloFiltro2.Value = clsINI.INI_LEGGI(filename, sezMain, KeyFilt2, "")
                trbarLivelloFiltro3.Value = clsINI.INI_LEGGI(filename, sezMain, KeyFilt3, "")
                trbarLivelloFiltro4.Value = clsINI.INI_LEGGI(filename, sezMain, KeyFilt4, "")

                decodeCmb(ComboBoxSpeed, clsINI.INI_LEGGI(filename, sezMain, KeySpeedConv, ""))

                ' After a load the wizard goes to step 9, whose back step is 8.
                stato = 9
                nuovaTab()
                btnIndietro.Enabled = True
                btnAvanti.Enabled = False
            End If
        Catch ex As Exception
            visualizzaMsgErrore(My.Resources.ErrLoadFile, ex)
        End Try
    End Sub

    ''' <summary>
    ''' Reads the same keys that btnSaveCfgFile_Click writes, from default_ini instead of a chosen
    ''' file. A failure stops at the first bad value and shows the default-file error.
    ''' </summary>
    Private Sub loadCfgDefFromFile()
        Try
            Dim filename As String = default_ini
            decodeCmb(cmbMBon, clsINI.INI_LEGGI(filename, sezMain, keyModConfiguration, ""))
            NumericUpDownModbusNewAddr.Value = clsINI.INI_LEGGI(filename, sezMain, keyModAddr, "")
            decodeCmb(ComboBoxNewBaud, clsINI.INI_LEGGI(filename, sezMain, keyModBaud, ""))
            decodeCmb(ComboBoxNewParity, clsINI.INI_LEGGI(filename, sezMain, keyModParity, ""))
            decodeCmb(ComboBoxDelay, clsINI.INI_LEGGI(filename, sezMain, keyModResponse, ""))

            decodeCmb(ComboBoxIN1Type, clsINI.INI_LEGGI(filename, sezMain, KeyInputType1, ""))
            decodeCmb(ComboBoxIN2Type, clsINI.INI_LEGGI(filename, sezMain, KeyInputType2, ""))
            decodeCmb(ComboBoxIN3Type, clsINI.INI_LEGGI(filename, sezMain, KeyInputType3, ""))
            decodeCmb(ComboBoxIN4Type, clsINI.INI_LEGGI(filename, sezMain, KeyInputType4, ""))

            ' Input types are set before this call and scale values after it, so the limits are in
            ' place when the scales are assigned. Ends go before starts, since stato4 pulls a start
            ' down to the end shown.
            ImpostaLimitiInizioFineScala()
            nudFineScala1.Value = clsINI.INI_LEGGI(filename, sezMain, KeyFScale1, "")
            nudFineScala2.Value = clsINI.INI_LEGGI(filename, sezMain, KeyFScale2, "")
            nudFineScala3.Value = clsINI.INI_LEGGI(filename, sezMain, KeyFScale3, "")
            nudFineScala4.Value = clsINI.INI_LEGGI(filename, sezMain, KeyFScale4, "")

            nudInizioScala1.Value = clsINI.INI_LEGGI(filename, sezMain, KeyIScale1, "")
            nudInizioScala2.Value = clsINI.INI_LEGGI(filename, sezMain, KeyIScale2, "")
            nudInizioScala3.Value = clsINI.INI_LEGGI(filename, sezMain, KeyIScale3, "")
            nudInizioScala4.Value = clsINI.INI_LEGGI(filename, sezMain, KeyIScale4, "")

            nudInizioScalaIngresso1.Value = clsINI.INI_LEGGI(filename, sezMain, KeyIST1, "")
            nudInizioScalaIngresso2.Value = clsINI.INI_LEGGI(filename, sezMain, KeyIST2, "")
            nudInizioScalaIngresso3.Value = clsINI.INI_LEGGI(filename, sezMain, KeyIST3, "")
            nudInizioScalaIngresso4.Value = clsINI.INI_LEGGI(filename, sezMain, KeyIST4, "")

            nudFineScalaIngresso1.Value = clsINI.INI_LEGGI(filename, sezMain, KeyFST1, "")
            nudFineScalaIngresso2.Value = clsINI.INI_LEGGI(filename, sezMain, KeyFST2, "")
            nudFineScalaIngresso3.Value = clsINI.INI_LEGGI(filename, sezMain, KeyFST3, "")
            nudFineScalaIngresso4.Value = clsINI.INI_LEGGI(filename, sezMain, KeyFST4, "")

            trbarLivelloFiltro1.Value = clsINI.INI_LEGGI(filename, sezMain, KeyFilt1, "")
            trbarLivelloFiltro2.Value = clsINI.INI_LEGGI(filename, sezMain, KeyFilt2, "")
            trbarLivelloFiltro3.Value = clsINI.INI_LEGGI(filename, sezMain, KeyFilt3, "")
            trbarLivelloFiltro4.Value = clsINI.INI_LEGGI(filename, sezMain, KeyFilt4, "")

            decodeCmb(ComboBoxSpeed, clsINI.INI_LEGGI(filename, sezMain, KeySpeedConv, ""))
        Catch ex As Exception
            visualizzaMsgErrore(My.Resources.ErrLoadFileDef, ex)
        End Try
    End Sub


    ''' <summary>
    ''' Moves to step 10, where Timer4 runs the test. The back button from step 10 stops that timer.
    ''' </summary>
    Private Sub btnTestCfg_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnTestCfg.Click
        stato = 10
        nuovaTab()
        btnAvanti.Enabled = False
        btnIndietro.Enabled = True

        Timer4.Start()

    End Sub


    'serve per comporre l'intero unsignedlong in 2 word successive a partire da ind 
    Private Sub setUnsignedLong(ByRef reply() As Integer, ByVal ind As Integer, ByVal v As ULong)
        ' Splits v into a high and a low 16-bit word at reply(ind) and reply(ind + 1). For
        ' example, 70000 gives 1 and 4464. The array must have room at ind + 1.
        reply(ind) = v \ 65536
        reply(ind + 1) = v Mod 65536
    End Sub

End Class
