Partial Class Procedura_guidata
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Procedura_guidata))
        Me.MenuStrip1 = New System.Windows.Forms.MenuStrip()
        Me.FileToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Dim CartellaLavoroToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ExitToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.LinguaToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.InformazioniToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.HelpToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ControllaAggiornamentoToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.TabControl1 = New EasyZ4AI.DratefenTabControl()
        Me.TabPage35 = New EasyZ4AI.DratefenTabPage()
        Me.TabPage30 = New EasyZ4AI.DratefenTabPage()
        Me.TabPage31 = New EasyZ4AI.DratefenTabPage()
        Me.TabPage2 = New EasyZ4AI.DratefenTabPage()
        Me.TabPage3 = New EasyZ4AI.DratefenTabPage()
        Me.TabPage4 = New EasyZ4AI.DratefenTabPage()
        Me.TabPage26 = New EasyZ4AI.DratefenTabPage()
        Me.TabPage27 = New EasyZ4AI.DratefenTabPage()
        Me.TabPage28 = New EasyZ4AI.DratefenTabPage()
        Me.TabPage29 = New EasyZ4AI.DratefenTabPage()
        Me.TabPage33 = New EasyZ4AI.DratefenTabPage()
        Me.TabPage1 = New EasyZ4AI.DratefenTabPage()
        Me.TabPage9 = New EasyZ4AI.DratefenTabPage()
        Me.TabPage5 = New EasyZ4AI.DratefenTabPage()
        Me.TabPage6 = New EasyZ4AI.DratefenTabPage()
        Me.TabPage7 = New EasyZ4AI.DratefenTabPage()
        Me.TabPage8 = New EasyZ4AI.DratefenTabPage()
        Me.TabPage10 = New EasyZ4AI.DratefenTabPage()
        Me.Label123 = New System.Windows.Forms.Label()
        Me.btnRicercaAut = New System.Windows.Forms.Button()
        Me.btnRicercaMan = New System.Windows.Forms.Button()
        Me.btnOffline = New System.Windows.Forms.Button()
        Me.Label106 = New System.Windows.Forms.Label()
        Me.pBarRicercaAut = New System.Windows.Forms.ProgressBar()
        Me.btnStopRicAut = New System.Windows.Forms.Button()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.ComboBoxIN1Type = New System.Windows.Forms.ComboBox()
        Me.Label41 = New System.Windows.Forms.Label()
        Me.ComboBoxIN2Type = New System.Windows.Forms.ComboBox()
        Me.Label43 = New System.Windows.Forms.Label()
        Me.ComboBoxIN3Type = New System.Windows.Forms.ComboBox()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.ComboBoxIN4Type = New System.Windows.Forms.ComboBox()
        Me.GroupBoxLimiti1 = New EasyZ4AI.DratefenGroupBox()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.nudInizioScala1 = New System.Windows.Forms.NumericUpDown()
        Me.tbUnitaMisuraIn1 = New System.Windows.Forms.TextBox()
        Me.Label67 = New System.Windows.Forms.Label()
        Me.nudFineScala1 = New System.Windows.Forms.NumericUpDown()
        Me.tbUnitaMisuraFi1 = New System.Windows.Forms.TextBox()
        Me.GroupBoxLimiti2 = New EasyZ4AI.DratefenGroupBox()
        Me.Label48 = New System.Windows.Forms.Label()
        Me.nudInizioScala2 = New System.Windows.Forms.NumericUpDown()
        Me.tbUnitaMisuraIn2 = New System.Windows.Forms.TextBox()
        Me.Label54 = New System.Windows.Forms.Label()
        Me.nudFineScala2 = New System.Windows.Forms.NumericUpDown()
        Me.tbUnitaMisuraFi2 = New System.Windows.Forms.TextBox()
        Me.GroupBoxLimiti3 = New EasyZ4AI.DratefenGroupBox()
        Me.Label55 = New System.Windows.Forms.Label()
        Me.nudInizioScala3 = New System.Windows.Forms.NumericUpDown()
        Me.tbUnitaMisuraIn3 = New System.Windows.Forms.TextBox()
        Me.Label57 = New System.Windows.Forms.Label()
        Me.nudFineScala3 = New System.Windows.Forms.NumericUpDown()
        Me.tbUnitaMisuraFi3 = New System.Windows.Forms.TextBox()
        Me.GroupBoxLimiti4 = New EasyZ4AI.DratefenGroupBox()
        Me.Label58 = New System.Windows.Forms.Label()
        Me.nudInizioScala4 = New System.Windows.Forms.NumericUpDown()
        Me.tbUnitaMisuraIn4 = New System.Windows.Forms.TextBox()
        Me.Label60 = New System.Windows.Forms.Label()
        Me.nudFineScala4 = New System.Windows.Forms.NumericUpDown()
        Me.tbUnitaMisuraFi4 = New System.Windows.Forms.TextBox()
        Me.GroupBoxLimitiMisura1 = New EasyZ4AI.DratefenGroupBox()
        Me.Label68 = New System.Windows.Forms.Label()
        Me.txtInizioScalaIngresso1 = New System.Windows.Forms.TextBox()
        Me.nudInizioScalaIngresso1 = New System.Windows.Forms.NumericUpDown()
        Me.Label69 = New System.Windows.Forms.Label()
        Me.txtFineScalaIngresso1 = New System.Windows.Forms.TextBox()
        Me.nudFineScalaIngresso1 = New System.Windows.Forms.NumericUpDown()
        Me.GroupBoxLimitiMisura2 = New EasyZ4AI.DratefenGroupBox()
        Me.Label64 = New System.Windows.Forms.Label()
        Me.txtInizioScalaIngresso2 = New System.Windows.Forms.TextBox()
        Me.nudInizioScalaIngresso2 = New System.Windows.Forms.NumericUpDown()
        Me.Label65 = New System.Windows.Forms.Label()
        Me.txtFineScalaIngresso2 = New System.Windows.Forms.TextBox()
        Me.nudFineScalaIngresso2 = New System.Windows.Forms.NumericUpDown()
        Me.GroupBoxLimitiMisura3 = New EasyZ4AI.DratefenGroupBox()
        Me.Label72 = New System.Windows.Forms.Label()
        Me.txtInizioScalaIngresso3 = New System.Windows.Forms.TextBox()
        Me.nudInizioScalaIngresso3 = New System.Windows.Forms.NumericUpDown()
        Me.Label73 = New System.Windows.Forms.Label()
        Me.txtFineScalaIngresso3 = New System.Windows.Forms.TextBox()
        Me.nudFineScalaIngresso3 = New System.Windows.Forms.NumericUpDown()
        Me.GroupBoxLimitiMisura4 = New EasyZ4AI.DratefenGroupBox()
        Me.Label78 = New System.Windows.Forms.Label()
        Me.txtInizioScalaIngresso4 = New System.Windows.Forms.TextBox()
        Me.nudInizioScalaIngresso4 = New System.Windows.Forms.NumericUpDown()
        Me.Label79 = New System.Windows.Forms.Label()
        Me.txtFineScalaIngresso4 = New System.Windows.Forms.TextBox()
        Me.nudFineScalaIngresso4 = New System.Windows.Forms.NumericUpDown()
        Me.Label131 = New System.Windows.Forms.Label()
        Me.Label42 = New System.Windows.Forms.Label()
        Me.picSwitchAnalog1 = New System.Windows.Forms.PictureBox()
        Me.picSwitchAnalog2 = New System.Windows.Forms.PictureBox()
        Me.picSwitchAnalog3 = New System.Windows.Forms.PictureBox()
        Me.picSwitchAnalog4 = New System.Windows.Forms.PictureBox()
        Me.picSwitchAddr1 = New System.Windows.Forms.PictureBox()
        Me.labelSwitchAddr1 = New System.Windows.Forms.Label()
        Me.picSwitchAddr2 = New System.Windows.Forms.PictureBox()
        Me.labelSwitchAddr2 = New System.Windows.Forms.Label()
        Me.picSwitchAddr3 = New System.Windows.Forms.PictureBox()
        Me.labelSwitchAddr3 = New System.Windows.Forms.Label()
        Me.picSwitchAddr4 = New System.Windows.Forms.PictureBox()
        Me.labelSwitchAddr4 = New System.Windows.Forms.Label()
        Me.picSwitchAddr5 = New System.Windows.Forms.PictureBox()
        Me.labelSwitchAddr5 = New System.Windows.Forms.Label()
        Me.picSwitchAddr6 = New System.Windows.Forms.PictureBox()
        Me.labelSwitchAddr6 = New System.Windows.Forms.Label()
        Me.picSwitchAddr7 = New System.Windows.Forms.PictureBox()
        Me.labelSwitchAddr7 = New System.Windows.Forms.Label()
        Me.picSwitchAddr8 = New System.Windows.Forms.PictureBox()
        Me.labelSwitchAddr8 = New System.Windows.Forms.Label()
        Me.picSwitchAddr9 = New System.Windows.Forms.PictureBox()
        Me.labelSwitchAddr9 = New System.Windows.Forms.Label()
        Me.picSwitchAddr10 = New System.Windows.Forms.PictureBox()
        Me.labelSwitchAddr10 = New System.Windows.Forms.Label()
        Me.LabelBaud = New System.Windows.Forms.Label()
        Me.LabelAddr = New System.Windows.Forms.Label()
        Me.Btn_InviaCfg = New System.Windows.Forms.Button()
        Me.pBar1 = New System.Windows.Forms.ProgressBar()
        Me.btnSaveCfgFile = New System.Windows.Forms.Button()
        Me.ButtonTornaMenuCfg = New System.Windows.Forms.Button()
        Me.btnNuovaCfg = New System.Windows.Forms.Button()
        Me.btnModCfg = New System.Windows.Forms.Button()
        Me.btnTestCfg = New System.Windows.Forms.Button()
        Me.btnLoadFile = New System.Windows.Forms.Button()
        Me.btnLoadStrum = New System.Windows.Forms.Button()
        Me.pBar2 = New System.Windows.Forms.ProgressBar()
        Me.btnSendStrum = New System.Windows.Forms.Button()
        Me.btnChangeCfg = New System.Windows.Forms.Button()
        Me.btnSendMultipleStrum = New System.Windows.Forms.Button()
        Me.pBar3 = New System.Windows.Forms.ProgressBar()
        Me.Label113 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.gbTestConf1 = New EasyZ4AI.DratefenGroupBox()
        Me.tbTipoIng1 = New System.Windows.Forms.TextBox()
        Me.tbMisuraScalata1 = New System.Windows.Forms.TextBox()
        Me.tbMisuraADC1 = New System.Windows.Forms.TextBox()
        Me.gbTestConf2 = New EasyZ4AI.DratefenGroupBox()
        Me.tbTipoIng2 = New System.Windows.Forms.TextBox()
        Me.tbMisuraScalata2 = New System.Windows.Forms.TextBox()
        Me.tbMisuraADC2 = New System.Windows.Forms.TextBox()
        Me.gbTestConf3 = New EasyZ4AI.DratefenGroupBox()
        Me.tbTipoIng3 = New System.Windows.Forms.TextBox()
        Me.tbMisuraScalata3 = New System.Windows.Forms.TextBox()
        Me.tbMisuraADC3 = New System.Windows.Forms.TextBox()
        Me.gbTestConf4 = New EasyZ4AI.DratefenGroupBox()
        Me.tbTipoIng4 = New System.Windows.Forms.TextBox()
        Me.tbMisuraScalata4 = New System.Windows.Forms.TextBox()
        Me.tbMisuraADC4 = New System.Windows.Forms.TextBox()
        Me.Label93 = New System.Windows.Forms.Label()
        Me.Label92 = New System.Windows.Forms.Label()
        Me.picLedErroreOverflow1 = New System.Windows.Forms.PictureBox()
        Me.picLedErroreUnderflow1 = New System.Windows.Forms.PictureBox()
        Me.picLedErroreOverflow2 = New System.Windows.Forms.PictureBox()
        Me.picLedErroreUnderflow2 = New System.Windows.Forms.PictureBox()
        Me.picLedErroreOverflow3 = New System.Windows.Forms.PictureBox()
        Me.picLedErroreUnderflow3 = New System.Windows.Forms.PictureBox()
        Me.picLedErroreOverflow4 = New System.Windows.Forms.PictureBox()
        Me.picLedErroreUnderflow4 = New System.Windows.Forms.PictureBox()
        Me.Label81 = New System.Windows.Forms.Label()
        Me.picLedErroreConfig = New System.Windows.Forms.PictureBox()
        Me.Label95 = New System.Windows.Forms.Label()
        Me.picLedErroreADC = New System.Windows.Forms.PictureBox()
        Me.pBarReading = New System.Windows.Forms.ProgressBar()
        Me.Label109 = New System.Windows.Forms.Label()
        Me.cmbModbusCom = New System.Windows.Forms.ComboBox()
        Me.Label110 = New System.Windows.Forms.Label()
        Me.cmbModbusBaud = New System.Windows.Forms.ComboBox()
        Me.Label111 = New System.Windows.Forms.Label()
        Me.cmbModbusParity = New System.Windows.Forms.ComboBox()
        Me.Label112 = New System.Windows.Forms.Label()
        Me.numModbusAddr = New System.Windows.Forms.NumericUpDown()
        Me.Label148 = New System.Windows.Forms.Label()
        Me.cmbMBon = New System.Windows.Forms.ComboBox()
        Me.DratefenGroupBoxProtocol = New EasyZ4AI.DratefenGroupBox()
        Me.Label139 = New System.Windows.Forms.Label()
        Me.NumericUpDownModbusNewAddr = New System.Windows.Forms.NumericUpDown()
        Me.Label133 = New System.Windows.Forms.Label()
        Me.ComboBoxNewBaud = New System.Windows.Forms.ComboBox()
        Me.Label119 = New System.Windows.Forms.Label()
        Me.ComboBoxNewParity = New System.Windows.Forms.ComboBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.ComboBoxDelay = New System.Windows.Forms.ComboBox()
        Me.gbFiltraggioIng1 = New EasyZ4AI.DratefenGroupBox()
        Me.trbarLivelloFiltro1 = New System.Windows.Forms.TrackBar()
        Me.TextboxLivello1 = New System.Windows.Forms.TextBox()
        Me.gbFiltraggioIng2 = New EasyZ4AI.DratefenGroupBox()
        Me.trbarLivelloFiltro2 = New System.Windows.Forms.TrackBar()
        Me.TextboxLivello2 = New System.Windows.Forms.TextBox()
        Me.gbFiltraggioIng3 = New EasyZ4AI.DratefenGroupBox()
        Me.trbarLivelloFiltro3 = New System.Windows.Forms.TrackBar()
        Me.TextboxLivello3 = New System.Windows.Forms.TextBox()
        Me.gbFiltraggioIng4 = New EasyZ4AI.DratefenGroupBox()
        Me.trbarLivelloFiltro4 = New System.Windows.Forms.TrackBar()
        Me.TextboxLivello4 = New System.Windows.Forms.TextBox()
        Me.Label130 = New System.Windows.Forms.Label()
        Me.ComboBoxSpeed = New System.Windows.Forms.ComboBox()
        Me.Label118 = New System.Windows.Forms.Label()
        Me.picSwitchAnalogSuccessivi1 = New System.Windows.Forms.PictureBox()
        Me.picSwitchAnalogSuccessivi2 = New System.Windows.Forms.PictureBox()
        Me.picSwitchAnalogSuccessivi3 = New System.Windows.Forms.PictureBox()
        Me.picSwitchAnalogSuccessivi4 = New System.Windows.Forms.PictureBox()
        Me.Label181 = New System.Windows.Forms.Label()
        Me.numAddrSendMult = New System.Windows.Forms.NumericUpDown()
        Me.btn_sendClone = New System.Windows.Forms.Button()
        Me.pBarMult = New System.Windows.Forms.ProgressBar()
        Me.Label_versione = New System.Windows.Forms.Label()
        Me.txtStato = New System.Windows.Forms.TextBox()
        Me.btnAvanti = New System.Windows.Forms.Button()
        Me.btnHelp = New System.Windows.Forms.Button()
        Me.ButtonHome = New System.Windows.Forms.Button()
        Me.btnIndietro = New System.Windows.Forms.Button()
        Me.Timer2 = New System.Windows.Forms.Timer(Me.components)
        Me.Timer3 = New System.Windows.Forms.Timer(Me.components)
        Me.Timer4 = New System.Windows.Forms.Timer(Me.components)
        Me.MenuStrip1.SuspendLayout()
        Me.TabControl1.SuspendLayout()
        Me.SuspendLayout()
        '
        'MenuStrip1
        '
        Me.MenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.FileToolStripMenuItem1, Me.LinguaToolStripMenuItem1, Me.InformazioniToolStripMenuItem1})
        Me.MenuStrip1.Location = New System.Drawing.Point(0, 0)
        Me.MenuStrip1.Name = "MenuStrip1"
        Me.MenuStrip1.Size = New System.Drawing.Size(640, 24)
        '
        'FileToolStripMenuItem1
        '
        Me.FileToolStripMenuItem1.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {CartellaLavoroToolStripMenuItem, Me.ExitToolStripMenuItem})
        Me.FileToolStripMenuItem1.Name = "FileToolStripMenuItem1"
        resources.ApplyResources(Me.FileToolStripMenuItem1, "FileToolStripMenuItem1")
        '
        'CartellaLavoroToolStripMenuItem
        '
        CartellaLavoroToolStripMenuItem.Name = "CartellaLavoroToolStripMenuItem"
        resources.ApplyResources(CartellaLavoroToolStripMenuItem, "CartellaLavoroToolStripMenuItem")
        AddHandler CartellaLavoroToolStripMenuItem.Click, AddressOf Me.CartellaLavoroToolStripMenuItem_Click
        '
        'ExitToolStripMenuItem
        '
        Me.ExitToolStripMenuItem.Name = "ExitToolStripMenuItem"
        resources.ApplyResources(Me.ExitToolStripMenuItem, "ExitToolStripMenuItem")
        '
        'LinguaToolStripMenuItem1
        '
        Me.LinguaToolStripMenuItem1.Name = "LinguaToolStripMenuItem1"
        resources.ApplyResources(Me.LinguaToolStripMenuItem1, "LinguaToolStripMenuItem1")
        '
        'InformazioniToolStripMenuItem1
        '
        Me.InformazioniToolStripMenuItem1.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.HelpToolStripMenuItem1, Me.ControllaAggiornamentoToolStripMenuItem1})
        Me.InformazioniToolStripMenuItem1.Name = "InformazioniToolStripMenuItem1"
        resources.ApplyResources(Me.InformazioniToolStripMenuItem1, "InformazioniToolStripMenuItem1")
        '
        'HelpToolStripMenuItem1
        '
        Me.HelpToolStripMenuItem1.Name = "HelpToolStripMenuItem1"
        resources.ApplyResources(Me.HelpToolStripMenuItem1, "HelpToolStripMenuItem1")
        '
        'ControllaAggiornamentoToolStripMenuItem1
        '
        Me.ControllaAggiornamentoToolStripMenuItem1.Name = "ControllaAggiornamentoToolStripMenuItem1"
        resources.ApplyResources(Me.ControllaAggiornamentoToolStripMenuItem1, "ControllaAggiornamentoToolStripMenuItem1")
        '
        'TabControl1
        '
        Me.TabControl1.Controls.Add(Me.TabPage35)
        Me.TabControl1.Controls.Add(Me.TabPage30)
        Me.TabControl1.Controls.Add(Me.TabPage31)
        Me.TabControl1.Controls.Add(Me.TabPage2)
        Me.TabControl1.Controls.Add(Me.TabPage3)
        Me.TabControl1.Controls.Add(Me.TabPage4)
        Me.TabControl1.Controls.Add(Me.TabPage26)
        Me.TabControl1.Controls.Add(Me.TabPage27)
        Me.TabControl1.Controls.Add(Me.TabPage28)
        Me.TabControl1.Controls.Add(Me.TabPage29)
        Me.TabControl1.Controls.Add(Me.TabPage33)
        Me.TabControl1.Controls.Add(Me.TabPage1)
        Me.TabControl1.Controls.Add(Me.TabPage9)
        Me.TabControl1.Controls.Add(Me.TabPage5)
        Me.TabControl1.Controls.Add(Me.TabPage6)
        Me.TabControl1.Controls.Add(Me.TabPage7)
        Me.TabControl1.Controls.Add(Me.TabPage8)
        Me.TabControl1.Controls.Add(Me.TabPage10)
        Me.TabControl1.Location = New System.Drawing.Point(12, 27)
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.SelectedIndex = 0
        Me.TabControl1.Size = New System.Drawing.Size(616, 390)
        '
        'TabPage35
        '
        Me.TabPage35.Controls.Add(Me.Label123)
        Me.TabPage35.Name = "TabPage35"
        '
        'TabPage30
        '
        Me.TabPage30.Controls.Add(Me.btnRicercaAut)
        Me.TabPage30.Controls.Add(Me.btnRicercaMan)
        Me.TabPage30.Controls.Add(Me.btnOffline)
        Me.TabPage30.Name = "TabPage30"
        '
        'TabPage31
        '
        Me.TabPage31.Controls.Add(Me.Label106)
        Me.TabPage31.Controls.Add(Me.pBarRicercaAut)
        Me.TabPage31.Controls.Add(Me.btnStopRicAut)
        Me.TabPage31.Name = "TabPage31"
        '
        'TabPage2
        '
        Me.TabPage2.Controls.Add(Me.Label7)
        Me.TabPage2.Controls.Add(Me.ComboBoxIN1Type)
        Me.TabPage2.Controls.Add(Me.Label41)
        Me.TabPage2.Controls.Add(Me.ComboBoxIN2Type)
        Me.TabPage2.Controls.Add(Me.Label43)
        Me.TabPage2.Controls.Add(Me.ComboBoxIN3Type)
        Me.TabPage2.Controls.Add(Me.Label14)
        Me.TabPage2.Controls.Add(Me.ComboBoxIN4Type)
        Me.TabPage2.Name = "TabPage2"
        '
        'TabPage3
        '
        Me.TabPage3.Controls.Add(Me.GroupBoxLimiti1)
        Me.TabPage3.Controls.Add(Me.GroupBoxLimiti2)
        Me.TabPage3.Controls.Add(Me.GroupBoxLimiti3)
        Me.TabPage3.Controls.Add(Me.GroupBoxLimiti4)
        Me.TabPage3.Name = "TabPage3"
        '
        'TabPage4
        '
        Me.TabPage4.Controls.Add(Me.GroupBoxLimitiMisura1)
        Me.TabPage4.Controls.Add(Me.GroupBoxLimitiMisura2)
        Me.TabPage4.Controls.Add(Me.GroupBoxLimitiMisura3)
        Me.TabPage4.Controls.Add(Me.GroupBoxLimitiMisura4)
        Me.TabPage4.Name = "TabPage4"
        '
        'TabPage26
        '
        Me.TabPage26.Controls.Add(Me.Label131)
        Me.TabPage26.Controls.Add(Me.Label42)
        Me.TabPage26.Controls.Add(Me.picSwitchAnalog1)
        Me.TabPage26.Controls.Add(Me.picSwitchAnalog2)
        Me.TabPage26.Controls.Add(Me.picSwitchAnalog3)
        Me.TabPage26.Controls.Add(Me.picSwitchAnalog4)
        Me.TabPage26.Controls.Add(Me.picSwitchAddr1)
        Me.TabPage26.Controls.Add(Me.labelSwitchAddr1)
        Me.TabPage26.Controls.Add(Me.picSwitchAddr2)
        Me.TabPage26.Controls.Add(Me.labelSwitchAddr2)
        Me.TabPage26.Controls.Add(Me.picSwitchAddr3)
        Me.TabPage26.Controls.Add(Me.labelSwitchAddr3)
        Me.TabPage26.Controls.Add(Me.picSwitchAddr4)
        Me.TabPage26.Controls.Add(Me.labelSwitchAddr4)
        Me.TabPage26.Controls.Add(Me.picSwitchAddr5)
        Me.TabPage26.Controls.Add(Me.labelSwitchAddr5)
        Me.TabPage26.Controls.Add(Me.picSwitchAddr6)
        Me.TabPage26.Controls.Add(Me.labelSwitchAddr6)
        Me.TabPage26.Controls.Add(Me.picSwitchAddr7)
        Me.TabPage26.Controls.Add(Me.labelSwitchAddr7)
        Me.TabPage26.Controls.Add(Me.picSwitchAddr8)
        Me.TabPage26.Controls.Add(Me.labelSwitchAddr8)
        Me.TabPage26.Controls.Add(Me.picSwitchAddr9)
        Me.TabPage26.Controls.Add(Me.labelSwitchAddr9)
        Me.TabPage26.Controls.Add(Me.picSwitchAddr10)
        Me.TabPage26.Controls.Add(Me.labelSwitchAddr10)
        Me.TabPage26.Controls.Add(Me.LabelBaud)
        Me.TabPage26.Controls.Add(Me.LabelAddr)
        Me.TabPage26.Controls.Add(Me.Btn_InviaCfg)
        Me.TabPage26.Controls.Add(Me.pBar1)
        Me.TabPage26.Controls.Add(Me.btnSaveCfgFile)
        Me.TabPage26.Controls.Add(Me.ButtonTornaMenuCfg)
        Me.TabPage26.Name = "TabPage26"
        '
        'TabPage27
        '
        Me.TabPage27.Controls.Add(Me.btnNuovaCfg)
        Me.TabPage27.Controls.Add(Me.btnModCfg)
        Me.TabPage27.Controls.Add(Me.btnTestCfg)
        Me.TabPage27.Name = "TabPage27"
        '
        'TabPage28
        '
        Me.TabPage28.Controls.Add(Me.btnLoadFile)
        Me.TabPage28.Controls.Add(Me.btnLoadStrum)
        Me.TabPage28.Controls.Add(Me.pBar2)
        Me.TabPage28.Name = "TabPage28"
        '
        'TabPage29
        '
        Me.TabPage29.Controls.Add(Me.btnSendStrum)
        Me.TabPage29.Controls.Add(Me.btnChangeCfg)
        Me.TabPage29.Controls.Add(Me.btnSendMultipleStrum)
        Me.TabPage29.Controls.Add(Me.pBar3)
        Me.TabPage29.Name = "TabPage29"
        '
        'TabPage33
        '
        Me.TabPage33.Controls.Add(Me.Label113)
        Me.TabPage33.Controls.Add(Me.Label2)
        Me.TabPage33.Controls.Add(Me.Label12)
        Me.TabPage33.Controls.Add(Me.gbTestConf1)
        Me.TabPage33.Controls.Add(Me.gbTestConf2)
        Me.TabPage33.Controls.Add(Me.gbTestConf3)
        Me.TabPage33.Controls.Add(Me.gbTestConf4)
        Me.TabPage33.Controls.Add(Me.Label93)
        Me.TabPage33.Controls.Add(Me.Label92)
        Me.TabPage33.Controls.Add(Me.picLedErroreOverflow1)
        Me.TabPage33.Controls.Add(Me.picLedErroreUnderflow1)
        Me.TabPage33.Controls.Add(Me.picLedErroreOverflow2)
        Me.TabPage33.Controls.Add(Me.picLedErroreUnderflow2)
        Me.TabPage33.Controls.Add(Me.picLedErroreOverflow3)
        Me.TabPage33.Controls.Add(Me.picLedErroreUnderflow3)
        Me.TabPage33.Controls.Add(Me.picLedErroreOverflow4)
        Me.TabPage33.Controls.Add(Me.picLedErroreUnderflow4)
        Me.TabPage33.Controls.Add(Me.Label81)
        Me.TabPage33.Controls.Add(Me.picLedErroreConfig)
        Me.TabPage33.Controls.Add(Me.Label95)
        Me.TabPage33.Controls.Add(Me.picLedErroreADC)
        Me.TabPage33.Controls.Add(Me.pBarReading)
        Me.TabPage33.Name = "TabPage33"
        '
        'TabPage1
        '
        Me.TabPage1.Controls.Add(Me.Label109)
        Me.TabPage1.Controls.Add(Me.cmbModbusCom)
        Me.TabPage1.Controls.Add(Me.Label110)
        Me.TabPage1.Controls.Add(Me.cmbModbusBaud)
        Me.TabPage1.Controls.Add(Me.Label111)
        Me.TabPage1.Controls.Add(Me.cmbModbusParity)
        Me.TabPage1.Controls.Add(Me.Label112)
        Me.TabPage1.Controls.Add(Me.numModbusAddr)
        Me.TabPage1.Name = "TabPage1"
        '
        'TabPage9
        '
        Me.TabPage9.Controls.Add(Me.Label148)
        Me.TabPage9.Controls.Add(Me.cmbMBon)
        Me.TabPage9.Controls.Add(Me.DratefenGroupBoxProtocol)
        Me.TabPage9.Name = "TabPage9"
        '
        'TabPage5
        '
        Me.TabPage5.Controls.Add(Me.gbFiltraggioIng1)
        Me.TabPage5.Controls.Add(Me.gbFiltraggioIng2)
        Me.TabPage5.Controls.Add(Me.gbFiltraggioIng3)
        Me.TabPage5.Controls.Add(Me.gbFiltraggioIng4)
        Me.TabPage5.Controls.Add(Me.Label130)
        Me.TabPage5.Controls.Add(Me.ComboBoxSpeed)
        Me.TabPage5.Name = "TabPage5"
        '
        'TabPage6
        '
        Me.TabPage6.Name = "TabPage6"
        '
        'TabPage7
        '
        Me.TabPage7.Name = "TabPage7"
        '
        'TabPage8
        '
        Me.TabPage8.Name = "TabPage8"
        '
        'TabPage10
        '
        Me.TabPage10.Controls.Add(Me.Label118)
        Me.TabPage10.Controls.Add(Me.picSwitchAnalogSuccessivi1)
        Me.TabPage10.Controls.Add(Me.picSwitchAnalogSuccessivi2)
        Me.TabPage10.Controls.Add(Me.picSwitchAnalogSuccessivi3)
        Me.TabPage10.Controls.Add(Me.picSwitchAnalogSuccessivi4)
        Me.TabPage10.Controls.Add(Me.Label181)
        Me.TabPage10.Controls.Add(Me.numAddrSendMult)
        Me.TabPage10.Controls.Add(Me.btn_sendClone)
        Me.TabPage10.Controls.Add(Me.pBarMult)
        Me.TabPage10.Name = "TabPage10"
        '
        'Label123
        '
        Me.Label123.Location = New System.Drawing.Point(20, 20)
        Me.Label123.Name = "Label123"
        Me.Label123.Size = New System.Drawing.Size(560, 120)
        resources.ApplyResources(Me.Label123, "Label123")
        '
        'btnRicercaAut
        '
        Me.btnRicercaAut.Location = New System.Drawing.Point(20, 20)
        Me.btnRicercaAut.Name = "btnRicercaAut"
        Me.btnRicercaAut.Size = New System.Drawing.Size(250, 40)
        resources.ApplyResources(Me.btnRicercaAut, "btnRicercaAut")
        '
        'btnRicercaMan
        '
        Me.btnRicercaMan.Location = New System.Drawing.Point(20, 70)
        Me.btnRicercaMan.Name = "btnRicercaMan"
        Me.btnRicercaMan.Size = New System.Drawing.Size(250, 40)
        resources.ApplyResources(Me.btnRicercaMan, "btnRicercaMan")
        '
        'btnOffline
        '
        Me.btnOffline.Location = New System.Drawing.Point(20, 120)
        Me.btnOffline.Name = "btnOffline"
        Me.btnOffline.Size = New System.Drawing.Size(250, 40)
        resources.ApplyResources(Me.btnOffline, "btnOffline")
        '
        'Label106
        '
        Me.Label106.Location = New System.Drawing.Point(20, 20)
        Me.Label106.Name = "Label106"
        Me.Label106.Size = New System.Drawing.Size(400, 20)
        resources.ApplyResources(Me.Label106, "Label106")
        '
        'pBarRicercaAut
        '
        Me.pBarRicercaAut.Location = New System.Drawing.Point(20, 50)
        Me.pBarRicercaAut.Name = "pBarRicercaAut"
        Me.pBarRicercaAut.Size = New System.Drawing.Size(400, 23)
        '
        'btnStopRicAut
        '
        Me.btnStopRicAut.Location = New System.Drawing.Point(20, 90)
        Me.btnStopRicAut.Name = "btnStopRicAut"
        Me.btnStopRicAut.Size = New System.Drawing.Size(100, 30)
        resources.ApplyResources(Me.btnStopRicAut, "btnStopRicAut")
        '
        'Label7
        '
        Me.Label7.Location = New System.Drawing.Point(20, 20)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(120, 20)
        resources.ApplyResources(Me.Label7, "Label7")
        '
        'ComboBoxIN1Type
        '
        Me.ComboBoxIN1Type.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBoxIN1Type.Items.AddRange(New Object() {resources.GetString("ComboBoxIN1Type.Items"), resources.GetString("ComboBoxIN1Type.Items1"), resources.GetString("ComboBoxIN1Type.Items2")})
        Me.ComboBoxIN1Type.Location = New System.Drawing.Point(150, 17)
        Me.ComboBoxIN1Type.Name = "ComboBoxIN1Type"
        Me.ComboBoxIN1Type.Size = New System.Drawing.Size(200, 21)
        '
        'Label41
        '
        Me.Label41.Location = New System.Drawing.Point(20, 60)
        Me.Label41.Name = "Label41"
        Me.Label41.Size = New System.Drawing.Size(120, 20)
        resources.ApplyResources(Me.Label41, "Label41")
        '
        'ComboBoxIN2Type
        '
        Me.ComboBoxIN2Type.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBoxIN2Type.Items.AddRange(New Object() {resources.GetString("ComboBoxIN2Type.Items"), resources.GetString("ComboBoxIN2Type.Items1"), resources.GetString("ComboBoxIN2Type.Items2")})
        Me.ComboBoxIN2Type.Location = New System.Drawing.Point(150, 57)
        Me.ComboBoxIN2Type.Name = "ComboBoxIN2Type"
        Me.ComboBoxIN2Type.Size = New System.Drawing.Size(200, 21)
        '
        'Label43
        '
        Me.Label43.Location = New System.Drawing.Point(20, 100)
        Me.Label43.Name = "Label43"
        Me.Label43.Size = New System.Drawing.Size(120, 20)
        resources.ApplyResources(Me.Label43, "Label43")
        '
        'ComboBoxIN3Type
        '
        Me.ComboBoxIN3Type.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBoxIN3Type.Items.AddRange(New Object() {resources.GetString("ComboBoxIN3Type.Items"), resources.GetString("ComboBoxIN3Type.Items1"), resources.GetString("ComboBoxIN3Type.Items2")})
        Me.ComboBoxIN3Type.Location = New System.Drawing.Point(150, 97)
        Me.ComboBoxIN3Type.Name = "ComboBoxIN3Type"
        Me.ComboBoxIN3Type.Size = New System.Drawing.Size(200, 21)
        '
        'Label14
        '
        Me.Label14.Location = New System.Drawing.Point(20, 140)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(120, 20)
        resources.ApplyResources(Me.Label14, "Label14")
        '
        'ComboBoxIN4Type
        '
        Me.ComboBoxIN4Type.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBoxIN4Type.Items.AddRange(New Object() {resources.GetString("ComboBoxIN4Type.Items"), resources.GetString("ComboBoxIN4Type.Items1"), resources.GetString("ComboBoxIN4Type.Items2")})
        Me.ComboBoxIN4Type.Location = New System.Drawing.Point(150, 137)
        Me.ComboBoxIN4Type.Name = "ComboBoxIN4Type"
        Me.ComboBoxIN4Type.Size = New System.Drawing.Size(200, 21)
        '
        'GroupBoxLimiti1
        '
        Me.GroupBoxLimiti1.Controls.Add(Me.Label9)
        Me.GroupBoxLimiti1.Controls.Add(Me.nudInizioScala1)
        Me.GroupBoxLimiti1.Controls.Add(Me.tbUnitaMisuraIn1)
        Me.GroupBoxLimiti1.Controls.Add(Me.Label67)
        Me.GroupBoxLimiti1.Controls.Add(Me.nudFineScala1)
        Me.GroupBoxLimiti1.Controls.Add(Me.tbUnitaMisuraFi1)
        Me.GroupBoxLimiti1.Location = New System.Drawing.Point(10, 10)
        Me.GroupBoxLimiti1.Name = "GroupBoxLimiti1"
        Me.GroupBoxLimiti1.Size = New System.Drawing.Size(285, 100)
        resources.ApplyResources(Me.GroupBoxLimiti1, "GroupBoxLimiti1")
        '
        'Label9
        '
        Me.Label9.Location = New System.Drawing.Point(10, 28)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(100, 20)
        resources.ApplyResources(Me.Label9, "Label9")
        '
        'nudInizioScala1
        '
        Me.nudInizioScala1.Location = New System.Drawing.Point(120, 25)
        Me.nudInizioScala1.Maximum = New Decimal(New Integer() {20000, 0, 0, 0})
        Me.nudInizioScala1.Minimum = New Decimal(New Integer() {20000, 0, 0, -2147483648})
        Me.nudInizioScala1.Name = "nudInizioScala1"
        Me.nudInizioScala1.Size = New System.Drawing.Size(90, 20)
        '
        'tbUnitaMisuraIn1
        '
        Me.tbUnitaMisuraIn1.Location = New System.Drawing.Point(215, 25)
        Me.tbUnitaMisuraIn1.Name = "tbUnitaMisuraIn1"
        Me.tbUnitaMisuraIn1.ReadOnly = True
        Me.tbUnitaMisuraIn1.Size = New System.Drawing.Size(50, 20)
        '
        'Label67
        '
        Me.Label67.Location = New System.Drawing.Point(10, 63)
        Me.Label67.Name = "Label67"
        Me.Label67.Size = New System.Drawing.Size(100, 20)
        resources.ApplyResources(Me.Label67, "Label67")
        '
        'nudFineScala1
        '
        Me.nudFineScala1.Location = New System.Drawing.Point(120, 60)
        Me.nudFineScala1.Maximum = New Decimal(New Integer() {20000, 0, 0, 0})
        Me.nudFineScala1.Minimum = New Decimal(New Integer() {20000, 0, 0, -2147483648})
        Me.nudFineScala1.Name = "nudFineScala1"
        Me.nudFineScala1.Size = New System.Drawing.Size(90, 20)
        '
        'tbUnitaMisuraFi1
        '
        Me.tbUnitaMisuraFi1.Location = New System.Drawing.Point(215, 60)
        Me.tbUnitaMisuraFi1.Name = "tbUnitaMisuraFi1"
        Me.tbUnitaMisuraFi1.ReadOnly = True
        Me.tbUnitaMisuraFi1.Size = New System.Drawing.Size(50, 20)
        '
        'GroupBoxLimiti2
        '
        Me.GroupBoxLimiti2.Controls.Add(Me.Label48)
        Me.GroupBoxLimiti2.Controls.Add(Me.nudInizioScala2)
        Me.GroupBoxLimiti2.Controls.Add(Me.tbUnitaMisuraIn2)
        Me.GroupBoxLimiti2.Controls.Add(Me.Label54)
        Me.GroupBoxLimiti2.Controls.Add(Me.nudFineScala2)
        Me.GroupBoxLimiti2.Controls.Add(Me.tbUnitaMisuraFi2)
        Me.GroupBoxLimiti2.Location = New System.Drawing.Point(305, 10)
        Me.GroupBoxLimiti2.Name = "GroupBoxLimiti2"
        Me.GroupBoxLimiti2.Size = New System.Drawing.Size(285, 100)
        resources.ApplyResources(Me.GroupBoxLimiti2, "GroupBoxLimiti2")
        '
        'Label48
        '
        Me.Label48.Location = New System.Drawing.Point(10, 28)
        Me.Label48.Name = "Label48"
        Me.Label48.Size = New System.Drawing.Size(100, 20)
        resources.ApplyResources(Me.Label48, "Label48")
        '
        'nudInizioScala2
        '
        Me.nudInizioScala2.Location = New System.Drawing.Point(120, 25)
        Me.nudInizioScala2.Maximum = New Decimal(New Integer() {20000, 0, 0, 0})
        Me.nudInizioScala2.Minimum = New Decimal(New Integer() {20000, 0, 0, -2147483648})
        Me.nudInizioScala2.Name = "nudInizioScala2"
        Me.nudInizioScala2.Size = New System.Drawing.Size(90, 20)
        '
        'tbUnitaMisuraIn2
        '
        Me.tbUnitaMisuraIn2.Location = New System.Drawing.Point(215, 25)
        Me.tbUnitaMisuraIn2.Name = "tbUnitaMisuraIn2"
        Me.tbUnitaMisuraIn2.ReadOnly = True
        Me.tbUnitaMisuraIn2.Size = New System.Drawing.Size(50, 20)
        '
        'Label54
        '
        Me.Label54.Location = New System.Drawing.Point(10, 63)
        Me.Label54.Name = "Label54"
        Me.Label54.Size = New System.Drawing.Size(100, 20)
        resources.ApplyResources(Me.Label54, "Label54")
        '
        'nudFineScala2
        '
        Me.nudFineScala2.Location = New System.Drawing.Point(120, 60)
        Me.nudFineScala2.Maximum = New Decimal(New Integer() {20000, 0, 0, 0})
        Me.nudFineScala2.Minimum = New Decimal(New Integer() {20000, 0, 0, -2147483648})
        Me.nudFineScala2.Name = "nudFineScala2"
        Me.nudFineScala2.Size = New System.Drawing.Size(90, 20)
        '
        'tbUnitaMisuraFi2
        '
        Me.tbUnitaMisuraFi2.Location = New System.Drawing.Point(215, 60)
        Me.tbUnitaMisuraFi2.Name = "tbUnitaMisuraFi2"
        Me.tbUnitaMisuraFi2.ReadOnly = True
        Me.tbUnitaMisuraFi2.Size = New System.Drawing.Size(50, 20)
        '
        'GroupBoxLimiti3
        '
        Me.GroupBoxLimiti3.Controls.Add(Me.Label55)
        Me.GroupBoxLimiti3.Controls.Add(Me.nudInizioScala3)
        Me.GroupBoxLimiti3.Controls.Add(Me.tbUnitaMisuraIn3)
        Me.GroupBoxLimiti3.Controls.Add(Me.Label57)
        Me.GroupBoxLimiti3.Controls.Add(Me.nudFineScala3)
        Me.GroupBoxLimiti3.Controls.Add(Me.tbUnitaMisuraFi3)
        Me.GroupBoxLimiti3.Location = New System.Drawing.Point(10, 120)
        Me.GroupBoxLimiti3.Name = "GroupBoxLimiti3"
        Me.GroupBoxLimiti3.Size = New System.Drawing.Size(285, 100)
        resources.ApplyResources(Me.GroupBoxLimiti3, "GroupBoxLimiti3")
        '
        'Label55
        '
        Me.Label55.Location = New System.Drawing.Point(10, 28)
        Me.Label55.Name = "Label55"
        Me.Label55.Size = New System.Drawing.Size(100, 20)
        resources.ApplyResources(Me.Label55, "Label55")
        '
        'nudInizioScala3
        '
        Me.nudInizioScala3.Location = New System.Drawing.Point(120, 25)
        Me.nudInizioScala3.Maximum = New Decimal(New Integer() {20000, 0, 0, 0})
        Me.nudInizioScala3.Minimum = New Decimal(New Integer() {20000, 0, 0, -2147483648})
        Me.nudInizioScala3.Name = "nudInizioScala3"
        Me.nudInizioScala3.Size = New System.Drawing.Size(90, 20)
        '
        'tbUnitaMisuraIn3
        '
        Me.tbUnitaMisuraIn3.Location = New System.Drawing.Point(215, 25)
        Me.tbUnitaMisuraIn3.Name = "tbUnitaMisuraIn3"
        Me.tbUnitaMisuraIn3.ReadOnly = True
        Me.tbUnitaMisuraIn3.Size = New System.Drawing.Size(50, 20)
        '
        'Label57
        '
        Me.Label57.Location = New System.Drawing.Point(10, 63)
        Me.Label57.Name = "Label57"
        Me.Label57.Size = New System.Drawing.Size(100, 20)
        resources.ApplyResources(Me.Label57, "Label57")
        '
        'nudFineScala3
        '
        Me.nudFineScala3.Location = New System.Drawing.Point(120, 60)
        Me.nudFineScala3.Maximum = New Decimal(New Integer() {20000, 0, 0, 0})
        Me.nudFineScala3.Minimum = New Decimal(New Integer() {20000, 0, 0, -2147483648})
        Me.nudFineScala3.Name = "nudFineScala3"
        Me.nudFineScala3.Size = New System.Drawing.Size(90, 20)
        '
        'tbUnitaMisuraFi3
        '
        Me.tbUnitaMisuraFi3.Location = New System.Drawing.Point(215, 60)
        Me.tbUnitaMisuraFi3.Name = "tbUnitaMisuraFi3"
        Me.tbUnitaMisuraFi3.ReadOnly = True
        Me.tbUnitaMisuraFi3.Size = New System.Drawing.Size(50, 20)
        '
        'GroupBoxLimiti4
        '
        Me.GroupBoxLimiti4.Controls.Add(Me.Label58)
        Me.GroupBoxLimiti4.Controls.Add(Me.nudInizioScala4)
        Me.GroupBoxLimiti4.Controls.Add(Me.tbUnitaMisuraIn4)
        Me.GroupBoxLimiti4.Controls.Add(Me.Label60)
        Me.GroupBoxLimiti4.Controls.Add(Me.nudFineScala4)
        Me.GroupBoxLimiti4.Controls.Add(Me.tbUnitaMisuraFi4)
        Me.GroupBoxLimiti4.Location = New System.Drawing.Point(305, 120)
        Me.GroupBoxLimiti4.Name = "GroupBoxLimiti4"
        Me.GroupBoxLimiti4.Size = New System.Drawing.Size(285, 100)
        resources.ApplyResources(Me.GroupBoxLimiti4, "GroupBoxLimiti4")
        '
        'Label58
        '
        Me.Label58.Location = New System.Drawing.Point(10, 28)
        Me.Label58.Name = "Label58"
        Me.Label58.Size = New System.Drawing.Size(100, 20)
        resources.ApplyResources(Me.Label58, "Label58")
        '
        'nudInizioScala4
        '
        Me.nudInizioScala4.Location = New System.Drawing.Point(120, 25)
        Me.nudInizioScala4.Maximum = New Decimal(New Integer() {20000, 0, 0, 0})
        Me.nudInizioScala4.Minimum = New Decimal(New Integer() {20000, 0, 0, -2147483648})
        Me.nudInizioScala4.Name = "nudInizioScala4"
        Me.nudInizioScala4.Size = New System.Drawing.Size(90, 20)
        '
        'tbUnitaMisuraIn4
        '
        Me.tbUnitaMisuraIn4.Location = New System.Drawing.Point(215, 25)
        Me.tbUnitaMisuraIn4.Name = "tbUnitaMisuraIn4"
        Me.tbUnitaMisuraIn4.ReadOnly = True
        Me.tbUnitaMisuraIn4.Size = New System.Drawing.Size(50, 20)
        '
        'Label60
        '
        Me.Label60.Location = New System.Drawing.Point(10, 63)
        Me.Label60.Name = "Label60"
        Me.Label60.Size = New System.Drawing.Size(100, 20)
        resources.ApplyResources(Me.Label60, "Label60")
        '
        'nudFineScala4
        '
        Me.nudFineScala4.Location = New System.Drawing.Point(120, 60)
        Me.nudFineScala4.Maximum = New Decimal(New Integer() {20000, 0, 0, 0})
        Me.nudFineScala4.Minimum = New Decimal(New Integer() {20000, 0, 0, -2147483648})
        Me.nudFineScala4.Name = "nudFineScala4"
        Me.nudFineScala4.Size = New System.Drawing.Size(90, 20)
        '
        'tbUnitaMisuraFi4
        '
        Me.tbUnitaMisuraFi4.Location = New System.Drawing.Point(215, 60)
        Me.tbUnitaMisuraFi4.Name = "tbUnitaMisuraFi4"
        Me.tbUnitaMisuraFi4.ReadOnly = True
        Me.tbUnitaMisuraFi4.Size = New System.Drawing.Size(50, 20)
        '
        'GroupBoxLimitiMisura1
        '
        Me.GroupBoxLimitiMisura1.Controls.Add(Me.Label68)
        Me.GroupBoxLimitiMisura1.Controls.Add(Me.txtInizioScalaIngresso1)
        Me.GroupBoxLimitiMisura1.Controls.Add(Me.nudInizioScalaIngresso1)
        Me.GroupBoxLimitiMisura1.Controls.Add(Me.Label69)
        Me.GroupBoxLimitiMisura1.Controls.Add(Me.txtFineScalaIngresso1)
        Me.GroupBoxLimitiMisura1.Controls.Add(Me.nudFineScalaIngresso1)
        Me.GroupBoxLimitiMisura1.Location = New System.Drawing.Point(10, 10)
        Me.GroupBoxLimitiMisura1.Name = "GroupBoxLimitiMisura1"
        Me.GroupBoxLimitiMisura1.Size = New System.Drawing.Size(285, 100)
        resources.ApplyResources(Me.GroupBoxLimitiMisura1, "GroupBoxLimitiMisura1")
        '
        'Label68
        '
        Me.Label68.Location = New System.Drawing.Point(10, 28)
        Me.Label68.Name = "Label68"
        Me.Label68.Size = New System.Drawing.Size(90, 20)
        resources.ApplyResources(Me.Label68, "Label68")
        '
        'txtInizioScalaIngresso1
        '
        Me.txtInizioScalaIngresso1.Location = New System.Drawing.Point(100, 25)
        Me.txtInizioScalaIngresso1.Name = "txtInizioScalaIngresso1"
        Me.txtInizioScalaIngresso1.ReadOnly = True
        Me.txtInizioScalaIngresso1.Size = New System.Drawing.Size(80, 20)
        '
        'nudInizioScalaIngresso1
        '
        Me.nudInizioScalaIngresso1.Location = New System.Drawing.Point(190, 25)
        Me.nudInizioScalaIngresso1.Maximum = New Decimal(New Integer() {32767, 0, 0, 0})
        Me.nudInizioScalaIngresso1.Minimum = New Decimal(New Integer() {32768, 0, 0, -2147483648})
        Me.nudInizioScalaIngresso1.Name = "nudInizioScalaIngresso1"
        Me.nudInizioScalaIngresso1.Size = New System.Drawing.Size(80, 20)
        '
        'Label69
        '
        Me.Label69.Location = New System.Drawing.Point(10, 63)
        Me.Label69.Name = "Label69"
        Me.Label69.Size = New System.Drawing.Size(90, 20)
        resources.ApplyResources(Me.Label69, "Label69")
        '
        'txtFineScalaIngresso1
        '
        Me.txtFineScalaIngresso1.Location = New System.Drawing.Point(100, 60)
        Me.txtFineScalaIngresso1.Name = "txtFineScalaIngresso1"
        Me.txtFineScalaIngresso1.ReadOnly = True
        Me.txtFineScalaIngresso1.Size = New System.Drawing.Size(80, 20)
        '
        'nudFineScalaIngresso1
        '
        Me.nudFineScalaIngresso1.Location = New System.Drawing.Point(190, 60)
        Me.nudFineScalaIngresso1.Maximum = New Decimal(New Integer() {32767, 0, 0, 0})
        Me.nudFineScalaIngresso1.Minimum = New Decimal(New Integer() {32768, 0, 0, -2147483648})
        Me.nudFineScalaIngresso1.Name = "nudFineScalaIngresso1"
        Me.nudFineScalaIngresso1.Size = New System.Drawing.Size(80, 20)
        '
        'GroupBoxLimitiMisura2
        '
        Me.GroupBoxLimitiMisura2.Controls.Add(Me.Label64)
        Me.GroupBoxLimitiMisura2.Controls.Add(Me.txtInizioScalaIngresso2)
        Me.GroupBoxLimitiMisura2.Controls.Add(Me.nudInizioScalaIngresso2)
        Me.GroupBoxLimitiMisura2.Controls.Add(Me.Label65)
        Me.GroupBoxLimitiMisura2.Controls.Add(Me.txtFineScalaIngresso2)
        Me.GroupBoxLimitiMisura2.Controls.Add(Me.nudFineScalaIngresso2)
        Me.GroupBoxLimitiMisura2.Location = New System.Drawing.Point(305, 10)
        Me.GroupBoxLimitiMisura2.Name = "GroupBoxLimitiMisura2"
        Me.GroupBoxLimitiMisura2.Size = New System.Drawing.Size(285, 100)
        resources.ApplyResources(Me.GroupBoxLimitiMisura2, "GroupBoxLimitiMisura2")
        '
        'Label64
        '
        Me.Label64.Location = New System.Drawing.Point(10, 28)
        Me.Label64.Name = "Label64"
        Me.Label64.Size = New System.Drawing.Size(90, 20)
        resources.ApplyResources(Me.Label64, "Label64")
        '
        'txtInizioScalaIngresso2
        '
        Me.txtInizioScalaIngresso2.Location = New System.Drawing.Point(100, 25)
        Me.txtInizioScalaIngresso2.Name = "txtInizioScalaIngresso2"
        Me.txtInizioScalaIngresso2.ReadOnly = True
        Me.txtInizioScalaIngresso2.Size = New System.Drawing.Size(80, 20)
        '
        'nudInizioScalaIngresso2
        '
        Me.nudInizioScalaIngresso2.Location = New System.Drawing.Point(190, 25)
        Me.nudInizioScalaIngresso2.Maximum = New Decimal(New Integer() {32767, 0, 0, 0})
        Me.nudInizioScalaIngresso2.Minimum = New Decimal(New Integer() {32768, 0, 0, -2147483648})
        Me.nudInizioScalaIngresso2.Name = "nudInizioScalaIngresso2"
        Me.nudInizioScalaIngresso2.Size = New System.Drawing.Size(80, 20)
        '
        'Label65
        '
        Me.Label65.Location = New System.Drawing.Point(10, 63)
        Me.Label65.Name = "Label65"
        Me.Label65.Size = New System.Drawing.Size(90, 20)
        resources.ApplyResources(Me.Label65, "Label65")
        '
        'txtFineScalaIngresso2
        '
        Me.txtFineScalaIngresso2.Location = New System.Drawing.Point(100, 60)
        Me.txtFineScalaIngresso2.Name = "txtFineScalaIngresso2"
        Me.txtFineScalaIngresso2.ReadOnly = True
        Me.txtFineScalaIngresso2.Size = New System.Drawing.Size(80, 20)
        '
        'nudFineScalaIngresso2
        '
        Me.nudFineScalaIngresso2.Location = New System.Drawing.Point(190, 60)
        Me.nudFineScalaIngresso2.Maximum = New Decimal(New Integer() {32767, 0, 0, 0})
        Me.nudFineScalaIngresso2.Minimum = New Decimal(New Integer() {32768, 0, 0, -2147483648})
        Me.nudFineScalaIngresso2.Name = "nudFineScalaIngresso2"
        Me.nudFineScalaIngresso2.Size = New System.Drawing.Size(80, 20)
        '
        'GroupBoxLimitiMisura3
        '
        Me.GroupBoxLimitiMisura3.Controls.Add(Me.Label72)
        Me.GroupBoxLimitiMisura3.Controls.Add(Me.txtInizioScalaIngresso3)
        Me.GroupBoxLimitiMisura3.Controls.Add(Me.nudInizioScalaIngresso3)
        Me.GroupBoxLimitiMisura3.Controls.Add(Me.Label73)
        Me.GroupBoxLimitiMisura3.Controls.Add(Me.txtFineScalaIngresso3)
        Me.GroupBoxLimitiMisura3.Controls.Add(Me.nudFineScalaIngresso3)
        Me.GroupBoxLimitiMisura3.Location = New System.Drawing.Point(10, 120)
        Me.GroupBoxLimitiMisura3.Name = "GroupBoxLimitiMisura3"
        Me.GroupBoxLimitiMisura3.Size = New System.Drawing.Size(285, 100)
        resources.ApplyResources(Me.GroupBoxLimitiMisura3, "GroupBoxLimitiMisura3")
        '
        'Label72
        '
        Me.Label72.Location = New System.Drawing.Point(10, 28)
        Me.Label72.Name = "Label72"
        Me.Label72.Size = New System.Drawing.Size(90, 20)
        resources.ApplyResources(Me.Label72, "Label72")
        '
        'txtInizioScalaIngresso3
        '
        Me.txtInizioScalaIngresso3.Location = New System.Drawing.Point(100, 25)
        Me.txtInizioScalaIngresso3.Name = "txtInizioScalaIngresso3"
        Me.txtInizioScalaIngresso3.ReadOnly = True
        Me.txtInizioScalaIngresso3.Size = New System.Drawing.Size(80, 20)
        '
        'nudInizioScalaIngresso3
        '
        Me.nudInizioScalaIngresso3.Location = New System.Drawing.Point(190, 25)
        Me.nudInizioScalaIngresso3.Maximum = New Decimal(New Integer() {32767, 0, 0, 0})
        Me.nudInizioScalaIngresso3.Minimum = New Decimal(New Integer() {32768, 0, 0, -2147483648})
        Me.nudInizioScalaIngresso3.Name = "nudInizioScalaIngresso3"
        Me.nudInizioScalaIngresso3.Size = New System.Drawing.Size(80, 20)
        '
        'Label73
        '
        Me.Label73.Location = New System.Drawing.Point(10, 63)
        Me.Label73.Name = "Label73"
        Me.Label73.Size = New System.Drawing.Size(90, 20)
        resources.ApplyResources(Me.Label73, "Label73")
        '
        'txtFineScalaIngresso3
        '
        Me.txtFineScalaIngresso3.Location = New System.Drawing.Point(100, 60)
        Me.txtFineScalaIngresso3.Name = "txtFineScalaIngresso3"
        Me.txtFineScalaIngresso3.ReadOnly = True
        Me.txtFineScalaIngresso3.Size = New System.Drawing.Size(80, 20)
        '
        'nudFineScalaIngresso3
        '
        Me.nudFineScalaIngresso3.Location = New System.Drawing.Point(190, 60)
        Me.nudFineScalaIngresso3.Maximum = New Decimal(New Integer() {32767, 0, 0, 0})
        Me.nudFineScalaIngresso3.Minimum = New Decimal(New Integer() {32768, 0, 0, -2147483648})
        Me.nudFineScalaIngresso3.Name = "nudFineScalaIngresso3"
        Me.nudFineScalaIngresso3.Size = New System.Drawing.Size(80, 20)
        '
        'GroupBoxLimitiMisura4
        '
        Me.GroupBoxLimitiMisura4.Controls.Add(Me.Label78)
        Me.GroupBoxLimitiMisura4.Controls.Add(Me.txtInizioScalaIngresso4)
        Me.GroupBoxLimitiMisura4.Controls.Add(Me.nudInizioScalaIngresso4)
        Me.GroupBoxLimitiMisura4.Controls.Add(Me.Label79)
        Me.GroupBoxLimitiMisura4.Controls.Add(Me.txtFineScalaIngresso4)
        Me.GroupBoxLimitiMisura4.Controls.Add(Me.nudFineScalaIngresso4)
        Me.GroupBoxLimitiMisura4.Location = New System.Drawing.Point(305, 120)
        Me.GroupBoxLimitiMisura4.Name = "GroupBoxLimitiMisura4"
        Me.GroupBoxLimitiMisura4.Size = New System.Drawing.Size(285, 100)
        resources.ApplyResources(Me.GroupBoxLimitiMisura4, "GroupBoxLimitiMisura4")
        '
        'Label78
        '
        Me.Label78.Location = New System.Drawing.Point(10, 28)
        Me.Label78.Name = "Label78"
        Me.Label78.Size = New System.Drawing.Size(90, 20)
        resources.ApplyResources(Me.Label78, "Label78")
        '
        'txtInizioScalaIngresso4
        '
        Me.txtInizioScalaIngresso4.Location = New System.Drawing.Point(100, 25)
        Me.txtInizioScalaIngresso4.Name = "txtInizioScalaIngresso4"
        Me.txtInizioScalaIngresso4.ReadOnly = True
        Me.txtInizioScalaIngresso4.Size = New System.Drawing.Size(80, 20)
        '
        'nudInizioScalaIngresso4
        '
        Me.nudInizioScalaIngresso4.Location = New System.Drawing.Point(190, 25)
        Me.nudInizioScalaIngresso4.Maximum = New Decimal(New Integer() {32767, 0, 0, 0})
        Me.nudInizioScalaIngresso4.Minimum = New Decimal(New Integer() {32768, 0, 0, -2147483648})
        Me.nudInizioScalaIngresso4.Name = "nudInizioScalaIngresso4"
        Me.nudInizioScalaIngresso4.Size = New System.Drawing.Size(80, 20)
        '
        'Label79
        '
        Me.Label79.Location = New System.Drawing.Point(10, 63)
        Me.Label79.Name = "Label79"
        Me.Label79.Size = New System.Drawing.Size(90, 20)
        resources.ApplyResources(Me.Label79, "Label79")
        '
        'txtFineScalaIngresso4
        '
        Me.txtFineScalaIngresso4.Location = New System.Drawing.Point(100, 60)
        Me.txtFineScalaIngresso4.Name = "txtFineScalaIngresso4"
        Me.txtFineScalaIngresso4.ReadOnly = True
        Me.txtFineScalaIngresso4.Size = New System.Drawing.Size(80, 20)
        '
        'nudFineScalaIngresso4
        '
        Me.nudFineScalaIngresso4.Location = New System.Drawing.Point(190, 60)
        Me.nudFineScalaIngresso4.Maximum = New Decimal(New Integer() {32767, 0, 0, 0})
        Me.nudFineScalaIngresso4.Minimum = New Decimal(New Integer() {32768, 0, 0, -2147483648})
        Me.nudFineScalaIngresso4.Name = "nudFineScalaIngresso4"
        Me.nudFineScalaIngresso4.Size = New System.Drawing.Size(80, 20)
        '
        'Label131
        '
        Me.Label131.Location = New System.Drawing.Point(20, 15)
        Me.Label131.Name = "Label131"
        Me.Label131.Size = New System.Drawing.Size(560, 20)
        resources.ApplyResources(Me.Label131, "Label131")
        '
        'Label42
        '
        Me.Label42.Location = New System.Drawing.Point(20, 45)
        Me.Label42.Name = "Label42"
        Me.Label42.Size = New System.Drawing.Size(250, 20)
        resources.ApplyResources(Me.Label42, "Label42")
        '
        'picSwitchAnalog1
        '
        Me.picSwitchAnalog1.Location = New System.Drawing.Point(280, 42)
        Me.picSwitchAnalog1.Name = "picSwitchAnalog1"
        Me.picSwitchAnalog1.Size = New System.Drawing.Size(16, 24)
        '
        'picSwitchAnalog2
        '
        Me.picSwitchAnalog2.Location = New System.Drawing.Point(304, 42)
        Me.picSwitchAnalog2.Name = "picSwitchAnalog2"
        Me.picSwitchAnalog2.Size = New System.Drawing.Size(16, 24)
        '
        'picSwitchAnalog3
        '
        Me.picSwitchAnalog3.Location = New System.Drawing.Point(328, 42)
        Me.picSwitchAnalog3.Name = "picSwitchAnalog3"
        Me.picSwitchAnalog3.Size = New System.Drawing.Size(16, 24)
        '
        'picSwitchAnalog4
        '
        Me.picSwitchAnalog4.Location = New System.Drawing.Point(352, 42)
        Me.picSwitchAnalog4.Name = "picSwitchAnalog4"
        Me.picSwitchAnalog4.Size = New System.Drawing.Size(16, 24)
        '
        'picSwitchAddr1
        '
        Me.picSwitchAddr1.BackgroundImage = Global.EasyZ4AI.My.Resources.Resources.dip_generic_off
        Me.picSwitchAddr1.Location = New System.Drawing.Point(280, 82)
        Me.picSwitchAddr1.Name = "picSwitchAddr1"
        Me.picSwitchAddr1.Size = New System.Drawing.Size(16, 24)
        '
        'labelSwitchAddr1
        '
        Me.labelSwitchAddr1.Location = New System.Drawing.Point(278, 108)
        Me.labelSwitchAddr1.Name = "labelSwitchAddr1"
        Me.labelSwitchAddr1.Size = New System.Drawing.Size(22, 15)
        resources.ApplyResources(Me.labelSwitchAddr1, "labelSwitchAddr1")
        '
        'picSwitchAddr2
        '
        Me.picSwitchAddr2.BackgroundImage = Global.EasyZ4AI.My.Resources.Resources.dip_generic_off
        Me.picSwitchAddr2.Location = New System.Drawing.Point(304, 82)
        Me.picSwitchAddr2.Name = "picSwitchAddr2"
        Me.picSwitchAddr2.Size = New System.Drawing.Size(16, 24)
        '
        'labelSwitchAddr2
        '
        Me.labelSwitchAddr2.Location = New System.Drawing.Point(302, 108)
        Me.labelSwitchAddr2.Name = "labelSwitchAddr2"
        Me.labelSwitchAddr2.Size = New System.Drawing.Size(22, 15)
        resources.ApplyResources(Me.labelSwitchAddr2, "labelSwitchAddr2")
        '
        'picSwitchAddr3
        '
        Me.picSwitchAddr3.BackgroundImage = Global.EasyZ4AI.My.Resources.Resources.dip_generic_off
        Me.picSwitchAddr3.Location = New System.Drawing.Point(328, 82)
        Me.picSwitchAddr3.Name = "picSwitchAddr3"
        Me.picSwitchAddr3.Size = New System.Drawing.Size(16, 24)
        '
        'labelSwitchAddr3
        '
        Me.labelSwitchAddr3.Location = New System.Drawing.Point(326, 108)
        Me.labelSwitchAddr3.Name = "labelSwitchAddr3"
        Me.labelSwitchAddr3.Size = New System.Drawing.Size(22, 15)
        resources.ApplyResources(Me.labelSwitchAddr3, "labelSwitchAddr3")
        '
        'picSwitchAddr4
        '
        Me.picSwitchAddr4.BackgroundImage = Global.EasyZ4AI.My.Resources.Resources.dip_generic_off
        Me.picSwitchAddr4.Location = New System.Drawing.Point(352, 82)
        Me.picSwitchAddr4.Name = "picSwitchAddr4"
        Me.picSwitchAddr4.Size = New System.Drawing.Size(16, 24)
        '
        'labelSwitchAddr4
        '
        Me.labelSwitchAddr4.Location = New System.Drawing.Point(350, 108)
        Me.labelSwitchAddr4.Name = "labelSwitchAddr4"
        Me.labelSwitchAddr4.Size = New System.Drawing.Size(22, 15)
        resources.ApplyResources(Me.labelSwitchAddr4, "labelSwitchAddr4")
        '
        'picSwitchAddr5
        '
        Me.picSwitchAddr5.BackgroundImage = Global.EasyZ4AI.My.Resources.Resources.dip_generic_off
        Me.picSwitchAddr5.Location = New System.Drawing.Point(376, 82)
        Me.picSwitchAddr5.Name = "picSwitchAddr5"
        Me.picSwitchAddr5.Size = New System.Drawing.Size(16, 24)
        '
        'labelSwitchAddr5
        '
        Me.labelSwitchAddr5.Location = New System.Drawing.Point(374, 108)
        Me.labelSwitchAddr5.Name = "labelSwitchAddr5"
        Me.labelSwitchAddr5.Size = New System.Drawing.Size(22, 15)
        resources.ApplyResources(Me.labelSwitchAddr5, "labelSwitchAddr5")
        '
        'picSwitchAddr6
        '
        Me.picSwitchAddr6.BackgroundImage = Global.EasyZ4AI.My.Resources.Resources.dip_generic_off
        Me.picSwitchAddr6.Location = New System.Drawing.Point(400, 82)
        Me.picSwitchAddr6.Name = "picSwitchAddr6"
        Me.picSwitchAddr6.Size = New System.Drawing.Size(16, 24)
        '
        'labelSwitchAddr6
        '
        Me.labelSwitchAddr6.Location = New System.Drawing.Point(398, 108)
        Me.labelSwitchAddr6.Name = "labelSwitchAddr6"
        Me.labelSwitchAddr6.Size = New System.Drawing.Size(22, 15)
        resources.ApplyResources(Me.labelSwitchAddr6, "labelSwitchAddr6")
        '
        'picSwitchAddr7
        '
        Me.picSwitchAddr7.BackgroundImage = Global.EasyZ4AI.My.Resources.Resources.dip_generic_off
        Me.picSwitchAddr7.Location = New System.Drawing.Point(424, 82)
        Me.picSwitchAddr7.Name = "picSwitchAddr7"
        Me.picSwitchAddr7.Size = New System.Drawing.Size(16, 24)
        '
        'labelSwitchAddr7
        '
        Me.labelSwitchAddr7.Location = New System.Drawing.Point(422, 108)
        Me.labelSwitchAddr7.Name = "labelSwitchAddr7"
        Me.labelSwitchAddr7.Size = New System.Drawing.Size(22, 15)
        resources.ApplyResources(Me.labelSwitchAddr7, "labelSwitchAddr7")
        '
        'picSwitchAddr8
        '
        Me.picSwitchAddr8.BackgroundImage = Global.EasyZ4AI.My.Resources.Resources.dip_generic_off
        Me.picSwitchAddr8.Location = New System.Drawing.Point(448, 82)
        Me.picSwitchAddr8.Name = "picSwitchAddr8"
        Me.picSwitchAddr8.Size = New System.Drawing.Size(16, 24)
        '
        'labelSwitchAddr8
        '
        Me.labelSwitchAddr8.Location = New System.Drawing.Point(446, 108)
        Me.labelSwitchAddr8.Name = "labelSwitchAddr8"
        Me.labelSwitchAddr8.Size = New System.Drawing.Size(22, 15)
        resources.ApplyResources(Me.labelSwitchAddr8, "labelSwitchAddr8")
        '
        'picSwitchAddr9
        '
        Me.picSwitchAddr9.BackgroundImage = Global.EasyZ4AI.My.Resources.Resources.dip_generic_off
        Me.picSwitchAddr9.Location = New System.Drawing.Point(472, 82)
        Me.picSwitchAddr9.Name = "picSwitchAddr9"
        Me.picSwitchAddr9.Size = New System.Drawing.Size(16, 24)
        '
        'labelSwitchAddr9
        '
        Me.labelSwitchAddr9.Location = New System.Drawing.Point(470, 108)
        Me.labelSwitchAddr9.Name = "labelSwitchAddr9"
        Me.labelSwitchAddr9.Size = New System.Drawing.Size(22, 15)
        resources.ApplyResources(Me.labelSwitchAddr9, "labelSwitchAddr9")
        '
        'picSwitchAddr10
        '
        Me.picSwitchAddr10.BackgroundImage = Global.EasyZ4AI.My.Resources.Resources.dip_generic_off
        Me.picSwitchAddr10.Location = New System.Drawing.Point(496, 82)
        Me.picSwitchAddr10.Name = "picSwitchAddr10"
        Me.picSwitchAddr10.Size = New System.Drawing.Size(16, 24)
        '
        'labelSwitchAddr10
        '
        Me.labelSwitchAddr10.Location = New System.Drawing.Point(494, 108)
        Me.labelSwitchAddr10.Name = "labelSwitchAddr10"
        Me.labelSwitchAddr10.Size = New System.Drawing.Size(22, 15)
        resources.ApplyResources(Me.labelSwitchAddr10, "labelSwitchAddr10")
        '
        'LabelBaud
        '
        Me.LabelBaud.Location = New System.Drawing.Point(20, 85)
        Me.LabelBaud.Name = "LabelBaud"
        Me.LabelBaud.Size = New System.Drawing.Size(250, 20)
        resources.ApplyResources(Me.LabelBaud, "LabelBaud")
        '
        'LabelAddr
        '
        Me.LabelAddr.Location = New System.Drawing.Point(20, 110)
        Me.LabelAddr.Name = "LabelAddr"
        Me.LabelAddr.Size = New System.Drawing.Size(250, 20)
        resources.ApplyResources(Me.LabelAddr, "LabelAddr")
        '
        'Btn_InviaCfg
        '
        Me.Btn_InviaCfg.Location = New System.Drawing.Point(20, 160)
        Me.Btn_InviaCfg.Name = "Btn_InviaCfg"
        Me.Btn_InviaCfg.Size = New System.Drawing.Size(200, 35)
        resources.ApplyResources(Me.Btn_InviaCfg, "Btn_InviaCfg")
        '
        'pBar1
        '
        Me.pBar1.Location = New System.Drawing.Point(230, 166)
        Me.pBar1.Name = "pBar1"
        Me.pBar1.Size = New System.Drawing.Size(250, 23)
        Me.pBar1.Visible = False
        '
        'btnSaveCfgFile
        '
        Me.btnSaveCfgFile.Location = New System.Drawing.Point(20, 205)
        Me.btnSaveCfgFile.Name = "btnSaveCfgFile"
        Me.btnSaveCfgFile.Size = New System.Drawing.Size(200, 35)
        resources.ApplyResources(Me.btnSaveCfgFile, "btnSaveCfgFile")
        '
        'ButtonTornaMenuCfg
        '
        Me.ButtonTornaMenuCfg.Location = New System.Drawing.Point(20, 250)
        Me.ButtonTornaMenuCfg.Name = "ButtonTornaMenuCfg"
        Me.ButtonTornaMenuCfg.Size = New System.Drawing.Size(200, 35)
        resources.ApplyResources(Me.ButtonTornaMenuCfg, "ButtonTornaMenuCfg")
        '
        'btnNuovaCfg
        '
        Me.btnNuovaCfg.Location = New System.Drawing.Point(20, 20)
        Me.btnNuovaCfg.Name = "btnNuovaCfg"
        Me.btnNuovaCfg.Size = New System.Drawing.Size(250, 40)
        resources.ApplyResources(Me.btnNuovaCfg, "btnNuovaCfg")
        '
        'btnModCfg
        '
        Me.btnModCfg.Location = New System.Drawing.Point(20, 70)
        Me.btnModCfg.Name = "btnModCfg"
        Me.btnModCfg.Size = New System.Drawing.Size(250, 40)
        resources.ApplyResources(Me.btnModCfg, "btnModCfg")
        '
        'btnTestCfg
        '
        Me.btnTestCfg.Location = New System.Drawing.Point(20, 120)
        Me.btnTestCfg.Name = "btnTestCfg"
        Me.btnTestCfg.Size = New System.Drawing.Size(250, 40)
        resources.ApplyResources(Me.btnTestCfg, "btnTestCfg")
        '
        'btnLoadFile
        '
        Me.btnLoadFile.Location = New System.Drawing.Point(20, 20)
        Me.btnLoadFile.Name = "btnLoadFile"
        Me.btnLoadFile.Size = New System.Drawing.Size(250, 40)
        resources.ApplyResources(Me.btnLoadFile, "btnLoadFile")
        '
        'btnLoadStrum
        '
        Me.btnLoadStrum.Location = New System.Drawing.Point(20, 70)
        Me.btnLoadStrum.Name = "btnLoadStrum"
        Me.btnLoadStrum.Size = New System.Drawing.Size(250, 40)
        resources.ApplyResources(Me.btnLoadStrum, "btnLoadStrum")
        '
        'pBar2
        '
        Me.pBar2.Location = New System.Drawing.Point(20, 120)
        Me.pBar2.Name = "pBar2"
        Me.pBar2.Size = New System.Drawing.Size(250, 23)
        Me.pBar2.Visible = False
        '
        'btnSendStrum
        '
        Me.btnSendStrum.Location = New System.Drawing.Point(20, 20)
        Me.btnSendStrum.Name = "btnSendStrum"
        Me.btnSendStrum.Size = New System.Drawing.Size(250, 40)
        resources.ApplyResources(Me.btnSendStrum, "btnSendStrum")
        '
        'btnChangeCfg
        '
        Me.btnChangeCfg.Location = New System.Drawing.Point(20, 70)
        Me.btnChangeCfg.Name = "btnChangeCfg"
        Me.btnChangeCfg.Size = New System.Drawing.Size(250, 40)
        resources.ApplyResources(Me.btnChangeCfg, "btnChangeCfg")
        '
        'btnSendMultipleStrum
        '
        Me.btnSendMultipleStrum.Location = New System.Drawing.Point(20, 120)
        Me.btnSendMultipleStrum.Name = "btnSendMultipleStrum"
        Me.btnSendMultipleStrum.Size = New System.Drawing.Size(250, 40)
        resources.ApplyResources(Me.btnSendMultipleStrum, "btnSendMultipleStrum")
        '
        'pBar3
        '
        Me.pBar3.Location = New System.Drawing.Point(20, 170)
        Me.pBar3.Name = "pBar3"
        Me.pBar3.Size = New System.Drawing.Size(250, 23)
        Me.pBar3.Visible = False
        '
        'Label113
        '
        Me.Label113.Location = New System.Drawing.Point(10, 35)
        Me.Label113.Name = "Label113"
        Me.Label113.Size = New System.Drawing.Size(90, 20)
        resources.ApplyResources(Me.Label113, "Label113")
        '
        'Label2
        '
        Me.Label2.Location = New System.Drawing.Point(10, 65)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(90, 20)
        resources.ApplyResources(Me.Label2, "Label2")
        '
        'Label12
        '
        Me.Label12.Location = New System.Drawing.Point(10, 95)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(90, 20)
        resources.ApplyResources(Me.Label12, "Label12")
        '
        'gbTestConf1
        '
        Me.gbTestConf1.Controls.Add(Me.tbTipoIng1)
        Me.gbTestConf1.Controls.Add(Me.tbMisuraScalata1)
        Me.gbTestConf1.Controls.Add(Me.tbMisuraADC1)
        Me.gbTestConf1.Location = New System.Drawing.Point(100, 10)
        Me.gbTestConf1.Name = "gbTestConf1"
        Me.gbTestConf1.Size = New System.Drawing.Size(120, 115)
        resources.ApplyResources(Me.gbTestConf1, "gbTestConf1")
        '
        'tbTipoIng1
        '
        Me.tbTipoIng1.Location = New System.Drawing.Point(10, 22)
        Me.tbTipoIng1.Name = "tbTipoIng1"
        Me.tbTipoIng1.ReadOnly = True
        Me.tbTipoIng1.Size = New System.Drawing.Size(100, 20)
        '
        'tbMisuraScalata1
        '
        Me.tbMisuraScalata1.Location = New System.Drawing.Point(10, 52)
        Me.tbMisuraScalata1.Name = "tbMisuraScalata1"
        Me.tbMisuraScalata1.ReadOnly = True
        Me.tbMisuraScalata1.Size = New System.Drawing.Size(100, 20)
        '
        'tbMisuraADC1
        '
        Me.tbMisuraADC1.Location = New System.Drawing.Point(10, 82)
        Me.tbMisuraADC1.Name = "tbMisuraADC1"
        Me.tbMisuraADC1.ReadOnly = True
        Me.tbMisuraADC1.Size = New System.Drawing.Size(100, 20)
        '
        'gbTestConf2
        '
        Me.gbTestConf2.Controls.Add(Me.tbTipoIng2)
        Me.gbTestConf2.Controls.Add(Me.tbMisuraScalata2)
        Me.gbTestConf2.Controls.Add(Me.tbMisuraADC2)
        Me.gbTestConf2.Location = New System.Drawing.Point(225, 10)
        Me.gbTestConf2.Name = "gbTestConf2"
        Me.gbTestConf2.Size = New System.Drawing.Size(120, 115)
        resources.ApplyResources(Me.gbTestConf2, "gbTestConf2")
        '
        'tbTipoIng2
        '
        Me.tbTipoIng2.Location = New System.Drawing.Point(10, 22)
        Me.tbTipoIng2.Name = "tbTipoIng2"
        Me.tbTipoIng2.ReadOnly = True
        Me.tbTipoIng2.Size = New System.Drawing.Size(100, 20)
        '
        'tbMisuraScalata2
        '
        Me.tbMisuraScalata2.Location = New System.Drawing.Point(10, 52)
        Me.tbMisuraScalata2.Name = "tbMisuraScalata2"
        Me.tbMisuraScalata2.ReadOnly = True
        Me.tbMisuraScalata2.Size = New System.Drawing.Size(100, 20)
        '
        'tbMisuraADC2
        '
        Me.tbMisuraADC2.Location = New System.Drawing.Point(10, 82)
        Me.tbMisuraADC2.Name = "tbMisuraADC2"
        Me.tbMisuraADC2.ReadOnly = True
        Me.tbMisuraADC2.Size = New System.Drawing.Size(100, 20)
        '
        'gbTestConf3
        '
        Me.gbTestConf3.Controls.Add(Me.tbTipoIng3)
        Me.gbTestConf3.Controls.Add(Me.tbMisuraScalata3)
        Me.gbTestConf3.Controls.Add(Me.tbMisuraADC3)
        Me.gbTestConf3.Location = New System.Drawing.Point(350, 10)
        Me.gbTestConf3.Name = "gbTestConf3"
        Me.gbTestConf3.Size = New System.Drawing.Size(120, 115)
        resources.ApplyResources(Me.gbTestConf3, "gbTestConf3")
        '
        'tbTipoIng3
        '
        Me.tbTipoIng3.Location = New System.Drawing.Point(10, 22)
        Me.tbTipoIng3.Name = "tbTipoIng3"
        Me.tbTipoIng3.ReadOnly = True
        Me.tbTipoIng3.Size = New System.Drawing.Size(100, 20)
        '
        'tbMisuraScalata3
        '
        Me.tbMisuraScalata3.Location = New System.Drawing.Point(10, 52)
        Me.tbMisuraScalata3.Name = "tbMisuraScalata3"
        Me.tbMisuraScalata3.ReadOnly = True
        Me.tbMisuraScalata3.Size = New System.Drawing.Size(100, 20)
        '
        'tbMisuraADC3
        '
        Me.tbMisuraADC3.Location = New System.Drawing.Point(10, 82)
        Me.tbMisuraADC3.Name = "tbMisuraADC3"
        Me.tbMisuraADC3.ReadOnly = True
        Me.tbMisuraADC3.Size = New System.Drawing.Size(100, 20)
        '
        'gbTestConf4
        '
        Me.gbTestConf4.Controls.Add(Me.tbTipoIng4)
        Me.gbTestConf4.Controls.Add(Me.tbMisuraScalata4)
        Me.gbTestConf4.Controls.Add(Me.tbMisuraADC4)
        Me.gbTestConf4.Location = New System.Drawing.Point(475, 10)
        Me.gbTestConf4.Name = "gbTestConf4"
        Me.gbTestConf4.Size = New System.Drawing.Size(120, 115)
        resources.ApplyResources(Me.gbTestConf4, "gbTestConf4")
        '
        'tbTipoIng4
        '
        Me.tbTipoIng4.Location = New System.Drawing.Point(10, 22)
        Me.tbTipoIng4.Name = "tbTipoIng4"
        Me.tbTipoIng4.ReadOnly = True
        Me.tbTipoIng4.Size = New System.Drawing.Size(100, 20)
        '
        'tbMisuraScalata4
        '
        Me.tbMisuraScalata4.Location = New System.Drawing.Point(10, 52)
        Me.tbMisuraScalata4.Name = "tbMisuraScalata4"
        Me.tbMisuraScalata4.ReadOnly = True
        Me.tbMisuraScalata4.Size = New System.Drawing.Size(100, 20)
        '
        'tbMisuraADC4
        '
        Me.tbMisuraADC4.Location = New System.Drawing.Point(10, 82)
        Me.tbMisuraADC4.Name = "tbMisuraADC4"
        Me.tbMisuraADC4.ReadOnly = True
        Me.tbMisuraADC4.Size = New System.Drawing.Size(100, 20)
        '
        'Label93
        '
        Me.Label93.Location = New System.Drawing.Point(10, 140)
        Me.Label93.Name = "Label93"
        Me.Label93.Size = New System.Drawing.Size(90, 20)
        resources.ApplyResources(Me.Label93, "Label93")
        '
        'Label92
        '
        Me.Label92.Location = New System.Drawing.Point(10, 165)
        Me.Label92.Name = "Label92"
        Me.Label92.Size = New System.Drawing.Size(90, 20)
        resources.ApplyResources(Me.Label92, "Label92")
        '
        'picLedErroreOverflow1
        '
        Me.picLedErroreOverflow1.BackgroundImage = Global.EasyZ4AI.My.Resources.Resources.led_spento
        Me.picLedErroreOverflow1.Location = New System.Drawing.Point(150, 140)
        Me.picLedErroreOverflow1.Name = "picLedErroreOverflow1"
        Me.picLedErroreOverflow1.Size = New System.Drawing.Size(16, 16)
        '
        'picLedErroreUnderflow1
        '
        Me.picLedErroreUnderflow1.BackgroundImage = Global.EasyZ4AI.My.Resources.Resources.led_spento
        Me.picLedErroreUnderflow1.Location = New System.Drawing.Point(150, 165)
        Me.picLedErroreUnderflow1.Name = "picLedErroreUnderflow1"
        Me.picLedErroreUnderflow1.Size = New System.Drawing.Size(16, 16)
        '
        'picLedErroreOverflow2
        '
        Me.picLedErroreOverflow2.BackgroundImage = Global.EasyZ4AI.My.Resources.Resources.led_spento
        Me.picLedErroreOverflow2.Location = New System.Drawing.Point(275, 140)
        Me.picLedErroreOverflow2.Name = "picLedErroreOverflow2"
        Me.picLedErroreOverflow2.Size = New System.Drawing.Size(16, 16)
        '
        'picLedErroreUnderflow2
        '
        Me.picLedErroreUnderflow2.BackgroundImage = Global.EasyZ4AI.My.Resources.Resources.led_spento
        Me.picLedErroreUnderflow2.Location = New System.Drawing.Point(275, 165)
        Me.picLedErroreUnderflow2.Name = "picLedErroreUnderflow2"
        Me.picLedErroreUnderflow2.Size = New System.Drawing.Size(16, 16)
        '
        'picLedErroreOverflow3
        '
        Me.picLedErroreOverflow3.BackgroundImage = Global.EasyZ4AI.My.Resources.Resources.led_spento
        Me.picLedErroreOverflow3.Location = New System.Drawing.Point(400, 140)
        Me.picLedErroreOverflow3.Name = "picLedErroreOverflow3"
        Me.picLedErroreOverflow3.Size = New System.Drawing.Size(16, 16)
        '
        'picLedErroreUnderflow3
        '
        Me.picLedErroreUnderflow3.BackgroundImage = Global.EasyZ4AI.My.Resources.Resources.led_spento
        Me.picLedErroreUnderflow3.Location = New System.Drawing.Point(400, 165)
        Me.picLedErroreUnderflow3.Name = "picLedErroreUnderflow3"
        Me.picLedErroreUnderflow3.Size = New System.Drawing.Size(16, 16)
        '
        'picLedErroreOverflow4
        '
        Me.picLedErroreOverflow4.BackgroundImage = Global.EasyZ4AI.My.Resources.Resources.led_spento
        Me.picLedErroreOverflow4.Location = New System.Drawing.Point(525, 140)
        Me.picLedErroreOverflow4.Name = "picLedErroreOverflow4"
        Me.picLedErroreOverflow4.Size = New System.Drawing.Size(16, 16)
        '
        'picLedErroreUnderflow4
        '
        Me.picLedErroreUnderflow4.BackgroundImage = Global.EasyZ4AI.My.Resources.Resources.led_spento
        Me.picLedErroreUnderflow4.Location = New System.Drawing.Point(525, 165)
        Me.picLedErroreUnderflow4.Name = "picLedErroreUnderflow4"
        Me.picLedErroreUnderflow4.Size = New System.Drawing.Size(16, 16)
        '
        'Label81
        '
        Me.Label81.Location = New System.Drawing.Point(10, 195)
        Me.Label81.Name = "Label81"
        Me.Label81.Size = New System.Drawing.Size(140, 20)
        resources.ApplyResources(Me.Label81, "Label81")
        '
        'picLedErroreConfig
        '
        Me.picLedErroreConfig.BackgroundImage = Global.EasyZ4AI.My.Resources.Resources.led_spento
        Me.picLedErroreConfig.Location = New System.Drawing.Point(150, 195)
        Me.picLedErroreConfig.Name = "picLedErroreConfig"
        Me.picLedErroreConfig.Size = New System.Drawing.Size(16, 16)
        '
        'Label95
        '
        Me.Label95.Location = New System.Drawing.Point(10, 220)
        Me.Label95.Name = "Label95"
        Me.Label95.Size = New System.Drawing.Size(140, 20)
        resources.ApplyResources(Me.Label95, "Label95")
        '
        'picLedErroreADC
        '
        Me.picLedErroreADC.BackgroundImage = Global.EasyZ4AI.My.Resources.Resources.led_spento
        Me.picLedErroreADC.Location = New System.Drawing.Point(150, 220)
        Me.picLedErroreADC.Name = "picLedErroreADC"
        Me.picLedErroreADC.Size = New System.Drawing.Size(16, 16)
        '
        'pBarReading
        '
        Me.pBarReading.Location = New System.Drawing.Point(10, 255)
        Me.pBarReading.Name = "pBarReading"
        Me.pBarReading.Size = New System.Drawing.Size(400, 23)
        '
        'Label109
        '
        Me.Label109.Location = New System.Drawing.Point(20, 20)
        Me.Label109.Name = "Label109"
        Me.Label109.Size = New System.Drawing.Size(100, 20)
        resources.ApplyResources(Me.Label109, "Label109")
        '
        'cmbModbusCom
        '
        Me.cmbModbusCom.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbModbusCom.Location = New System.Drawing.Point(130, 17)
        Me.cmbModbusCom.Name = "cmbModbusCom"
        Me.cmbModbusCom.Size = New System.Drawing.Size(150, 21)
        '
        'Label110
        '
        Me.Label110.Location = New System.Drawing.Point(20, 55)
        Me.Label110.Name = "Label110"
        Me.Label110.Size = New System.Drawing.Size(100, 20)
        resources.ApplyResources(Me.Label110, "Label110")
        '
        'cmbModbusBaud
        '
        Me.cmbModbusBaud.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbModbusBaud.Items.AddRange(New Object() {resources.GetString("cmbModbusBaud.Items"), resources.GetString("cmbModbusBaud.Items1"), resources.GetString("cmbModbusBaud.Items2"), resources.GetString("cmbModbusBaud.Items3"), resources.GetString("cmbModbusBaud.Items4"), resources.GetString("cmbModbusBaud.Items5"), resources.GetString("cmbModbusBaud.Items6")})
        Me.cmbModbusBaud.Location = New System.Drawing.Point(130, 52)
        Me.cmbModbusBaud.Name = "cmbModbusBaud"
        Me.cmbModbusBaud.Size = New System.Drawing.Size(150, 21)
        '
        'Label111
        '
        Me.Label111.Location = New System.Drawing.Point(20, 90)
        Me.Label111.Name = "Label111"
        Me.Label111.Size = New System.Drawing.Size(100, 20)
        resources.ApplyResources(Me.Label111, "Label111")
        '
        'cmbModbusParity
        '
        Me.cmbModbusParity.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbModbusParity.Items.AddRange(New Object() {resources.GetString("cmbModbusParity.Items"), resources.GetString("cmbModbusParity.Items1"), resources.GetString("cmbModbusParity.Items2")})
        Me.cmbModbusParity.Location = New System.Drawing.Point(130, 87)
        Me.cmbModbusParity.Name = "cmbModbusParity"
        Me.cmbModbusParity.Size = New System.Drawing.Size(150, 21)
        '
        'Label112
        '
        Me.Label112.Location = New System.Drawing.Point(20, 125)
        Me.Label112.Name = "Label112"
        Me.Label112.Size = New System.Drawing.Size(100, 20)
        resources.ApplyResources(Me.Label112, "Label112")
        '
        'numModbusAddr
        '
        Me.numModbusAddr.Location = New System.Drawing.Point(130, 123)
        Me.numModbusAddr.Maximum = New Decimal(New Integer() {255, 0, 0, 0})
        Me.numModbusAddr.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.numModbusAddr.Name = "numModbusAddr"
        Me.numModbusAddr.Size = New System.Drawing.Size(80, 20)
        Me.numModbusAddr.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'Label148
        '
        Me.Label148.Location = New System.Drawing.Point(20, 20)
        Me.Label148.Name = "Label148"
        Me.Label148.Size = New System.Drawing.Size(150, 20)
        resources.ApplyResources(Me.Label148, "Label148")
        '
        'cmbMBon
        '
        Me.cmbMBon.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbMBon.Items.AddRange(New Object() {resources.GetString("cmbMBon.Items"), resources.GetString("cmbMBon.Items1")})
        Me.cmbMBon.Location = New System.Drawing.Point(180, 17)
        Me.cmbMBon.Name = "cmbMBon"
        Me.cmbMBon.Size = New System.Drawing.Size(300, 21)
        '
        'DratefenGroupBoxProtocol
        '
        Me.DratefenGroupBoxProtocol.Controls.Add(Me.Label139)
        Me.DratefenGroupBoxProtocol.Controls.Add(Me.NumericUpDownModbusNewAddr)
        Me.DratefenGroupBoxProtocol.Controls.Add(Me.Label133)
        Me.DratefenGroupBoxProtocol.Controls.Add(Me.ComboBoxNewBaud)
        Me.DratefenGroupBoxProtocol.Controls.Add(Me.Label119)
        Me.DratefenGroupBoxProtocol.Controls.Add(Me.ComboBoxNewParity)
        Me.DratefenGroupBoxProtocol.Controls.Add(Me.Label3)
        Me.DratefenGroupBoxProtocol.Controls.Add(Me.ComboBoxDelay)
        Me.DratefenGroupBoxProtocol.Location = New System.Drawing.Point(20, 55)
        Me.DratefenGroupBoxProtocol.Name = "DratefenGroupBoxProtocol"
        Me.DratefenGroupBoxProtocol.Size = New System.Drawing.Size(460, 170)
        resources.ApplyResources(Me.DratefenGroupBoxProtocol, "DratefenGroupBoxProtocol")
        '
        'Label139
        '
        Me.Label139.Location = New System.Drawing.Point(10, 28)
        Me.Label139.Name = "Label139"
        Me.Label139.Size = New System.Drawing.Size(130, 20)
        resources.ApplyResources(Me.Label139, "Label139")
        '
        'NumericUpDownModbusNewAddr
        '
        Me.NumericUpDownModbusNewAddr.Location = New System.Drawing.Point(150, 26)
        Me.NumericUpDownModbusNewAddr.Maximum = New Decimal(New Integer() {255, 0, 0, 0})
        Me.NumericUpDownModbusNewAddr.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.NumericUpDownModbusNewAddr.Name = "NumericUpDownModbusNewAddr"
        Me.NumericUpDownModbusNewAddr.Size = New System.Drawing.Size(80, 20)
        Me.NumericUpDownModbusNewAddr.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'Label133
        '
        Me.Label133.Location = New System.Drawing.Point(10, 63)
        Me.Label133.Name = "Label133"
        Me.Label133.Size = New System.Drawing.Size(130, 20)
        resources.ApplyResources(Me.Label133, "Label133")
        '
        'ComboBoxNewBaud
        '
        Me.ComboBoxNewBaud.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBoxNewBaud.Items.AddRange(New Object() {resources.GetString("ComboBoxNewBaud.Items"), resources.GetString("ComboBoxNewBaud.Items1"), resources.GetString("ComboBoxNewBaud.Items2"), resources.GetString("ComboBoxNewBaud.Items3"), resources.GetString("ComboBoxNewBaud.Items4"), resources.GetString("ComboBoxNewBaud.Items5"), resources.GetString("ComboBoxNewBaud.Items6")})
        Me.ComboBoxNewBaud.Location = New System.Drawing.Point(150, 60)
        Me.ComboBoxNewBaud.Name = "ComboBoxNewBaud"
        Me.ComboBoxNewBaud.Size = New System.Drawing.Size(150, 21)
        '
        'Label119
        '
        Me.Label119.Location = New System.Drawing.Point(10, 98)
        Me.Label119.Name = "Label119"
        Me.Label119.Size = New System.Drawing.Size(130, 20)
        resources.ApplyResources(Me.Label119, "Label119")
        '
        'ComboBoxNewParity
        '
        Me.ComboBoxNewParity.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBoxNewParity.Items.AddRange(New Object() {resources.GetString("ComboBoxNewParity.Items"), resources.GetString("ComboBoxNewParity.Items1"), resources.GetString("ComboBoxNewParity.Items2")})
        Me.ComboBoxNewParity.Location = New System.Drawing.Point(150, 95)
        Me.ComboBoxNewParity.Name = "ComboBoxNewParity"
        Me.ComboBoxNewParity.Size = New System.Drawing.Size(150, 21)
        '
        'Label3
        '
        Me.Label3.Location = New System.Drawing.Point(10, 133)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(130, 20)
        resources.ApplyResources(Me.Label3, "Label3")
        '
        'ComboBoxDelay
        '
        Me.ComboBoxDelay.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBoxDelay.Items.AddRange(New Object() {resources.GetString("ComboBoxDelay.Items"), resources.GetString("ComboBoxDelay.Items1")})
        Me.ComboBoxDelay.Location = New System.Drawing.Point(150, 130)
        Me.ComboBoxDelay.Name = "ComboBoxDelay"
        Me.ComboBoxDelay.Size = New System.Drawing.Size(150, 21)
        '
        'gbFiltraggioIng1
        '
        Me.gbFiltraggioIng1.Controls.Add(Me.trbarLivelloFiltro1)
        Me.gbFiltraggioIng1.Controls.Add(Me.TextboxLivello1)
        Me.gbFiltraggioIng1.Location = New System.Drawing.Point(10, 10)
        Me.gbFiltraggioIng1.Name = "gbFiltraggioIng1"
        Me.gbFiltraggioIng1.Size = New System.Drawing.Size(285, 80)
        resources.ApplyResources(Me.gbFiltraggioIng1, "gbFiltraggioIng1")
        '
        'trbarLivelloFiltro1
        '
        Me.trbarLivelloFiltro1.Location = New System.Drawing.Point(10, 22)
        Me.trbarLivelloFiltro1.Maximum = 6
        Me.trbarLivelloFiltro1.Name = "trbarLivelloFiltro1"
        Me.trbarLivelloFiltro1.Size = New System.Drawing.Size(200, 45)
        '
        'TextboxLivello1
        '
        Me.TextboxLivello1.Location = New System.Drawing.Point(220, 30)
        Me.TextboxLivello1.Name = "TextboxLivello1"
        Me.TextboxLivello1.ReadOnly = True
        Me.TextboxLivello1.Size = New System.Drawing.Size(50, 20)
        '
        'gbFiltraggioIng2
        '
        Me.gbFiltraggioIng2.Controls.Add(Me.trbarLivelloFiltro2)
        Me.gbFiltraggioIng2.Controls.Add(Me.TextboxLivello2)
        Me.gbFiltraggioIng2.Location = New System.Drawing.Point(305, 10)
        Me.gbFiltraggioIng2.Name = "gbFiltraggioIng2"
        Me.gbFiltraggioIng2.Size = New System.Drawing.Size(285, 80)
        resources.ApplyResources(Me.gbFiltraggioIng2, "gbFiltraggioIng2")
        '
        'trbarLivelloFiltro2
        '
        Me.trbarLivelloFiltro2.Location = New System.Drawing.Point(10, 22)
        Me.trbarLivelloFiltro2.Maximum = 6
        Me.trbarLivelloFiltro2.Name = "trbarLivelloFiltro2"
        Me.trbarLivelloFiltro2.Size = New System.Drawing.Size(200, 45)
        '
        'TextboxLivello2
        '
        Me.TextboxLivello2.Location = New System.Drawing.Point(220, 30)
        Me.TextboxLivello2.Name = "TextboxLivello2"
        Me.TextboxLivello2.ReadOnly = True
        Me.TextboxLivello2.Size = New System.Drawing.Size(50, 20)
        '
        'gbFiltraggioIng3
        '
        Me.gbFiltraggioIng3.Controls.Add(Me.trbarLivelloFiltro3)
        Me.gbFiltraggioIng3.Controls.Add(Me.TextboxLivello3)
        Me.gbFiltraggioIng3.Location = New System.Drawing.Point(10, 100)
        Me.gbFiltraggioIng3.Name = "gbFiltraggioIng3"
        Me.gbFiltraggioIng3.Size = New System.Drawing.Size(285, 80)
        resources.ApplyResources(Me.gbFiltraggioIng3, "gbFiltraggioIng3")
        '
        'trbarLivelloFiltro3
        '
        Me.trbarLivelloFiltro3.Location = New System.Drawing.Point(10, 22)
        Me.trbarLivelloFiltro3.Maximum = 6
        Me.trbarLivelloFiltro3.Name = "trbarLivelloFiltro3"
        Me.trbarLivelloFiltro3.Size = New System.Drawing.Size(200, 45)
        '
        'TextboxLivello3
        '
        Me.TextboxLivello3.Location = New System.Drawing.Point(220, 30)
        Me.TextboxLivello3.Name = "TextboxLivello3"
        Me.TextboxLivello3.ReadOnly = True
        Me.TextboxLivello3.Size = New System.Drawing.Size(50, 20)
        '
        'gbFiltraggioIng4
        '
        Me.gbFiltraggioIng4.Controls.Add(Me.trbarLivelloFiltro4)
        Me.gbFiltraggioIng4.Controls.Add(Me.TextboxLivello4)
        Me.gbFiltraggioIng4.Location = New System.Drawing.Point(305, 100)
        Me.gbFiltraggioIng4.Name = "gbFiltraggioIng4"
        Me.gbFiltraggioIng4.Size = New System.Drawing.Size(285, 80)
        resources.ApplyResources(Me.gbFiltraggioIng4, "gbFiltraggioIng4")
        '
        'trbarLivelloFiltro4
        '
        Me.trbarLivelloFiltro4.Location = New System.Drawing.Point(10, 22)
        Me.trbarLivelloFiltro4.Maximum = 6
        Me.trbarLivelloFiltro4.Name = "trbarLivelloFiltro4"
        Me.trbarLivelloFiltro4.Size = New System.Drawing.Size(200, 45)
        '
        'TextboxLivello4
        '
        Me.TextboxLivello4.Location = New System.Drawing.Point(220, 30)
        Me.TextboxLivello4.Name = "TextboxLivello4"
        Me.TextboxLivello4.ReadOnly = True
        Me.TextboxLivello4.Size = New System.Drawing.Size(50, 20)
        '
        'Label130
        '
        Me.Label130.Location = New System.Drawing.Point(20, 195)
        Me.Label130.Name = "Label130"
        Me.Label130.Size = New System.Drawing.Size(150, 20)
        resources.ApplyResources(Me.Label130, "Label130")
        '
        'ComboBoxSpeed
        '
        Me.ComboBoxSpeed.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBoxSpeed.Items.AddRange(New Object() {resources.GetString("ComboBoxSpeed.Items"), resources.GetString("ComboBoxSpeed.Items1")})
        Me.ComboBoxSpeed.Location = New System.Drawing.Point(180, 192)
        Me.ComboBoxSpeed.Name = "ComboBoxSpeed"
        Me.ComboBoxSpeed.Size = New System.Drawing.Size(150, 21)
        '
        'Label118
        '
        Me.Label118.Location = New System.Drawing.Point(20, 15)
        Me.Label118.Name = "Label118"
        Me.Label118.Size = New System.Drawing.Size(560, 20)
        resources.ApplyResources(Me.Label118, "Label118")
        '
        'picSwitchAnalogSuccessivi1
        '
        Me.picSwitchAnalogSuccessivi1.Location = New System.Drawing.Point(20, 45)
        Me.picSwitchAnalogSuccessivi1.Name = "picSwitchAnalogSuccessivi1"
        Me.picSwitchAnalogSuccessivi1.Size = New System.Drawing.Size(16, 24)
        '
        'picSwitchAnalogSuccessivi2
        '
        Me.picSwitchAnalogSuccessivi2.Location = New System.Drawing.Point(44, 45)
        Me.picSwitchAnalogSuccessivi2.Name = "picSwitchAnalogSuccessivi2"
        Me.picSwitchAnalogSuccessivi2.Size = New System.Drawing.Size(16, 24)
        '
        'picSwitchAnalogSuccessivi3
        '
        Me.picSwitchAnalogSuccessivi3.Location = New System.Drawing.Point(68, 45)
        Me.picSwitchAnalogSuccessivi3.Name = "picSwitchAnalogSuccessivi3"
        Me.picSwitchAnalogSuccessivi3.Size = New System.Drawing.Size(16, 24)
        '
        'picSwitchAnalogSuccessivi4
        '
        Me.picSwitchAnalogSuccessivi4.Location = New System.Drawing.Point(92, 45)
        Me.picSwitchAnalogSuccessivi4.Name = "picSwitchAnalogSuccessivi4"
        Me.picSwitchAnalogSuccessivi4.Size = New System.Drawing.Size(16, 24)
        '
        'Label181
        '
        Me.Label181.Location = New System.Drawing.Point(20, 85)
        Me.Label181.Name = "Label181"
        Me.Label181.Size = New System.Drawing.Size(150, 20)
        resources.ApplyResources(Me.Label181, "Label181")
        '
        'numAddrSendMult
        '
        Me.numAddrSendMult.Location = New System.Drawing.Point(180, 83)
        Me.numAddrSendMult.Maximum = New Decimal(New Integer() {255, 0, 0, 0})
        Me.numAddrSendMult.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.numAddrSendMult.Name = "numAddrSendMult"
        Me.numAddrSendMult.Size = New System.Drawing.Size(80, 20)
        Me.numAddrSendMult.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'btn_sendClone
        '
        Me.btn_sendClone.Location = New System.Drawing.Point(20, 120)
        Me.btn_sendClone.Name = "btn_sendClone"
        Me.btn_sendClone.Size = New System.Drawing.Size(200, 35)
        resources.ApplyResources(Me.btn_sendClone, "btn_sendClone")
        '
        'pBarMult
        '
        Me.pBarMult.Location = New System.Drawing.Point(230, 126)
        Me.pBarMult.Name = "pBarMult"
        Me.pBarMult.Size = New System.Drawing.Size(250, 23)
        Me.pBarMult.Visible = False
        '
        'Label_versione
        '
        Me.Label_versione.Location = New System.Drawing.Point(500, 465)
        Me.Label_versione.Name = "Label_versione"
        Me.Label_versione.Size = New System.Drawing.Size(128, 20)
        '
        'txtStato
        '
        Me.txtStato.Location = New System.Drawing.Point(12, 462)
        Me.txtStato.Name = "txtStato"
        Me.txtStato.ReadOnly = True
        Me.txtStato.Size = New System.Drawing.Size(480, 20)
        '
        'btnAvanti
        '
        Me.btnAvanti.Location = New System.Drawing.Point(548, 425)
        Me.btnAvanti.Name = "btnAvanti"
        Me.btnAvanti.Size = New System.Drawing.Size(80, 30)
        resources.ApplyResources(Me.btnAvanti, "btnAvanti")
        '
        'btnHelp
        '
        Me.btnHelp.Location = New System.Drawing.Point(184, 425)
        Me.btnHelp.Name = "btnHelp"
        Me.btnHelp.Size = New System.Drawing.Size(80, 30)
        resources.ApplyResources(Me.btnHelp, "btnHelp")
        '
        'ButtonHome
        '
        Me.ButtonHome.Location = New System.Drawing.Point(98, 425)
        Me.ButtonHome.Name = "ButtonHome"
        Me.ButtonHome.Size = New System.Drawing.Size(80, 30)
        resources.ApplyResources(Me.ButtonHome, "ButtonHome")
        '
        'btnIndietro
        '
        Me.btnIndietro.Location = New System.Drawing.Point(12, 425)
        Me.btnIndietro.Name = "btnIndietro"
        Me.btnIndietro.Size = New System.Drawing.Size(80, 30)
        resources.ApplyResources(Me.btnIndietro, "btnIndietro")
        '
        'Timer2
        '
        Me.Timer2.Interval = 1000
        '
        'Timer3
        '
        Me.Timer3.Interval = 50
        '
        'Timer4
        '
        Me.Timer4.Interval = 1000
        '
        'Procedura_guidata
        '
        Me.ClientSize = New System.Drawing.Size(640, 492)
        Me.Controls.Add(Me.Label_versione)
        Me.Controls.Add(Me.txtStato)
        Me.Controls.Add(Me.btnAvanti)
        Me.Controls.Add(Me.btnHelp)
        Me.Controls.Add(Me.ButtonHome)
        Me.Controls.Add(Me.btnIndietro)
        Me.Controls.Add(Me.TabControl1)
        Me.Controls.Add(Me.MenuStrip1)
        Me.MainMenuStrip = Me.MenuStrip1
        Me.Name = "Procedura_guidata"
        resources.ApplyResources(Me, "$this")
        Me.MenuStrip1.ResumeLayout(False)
        Me.MenuStrip1.PerformLayout()
        Me.TabControl1.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()
    End Sub

    Friend WithEvents TextBox5 As TextBox
    Friend WithEvents Label17 As Label
    Friend WithEvents TextBox6 As TextBox
    Friend WithEvents Label18 As Label
    Friend WithEvents Label19 As Label
    Friend WithEvents Button3 As Button
    Friend WithEvents Button4 As Button
    Friend WithEvents Button5 As Button
    Friend WithEvents TextBox7 As TextBox
    Friend WithEvents Button6 As Button
    Friend WithEvents Button7 As Button
    Friend WithEvents NumericUpDown5 As NumericUpDown
    Friend WithEvents Label20 As Label
    Friend WithEvents Label21 As Label
    Friend WithEvents ComboBox13 As ComboBox
    Friend WithEvents Label22 As Label
    Friend WithEvents ComboBox14 As ComboBox
    Friend WithEvents ComboBox15 As ComboBox
    Friend WithEvents Label23 As Label
    Friend WithEvents Label24 As Label
    Friend WithEvents ComboBox16 As ComboBox
    Friend WithEvents Label25 As Label
    Friend WithEvents RichTextBox38 As RichTextBox
    Friend WithEvents NumericUpDown6 As NumericUpDown
    Friend WithEvents Label26 As Label
    Friend WithEvents NumericUpDown7 As NumericUpDown
    Friend WithEvents PictureBox5 As PictureBox
    Friend WithEvents RichTextBox39 As RichTextBox
    Friend WithEvents NumericUpDown8 As NumericUpDown
    Friend WithEvents Label27 As Label
    Friend WithEvents NumericUpDown9 As NumericUpDown
    Friend WithEvents PictureBox6 As PictureBox
    Friend WithEvents Label28 As Label
    Friend WithEvents Label29 As Label
    Friend WithEvents TextBox8 As TextBox
    Friend WithEvents PictureBox7 As PictureBox
    Friend WithEvents RichTextBox40 As RichTextBox
    Friend WithEvents RichTextBox41 As RichTextBox
    Friend WithEvents NumericUpDown10 As NumericUpDown
    Friend WithEvents Label30 As Label
    Friend WithEvents RichTextBox42 As RichTextBox
    Friend WithEvents RichTextBox43 As RichTextBox
    Friend WithEvents RichTextBox44 As RichTextBox
    Friend WithEvents RichTextBox45 As RichTextBox
    Friend WithEvents ComboBox17 As ComboBox
    Friend WithEvents Label31 As Label
    Friend WithEvents RichTextBox46 As RichTextBox
    Friend WithEvents ComboBox18 As ComboBox
    Friend WithEvents ComboBox19 As ComboBox
    Friend WithEvents RichTextBox47 As RichTextBox
    Friend WithEvents TextBox9 As TextBox
    Friend WithEvents PictureBox8 As PictureBox
    Friend WithEvents RichTextBox48 As RichTextBox
    Friend WithEvents RichTextBox49 As RichTextBox
    Friend WithEvents ComboBox20 As ComboBox
    Friend WithEvents RichTextBox50 As RichTextBox
    Friend WithEvents RichTextBox51 As RichTextBox
    Friend WithEvents RichTextBox52 As RichTextBox
    Friend WithEvents ComboBox21 As ComboBox
    Friend WithEvents RichTextBox53 As RichTextBox
    Friend WithEvents RichTextBox54 As RichTextBox
    Friend WithEvents RichTextBox55 As RichTextBox
    Friend WithEvents RichTextBox56 As RichTextBox
    Friend WithEvents RichTextBox57 As RichTextBox
    Friend WithEvents TextBox10 As TextBox
    Friend WithEvents ComboBox22 As ComboBox
    Friend WithEvents RichTextBox58 As RichTextBox
    Friend WithEvents ComboBox23 As ComboBox
    Friend WithEvents RichTextBox59 As RichTextBox
    Friend WithEvents RichTextBox60 As RichTextBox
    Friend WithEvents RichTextBox61 As RichTextBox
    Friend WithEvents Label32 As Label
    Friend WithEvents TextBox11 As TextBox
    Friend WithEvents ComboBox24 As ComboBox
    Friend WithEvents RichTextBox62 As RichTextBox
End Class
