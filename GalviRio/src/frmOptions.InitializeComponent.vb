Partial Class frmOptions
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' The Finally makes the base Dispose run even if disposing the components throws.
        Try
            ' A False disposing means the call came from the finalizer, so managed objects are
            ' left alone; components stays Nothing if InitializeComponent never ran.
            If disposing AndAlso components IsNot Nothing Then
                ' This releases tmrChange, the one component created with Me.components.
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    ''' <summary>
    ''' Builds the 16 tab pages in LoadTab order with the controls the code reads and writes. Each
    ''' TextBox's Tag is the heading frmKeyboard and frmKeyPadBig show; the nine Edit buttons start
    ''' disabled until tmrChange has stored a TextBox in KeyPadEdit.
    ''' </summary>
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Me.TabControl1 = New System.Windows.Forms.TabControl()
        Me.SIP2 = New System.Windows.Forms.TabPage()
        Me.OffLine = New System.Windows.Forms.TabPage()
        Me.Patron = New System.Windows.Forms.TabPage()
        Me.TabBarcode = New System.Windows.Forms.TabPage()
        Me.TabEnergy = New System.Windows.Forms.TabPage()
        Me.Security = New System.Windows.Forms.TabPage()
        Me.TabDisplay = New System.Windows.Forms.TabPage()
        Me.Receipts = New System.Windows.Forms.TabPage()
        Me.ReceiptCheckIn = New System.Windows.Forms.TabPage()
        Me.RFID = New System.Windows.Forms.TabPage()
        Me.Service = New System.Windows.Forms.TabPage()
        Me.Desensitizer = New System.Windows.Forms.TabPage()
        Me.Payment = New System.Windows.Forms.TabPage()
        Me.CreditCard = New System.Windows.Forms.TabPage()
        Me.MediaFees = New System.Windows.Forms.TabPage()
        Me.CaseOpener = New System.Windows.Forms.TabPage()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.txtAddress = New System.Windows.Forms.TextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.txtPort = New System.Windows.Forms.TextBox()
        Me.Label36 = New System.Windows.Forms.Label()
        Me.cbSIPTimeOut = New System.Windows.Forms.ComboBox()
        Me.Label37 = New System.Windows.Forms.Label()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.txtSIPlogin = New System.Windows.Forms.TextBox()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.txtSIPpassword = New System.Windows.Forms.TextBox()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.txtInstitution = New System.Windows.Forms.TextBox()
        Me.btnEdit = New System.Windows.Forms.Button()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.rbilsSIP2 = New System.Windows.Forms.RadioButton()
        Me.rbilsSirsiUnicorn = New System.Windows.Forms.RadioButton()
        Me.rbilsInnovative = New System.Windows.Forms.RadioButton()
        Me.rbilsPolaris = New System.Windows.Forms.RadioButton()
        Me.rbilsHorizon = New System.Windows.Forms.RadioButton()
        Me.rbilsNone = New System.Windows.Forms.RadioButton()
        Me.rbilsTLC = New System.Windows.Forms.RadioButton()
        Me.rbilsAleph500 = New System.Windows.Forms.RadioButton()
        Me.rbilsVoyager = New System.Windows.Forms.RadioButton()
        Me.rbilsAGentVERSO = New System.Windows.Forms.RadioButton()
        Me.rbilsKoha = New System.Windows.Forms.RadioButton()
        Me.rbilsSierra = New System.Windows.Forms.RadioButton()
        Me.rbilsWorldShare = New System.Windows.Forms.RadioButton()
        Me.rbilsAtriuum = New System.Windows.Forms.RadioButton()
        Me.rbilsApollo = New System.Windows.Forms.RadioButton()
        Me.GroupBox3 = New System.Windows.Forms.GroupBox()
        Me.radOfflineInform = New System.Windows.Forms.RadioButton()
        Me.radOfflineAllow = New System.Windows.Forms.RadioButton()
        Me.radOfflineConditional = New System.Windows.Forms.RadioButton()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label72 = New System.Windows.Forms.Label()
        Me.chkOfflineCable = New System.Windows.Forms.CheckBox()
        Me.chkOfflineUseDelinq = New System.Windows.Forms.CheckBox()
        Me.Label55 = New System.Windows.Forms.Label()
        Me.chkOfflineBlocked = New System.Windows.Forms.CheckBox()
        Me.chkOfflineBarred = New System.Windows.Forms.CheckBox()
        Me.chkOfflineDelinquent = New System.Windows.Forms.CheckBox()
        Me.Label56 = New System.Windows.Forms.Label()
        Me.Label70 = New System.Windows.Forms.Label()
        Me.txtOfflineEmail = New System.Windows.Forms.TextBox()
        Me.Label73 = New System.Windows.Forms.Label()
        Me.btnOfflineEdit = New System.Windows.Forms.Button()
        Me.btnOfflineImport = New System.Windows.Forms.Button()
        Me.btnOfflineViewFile = New System.Windows.Forms.Button()
        Me.grpPassword = New System.Windows.Forms.GroupBox()
        Me.chkPasswordRequired = New System.Windows.Forms.CheckBox()
        Me.rbPassNumeric = New System.Windows.Forms.RadioButton()
        Me.rbPassAlpha = New System.Windows.Forms.RadioButton()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.rbErrSpecific = New System.Windows.Forms.RadioButton()
        Me.rbErrGeneric = New System.Windows.Forms.RadioButton()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.txtErrTimeout = New System.Windows.Forms.TextBox()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.GroupBox23 = New System.Windows.Forms.GroupBox()
        Me.cbPatronCanEnterID = New System.Windows.Forms.CheckBox()
        Me.cbPatronCanEnterItem = New System.Windows.Forms.CheckBox()
        Me.btnEditPatron = New System.Windows.Forms.Button()
        Me.grpFines = New System.Windows.Forms.GroupBox()
        Me.chkFineEnabled = New System.Windows.Forms.CheckBox()
        Me.rbFineStop = New System.Windows.Forms.RadioButton()
        Me.rbFineOkay = New System.Windows.Forms.RadioButton()
        Me.txtFineLimit = New System.Windows.Forms.TextBox()
        Me.chkFineDetails = New System.Windows.Forms.CheckBox()
        Me.GroupBox33 = New System.Windows.Forms.GroupBox()
        Me.cbPatronDisplayName = New System.Windows.Forms.CheckBox()
        Me.radPatronFullName = New System.Windows.Forms.RadioButton()
        Me.radPatronFirstNameOnly = New System.Windows.Forms.RadioButton()
        Me.grpAssociatedItems = New System.Windows.Forms.GroupBox()
        Me.chkAssociatedItems = New System.Windows.Forms.CheckBox()
        Me.grpHolds = New System.Windows.Forms.GroupBox()
        Me.chkHoldsNotify = New System.Windows.Forms.CheckBox()
        Me.grpCheckinButtons = New System.Windows.Forms.GroupBox()
        Me.chkCheckinButtonMain = New System.Windows.Forms.CheckBox()
        Me.GroupBox39 = New System.Windows.Forms.GroupBox()
        Me.chkMyAcctButton = New System.Windows.Forms.CheckBox()
        Me.GroupBox40 = New System.Windows.Forms.GroupBox()
        Me.chkBlockOverdue = New System.Windows.Forms.CheckBox()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.GroupBox14 = New System.Windows.Forms.GroupBox()
        Me.Label26 = New System.Windows.Forms.Label()
        Me.rbFor000 = New System.Windows.Forms.RadioButton()
        Me.rbRev000 = New System.Windows.Forms.RadioButton()
        Me.rbEither000 = New System.Windows.Forms.RadioButton()
        Me.GroupBox4 = New System.Windows.Forms.GroupBox()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.rbFor001 = New System.Windows.Forms.RadioButton()
        Me.rbRev001 = New System.Windows.Forms.RadioButton()
        Me.rbEither001 = New System.Windows.Forms.RadioButton()
        Me.GroupBox5 = New System.Windows.Forms.GroupBox()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.rbFor002 = New System.Windows.Forms.RadioButton()
        Me.rbRev002 = New System.Windows.Forms.RadioButton()
        Me.rbEither002 = New System.Windows.Forms.RadioButton()
        Me.GroupBox6 = New System.Windows.Forms.GroupBox()
        Me.Label18 = New System.Windows.Forms.Label()
        Me.rbFor003 = New System.Windows.Forms.RadioButton()
        Me.rbRev003 = New System.Windows.Forms.RadioButton()
        Me.rbEither003 = New System.Windows.Forms.RadioButton()
        Me.GroupBox7 = New System.Windows.Forms.GroupBox()
        Me.Label19 = New System.Windows.Forms.Label()
        Me.rbFor004 = New System.Windows.Forms.RadioButton()
        Me.rbRev004 = New System.Windows.Forms.RadioButton()
        Me.rbEither004 = New System.Windows.Forms.RadioButton()
        Me.GroupBox8 = New System.Windows.Forms.GroupBox()
        Me.Label20 = New System.Windows.Forms.Label()
        Me.rbFor005 = New System.Windows.Forms.RadioButton()
        Me.rbRev005 = New System.Windows.Forms.RadioButton()
        Me.rbEither005 = New System.Windows.Forms.RadioButton()
        Me.GroupBox9 = New System.Windows.Forms.GroupBox()
        Me.Label21 = New System.Windows.Forms.Label()
        Me.rbFor006 = New System.Windows.Forms.RadioButton()
        Me.rbRev006 = New System.Windows.Forms.RadioButton()
        Me.rbEither006 = New System.Windows.Forms.RadioButton()
        Me.GroupBox10 = New System.Windows.Forms.GroupBox()
        Me.Label22 = New System.Windows.Forms.Label()
        Me.rbFor007 = New System.Windows.Forms.RadioButton()
        Me.rbRev007 = New System.Windows.Forms.RadioButton()
        Me.rbEither007 = New System.Windows.Forms.RadioButton()
        Me.GroupBox11 = New System.Windows.Forms.GroupBox()
        Me.Label23 = New System.Windows.Forms.Label()
        Me.rbFor008 = New System.Windows.Forms.RadioButton()
        Me.rbRev008 = New System.Windows.Forms.RadioButton()
        Me.rbEither008 = New System.Windows.Forms.RadioButton()
        Me.GroupBox12 = New System.Windows.Forms.GroupBox()
        Me.Label24 = New System.Windows.Forms.Label()
        Me.rbFor009 = New System.Windows.Forms.RadioButton()
        Me.rbRev009 = New System.Windows.Forms.RadioButton()
        Me.rbEither009 = New System.Windows.Forms.RadioButton()
        Me.GroupBox13 = New System.Windows.Forms.GroupBox()
        Me.Label25 = New System.Windows.Forms.Label()
        Me.rbFor010 = New System.Windows.Forms.RadioButton()
        Me.rbRev010 = New System.Windows.Forms.RadioButton()
        Me.rbEither010 = New System.Windows.Forms.RadioButton()
        Me.GroupBox28 = New System.Windows.Forms.GroupBox()
        Me.GroupBox30 = New System.Windows.Forms.GroupBox()
        Me.Label58 = New System.Windows.Forms.Label()
        Me.cboBarcodeMinLength = New System.Windows.Forms.ComboBox()
        Me.Label59 = New System.Windows.Forms.Label()
        Me.GroupBox37 = New System.Windows.Forms.GroupBox()
        Me.chkBarcodePatronIDvalidationEnable = New System.Windows.Forms.CheckBox()
        Me.Label71 = New System.Windows.Forms.Label()
        Me.txtBarcodePatronIDprefix = New System.Windows.Forms.TextBox()
        Me.chkBarcodePatronIDshowerr = New System.Windows.Forms.CheckBox()
        Me.GroupBox38 = New System.Windows.Forms.GroupBox()
        Me.chkBarcodeItemIDvalidationEnable = New System.Windows.Forms.CheckBox()
        Me.txtBarcodeItemIDprefix = New System.Windows.Forms.TextBox()
        Me.chkBarcodeItemIDshowerr = New System.Windows.Forms.CheckBox()
        Me.chkBarcodeDemoItems = New System.Windows.Forms.CheckBox()
        Me.btnEditBarcode = New System.Windows.Forms.Button()
        Me.chkEnergyEnabled = New System.Windows.Forms.CheckBox()
        Me.Label27 = New System.Windows.Forms.Label()
        Me.grpAutoShutdown = New System.Windows.Forms.GroupBox()
        Me.chkAutoShutdown = New System.Windows.Forms.CheckBox()
        Me.Label38 = New System.Windows.Forms.Label()
        Me.cbSunday = New System.Windows.Forms.ComboBox()
        Me.Label39 = New System.Windows.Forms.Label()
        Me.cbMonday = New System.Windows.Forms.ComboBox()
        Me.Label40 = New System.Windows.Forms.Label()
        Me.cbTuesday = New System.Windows.Forms.ComboBox()
        Me.Label41 = New System.Windows.Forms.Label()
        Me.cbWednesday = New System.Windows.Forms.ComboBox()
        Me.Label42 = New System.Windows.Forms.Label()
        Me.cbThursday = New System.Windows.Forms.ComboBox()
        Me.Label43 = New System.Windows.Forms.Label()
        Me.cbFriday = New System.Windows.Forms.ComboBox()
        Me.Label44 = New System.Windows.Forms.Label()
        Me.cbSaturday = New System.Windows.Forms.ComboBox()
        Me.btnAutoShutCopy = New System.Windows.Forms.Button()
        Me.chkSecurityDisable = New System.Windows.Forms.CheckBox()
        Me.Passwords = New System.Windows.Forms.GroupBox()
        Me.Label28 = New System.Windows.Forms.Label()
        Me.txtSecurityUtil = New System.Windows.Forms.TextBox()
        Me.Label29 = New System.Windows.Forms.Label()
        Me.txtSecurityAdmin = New System.Windows.Forms.TextBox()
        Me.Label30 = New System.Windows.Forms.Label()
        Me.Label31 = New System.Windows.Forms.Label()
        Me.btnEditPassword = New System.Windows.Forms.Button()
        Me.grpVideo = New System.Windows.Forms.GroupBox()
        Me.chkVideoPrompt = New System.Windows.Forms.CheckBox()
        Me.chkVideoContinuous = New System.Windows.Forms.CheckBox()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.trkVideoVolume = New System.Windows.Forms.TrackBar()
        Me.lblVideoVolume = New System.Windows.Forms.Label()
        Me.Label74 = New System.Windows.Forms.Label()
        Me.trkVolumeMaximum = New System.Windows.Forms.TrackBar()
        Me.lblVolumeMaximum = New System.Windows.Forms.Label()
        Me.chkDisplayScannerBeep = New System.Windows.Forms.CheckBox()
        Me.chkDisplayMouse = New System.Windows.Forms.CheckBox()
        Me.chkTouchDisabled = New System.Windows.Forms.CheckBox()
        Me.chkHideVolumeControlMain = New System.Windows.Forms.CheckBox()
        Me.chkHideVolumeControlCheckout = New System.Windows.Forms.CheckBox()
        Me.grpTiming = New System.Windows.Forms.GroupBox()
        Me.btnSelCheckOutTimer = New System.Windows.Forms.Button()
        Me.lblCheckOutTimer = New System.Windows.Forms.Label()
        Me.grpColor = New System.Windows.Forms.GroupBox()
        Me.radDispColorRoyalRed = New System.Windows.Forms.RadioButton()
        Me.radDispColorBlue = New System.Windows.Forms.RadioButton()
        Me.radDispColorDarkGreen = New System.Windows.Forms.RadioButton()
        Me.GroupBox21 = New System.Windows.Forms.GroupBox()
        Me.rbReceipt_Yes = New System.Windows.Forms.RadioButton()
        Me.rbReceipt_No = New System.Windows.Forms.RadioButton()
        Me.rbReceipt_UserDecides = New System.Windows.Forms.RadioButton()
        Me.GroupBox17 = New System.Windows.Forms.GroupBox()
        Me.cbReceiptLogo = New System.Windows.Forms.CheckBox()
        Me.rbLogoTop = New System.Windows.Forms.RadioButton()
        Me.rbLogoBottom = New System.Windows.Forms.RadioButton()
        Me.GroupBox26 = New System.Windows.Forms.GroupBox()
        Me.Label53 = New System.Windows.Forms.Label()
        Me.cbReceiptShowName = New System.Windows.Forms.CheckBox()
        Me.cbReceiptShowCard = New System.Windows.Forms.CheckBox()
        Me.BlueLine1 = New GalviRio.BlueLine()
        Me.GroupBox42 = New System.Windows.Forms.GroupBox()
        Me.rbReceiptEmail_Yes = New System.Windows.Forms.RadioButton()
        Me.rbReceiptEmail_No = New System.Windows.Forms.RadioButton()
        Me.rbReceiptEmail_UserDecides = New System.Windows.Forms.RadioButton()
        Me.GroupBox15 = New System.Windows.Forms.GroupBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.txtReceiptTop1 = New System.Windows.Forms.TextBox()
        Me.txtReceiptTop2 = New System.Windows.Forms.TextBox()
        Me.txtReceiptTop3 = New System.Windows.Forms.TextBox()
        Me.txtReceiptTop4 = New System.Windows.Forms.TextBox()
        Me.txtReceiptTop5 = New System.Windows.Forms.TextBox()
        Me.txtReceiptTop6 = New System.Windows.Forms.TextBox()
        Me.GroupBox16 = New System.Windows.Forms.GroupBox()
        Me.Label32 = New System.Windows.Forms.Label()
        Me.txtReceiptBottom1 = New System.Windows.Forms.TextBox()
        Me.txtReceiptBottom2 = New System.Windows.Forms.TextBox()
        Me.txtReceiptBottom3 = New System.Windows.Forms.TextBox()
        Me.txtReceiptBottom4 = New System.Windows.Forms.TextBox()
        Me.txtReceiptBottom5 = New System.Windows.Forms.TextBox()
        Me.txtReceiptBottom6 = New System.Windows.Forms.TextBox()
        Me.btnEdit2 = New System.Windows.Forms.Button()
        Me.GroupBox41 = New System.Windows.Forms.GroupBox()
        Me.Label75 = New System.Windows.Forms.Label()
        Me.txtEmailServer = New System.Windows.Forms.TextBox()
        Me.Label76 = New System.Windows.Forms.Label()
        Me.txtEmailPort = New System.Windows.Forms.TextBox()
        Me.Label77 = New System.Windows.Forms.Label()
        Me.txtEmailUserName = New System.Windows.Forms.TextBox()
        Me.Label78 = New System.Windows.Forms.Label()
        Me.txtEmailPassword = New System.Windows.Forms.TextBox()
        Me.Label80 = New System.Windows.Forms.Label()
        Me.txtEmailBcc = New System.Windows.Forms.TextBox()
        Me.Label79 = New System.Windows.Forms.Label()
        Me.txtEmailTestDest = New System.Windows.Forms.TextBox()
        Me.btnTestEmail = New System.Windows.Forms.Button()
        Me.Label81 = New System.Windows.Forms.Label()
        Me.lblEmailStatus = New System.Windows.Forms.Label()
        Me.GroupBox22 = New System.Windows.Forms.GroupBox()
        Me.rbReceipt_YesCI = New System.Windows.Forms.RadioButton()
        Me.rbReceipt_NoCI = New System.Windows.Forms.RadioButton()
        Me.rbReceipt_UserDecidesCI = New System.Windows.Forms.RadioButton()
        Me.GroupBox20 = New System.Windows.Forms.GroupBox()
        Me.Label33 = New System.Windows.Forms.Label()
        Me.cbReceiptLogo_CI = New System.Windows.Forms.CheckBox()
        Me.rbLogoTop_CI = New System.Windows.Forms.RadioButton()
        Me.rbLogoBottom_CI = New System.Windows.Forms.RadioButton()
        Me.btnReceiptCIsame = New System.Windows.Forms.Button()
        Me.Label82 = New System.Windows.Forms.Label()
        Me.txtCheckin_HoldMatch = New System.Windows.Forms.TextBox()
        Me.GroupBox19 = New System.Windows.Forms.GroupBox()
        Me.Label34 = New System.Windows.Forms.Label()
        Me.txtReceiptTop1_CI = New System.Windows.Forms.TextBox()
        Me.txtReceiptTop2_CI = New System.Windows.Forms.TextBox()
        Me.txtReceiptTop3_CI = New System.Windows.Forms.TextBox()
        Me.txtReceiptTop4_CI = New System.Windows.Forms.TextBox()
        Me.GroupBox18 = New System.Windows.Forms.GroupBox()
        Me.Label35 = New System.Windows.Forms.Label()
        Me.txtReceiptBottom1_CI = New System.Windows.Forms.TextBox()
        Me.txtReceiptBottom2_CI = New System.Windows.Forms.TextBox()
        Me.txtReceiptBottom3_CI = New System.Windows.Forms.TextBox()
        Me.txtReceiptBottom4_CI = New System.Windows.Forms.TextBox()
        Me.btnEditRcpCI = New System.Windows.Forms.Button()
        Me.GroupBox24 = New System.Windows.Forms.GroupBox()
        Me.Label45 = New System.Windows.Forms.Label()
        Me.txtRFIDLibraryName = New System.Windows.Forms.TextBox()
        Me.Label46 = New System.Windows.Forms.Label()
        Me.txtRFIDcountry = New System.Windows.Forms.TextBox()
        Me.GroupBox25 = New System.Windows.Forms.GroupBox()
        Me.Label52 = New System.Windows.Forms.Label()
        Me.rbAFI9E9D = New System.Windows.Forms.RadioButton()
        Me.rbAFI_07C2 = New System.Windows.Forms.RadioButton()
        Me.rbAFI_other = New System.Windows.Forms.RadioButton()
        Me.rbAFI_NONE = New System.Windows.Forms.RadioButton()
        Me.Label51 = New System.Windows.Forms.Label()
        Me.Label47 = New System.Windows.Forms.Label()
        Me.txtAFI_IN = New System.Windows.Forms.TextBox()
        Me.Label49 = New System.Windows.Forms.Label()
        Me.Label48 = New System.Windows.Forms.Label()
        Me.txtAFI_OUT = New System.Windows.Forms.TextBox()
        Me.Label50 = New System.Windows.Forms.Label()
        Me.lblExplanation = New System.Windows.Forms.Label()
        Me.chkServerEnable = New System.Windows.Forms.CheckBox()
        Me.GroupBox27 = New System.Windows.Forms.GroupBox()
        Me.Label54 = New System.Windows.Forms.Label()
        Me.txtServerPort = New System.Windows.Forms.TextBox()
        Me.chkAutomaticUpdates = New System.Windows.Forms.CheckBox()
        Me.GroupBox36 = New System.Windows.Forms.GroupBox()
        Me.chkAutoReporting = New System.Windows.Forms.CheckBox()
        Me.chkDiagnosticReportCopy = New System.Windows.Forms.CheckBox()
        Me.Label68 = New System.Windows.Forms.Label()
        Me.txtDiagnosticReportEmail = New System.Windows.Forms.TextBox()
        Me.Label69 = New System.Windows.Forms.Label()
        Me.btnEdit_Service = New System.Windows.Forms.Button()
        Me.chkDesensitizerDoublePass = New System.Windows.Forms.CheckBox()
        Me.chkDesensitizerNoDesensitizer = New System.Windows.Forms.CheckBox()
        Me.GroupBox34 = New System.Windows.Forms.GroupBox()
        Me.chkPaymentCoinEnabled = New System.Windows.Forms.CheckBox()
        Me.chkPaymentAcceptCredit = New System.Windows.Forms.CheckBox()
        Me.chkPaymentDonateButton = New System.Windows.Forms.CheckBox()
        Me.lblFormTitle = New System.Windows.Forms.Label()
        Me.lblccHeading = New System.Windows.Forms.Label()
        Me.GroupBox32 = New System.Windows.Forms.GroupBox()
        Me.Label64 = New System.Windows.Forms.Label()
        Me.txtAPIlogin = New System.Windows.Forms.TextBox()
        Me.Label65 = New System.Windows.Forms.Label()
        Me.txtTransactionKey = New System.Windows.Forms.TextBox()
        Me.Label66 = New System.Windows.Forms.Label()
        Me.txtPostURL = New System.Windows.Forms.TextBox()
        Me.GroupBox29 = New System.Windows.Forms.GroupBox()
        Me.chkCC_Testmode = New System.Windows.Forms.CheckBox()
        Me.Label57 = New System.Windows.Forms.Label()
        Me.GroupBox31 = New System.Windows.Forms.GroupBox()
        Me.chkCC_UseAlternateAccount = New System.Windows.Forms.CheckBox()
        Me.Label60 = New System.Windows.Forms.Label()
        Me.txtCC_AlternateAPIlogin = New System.Windows.Forms.TextBox()
        Me.Label61 = New System.Windows.Forms.Label()
        Me.txtCC_AlternateTransactionKey = New System.Windows.Forms.TextBox()
        Me.Label62 = New System.Windows.Forms.Label()
        Me.txtCC_AlternatePostURL = New System.Windows.Forms.TextBox()
        Me.Label63 = New System.Windows.Forms.Label()
        Me.btnEdit_CreditCard = New System.Windows.Forms.Button()
        Me.chkMediaFeesEnabled = New System.Windows.Forms.CheckBox()
        Me.Label67 = New System.Windows.Forms.Label()
        Me.grpMediaFees = New System.Windows.Forms.GroupBox()
        Me.dgvMediaFees = New System.Windows.Forms.DataGridView()
        Me.btnEdit_MediaFees = New System.Windows.Forms.Button()
        Me.btnAddMediaFee = New System.Windows.Forms.Button()
        Me.btnRemoveMediaFee = New System.Windows.Forms.Button()
        Me.grpMediaUpDn = New System.Windows.Forms.GroupBox()
        Me.btnMoveFeeUp = New System.Windows.Forms.Button()
        Me.btnMoveFeeDown = New System.Windows.Forms.Button()
        Me.btnFeesScrollUp = New System.Windows.Forms.Button()
        Me.btnFeesScrollDown = New System.Windows.Forms.Button()
        Me.GroupBox35 = New System.Windows.Forms.GroupBox()
        Me.chkCaseOpenerDuringCheckout = New System.Windows.Forms.CheckBox()
        Me.chkCaseOpenerAfterPayment = New System.Windows.Forms.CheckBox()
        Me.chkCaseOpenerAlways = New System.Windows.Forms.CheckBox()
        Me.clmLookIn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.clmFind = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.clmPrice = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Comment = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel()
        Me.btnSave = New System.Windows.Forms.Button()
        Me.btnCancel = New System.Windows.Forms.Button()
        Me.tmrChange = New System.Windows.Forms.Timer(Me.components)
        Me.SuspendLayout()
        Me.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        '
        'TabControl1
        '
        Me.TabControl1.Controls.AddRange(New System.Windows.Forms.Control() {Me.SIP2, Me.OffLine, Me.Patron, Me.TabBarcode, Me.TabEnergy,
            Me.Security, Me.TabDisplay, Me.Receipts, Me.ReceiptCheckIn, Me.RFID, Me.Service, Me.Desensitizer, Me.Payment, Me.CreditCard,
            Me.MediaFees, Me.CaseOpener})
        Me.TabControl1.SetBounds(0, 0, 1024, 688) : Me.TabControl1.Multiline = True
        Me.TabControl1.SizeMode = System.Windows.Forms.TabSizeMode.Fixed : Me.TabControl1.ItemSize = New Size(114, 30)
        '
        'SIP2
        '
        Me.SIP2.Controls.AddRange(New System.Windows.Forms.Control() {Me.GroupBox2, Me.Label36, Me.cbSIPTimeOut, Me.Label37, Me.Label10,
            Me.txtSIPlogin, Me.Label11, Me.txtSIPpassword, Me.Label12, Me.txtInstitution, Me.btnEdit, Me.Label9, Me.rbilsSIP2, Me.rbilsSirsiUnicorn,
            Me.rbilsInnovative, Me.rbilsPolaris, Me.rbilsHorizon, Me.rbilsNone, Me.rbilsTLC, Me.rbilsAleph500, Me.rbilsVoyager, Me.rbilsAGentVERSO,
            Me.rbilsKoha, Me.rbilsSierra, Me.rbilsWorldShare, Me.rbilsAtriuum, Me.rbilsApollo})
        Me.SIP2.Text = "SIP2 / ILS"
        Me.GroupBox2.Controls.AddRange(New System.Windows.Forms.Control() {Me.Label1, Me.txtAddress, Me.Label2, Me.txtPort})
        Me.GroupBox2.SetBounds(8, 8, 480, 110) : Me.GroupBox2.Text = "ILS server"
        Me.Label1.AutoSize = True : Me.Label1.Location = New Point(12, 32) : Me.Label1.Text = "IP address"
        Me.txtAddress.SetBounds(150, 29, 310, 26) : Me.txtAddress.Tag = "ILS server address"
        Me.Label2.AutoSize = True : Me.Label2.Location = New Point(12, 70) : Me.Label2.Text = "Port"
        Me.txtPort.SetBounds(150, 67, 110, 26) : Me.txtPort.Tag = "ILS server port"
        Me.Label36.AutoSize = True : Me.Label36.Location = New Point(8, 136) : Me.Label36.Text = "SIP2 time-out"
        Me.cbSIPTimeOut.SetBounds(190, 132, 90, 28) : Me.cbSIPTimeOut.Items.AddRange(New Object() {"5", "10", "15", "20", "30", "60"})
        Me.Label37.AutoSize = True : Me.Label37.Location = New Point(290, 136) : Me.Label37.Text = "seconds"
        Me.Label10.AutoSize = True : Me.Label10.Location = New Point(8, 180) : Me.Label10.Text = "SIP2 login"
        Me.txtSIPlogin.SetBounds(190, 177, 290, 26) : Me.txtSIPlogin.Tag = "SIP2 login"
        Me.Label11.AutoSize = True : Me.Label11.Location = New Point(8, 220) : Me.Label11.Text = "SIP2 password"
        Me.txtSIPpassword.SetBounds(190, 217, 290, 26) : Me.txtSIPpassword.Tag = "SIP2 password"
        Me.Label12.AutoSize = True : Me.Label12.Location = New Point(8, 260) : Me.Label12.Text = "Institution"
        Me.txtInstitution.SetBounds(190, 257, 290, 26) : Me.txtInstitution.Tag = "Institution ID"
        Me.btnEdit.SetBounds(190, 310, 140, 56) : Me.btnEdit.Text = "Edit" : Me.btnEdit.Enabled = False
        Me.Label9.AutoSize = True : Me.Label9.Location = New Point(520, 10) : Me.Label9.Text = "Library system (ILS)"
        Me.rbilsSIP2.AutoSize = True : Me.rbilsSIP2.Location = New Point(520, 42) : Me.rbilsSIP2.Text = "SIP2"
        Me.rbilsSirsiUnicorn.AutoSize = True : Me.rbilsSirsiUnicorn.Location = New Point(520, 78) : Me.rbilsSirsiUnicorn.Text = "Sirsi Unicorn"
        Me.rbilsInnovative.AutoSize = True : Me.rbilsInnovative.Location = New Point(520, 114) : Me.rbilsInnovative.Text = "Innovative"
        Me.rbilsPolaris.AutoSize = True : Me.rbilsPolaris.Location = New Point(520, 150) : Me.rbilsPolaris.Text = "Polaris"
        Me.rbilsHorizon.AutoSize = True : Me.rbilsHorizon.Location = New Point(520, 186) : Me.rbilsHorizon.Text = "Sirsi Horizon"
        Me.rbilsNone.AutoSize = True : Me.rbilsNone.Location = New Point(520, 222) : Me.rbilsNone.Text = "None (demo)"
        Me.rbilsTLC.AutoSize = True : Me.rbilsTLC.Location = New Point(520, 258) : Me.rbilsTLC.Text = "TLC"
        Me.rbilsAleph500.AutoSize = True : Me.rbilsAleph500.Location = New Point(520, 294) : Me.rbilsAleph500.Text = "Aleph 500"
        Me.rbilsVoyager.AutoSize = True : Me.rbilsVoyager.Location = New Point(750, 42) : Me.rbilsVoyager.Text = "Voyager"
        Me.rbilsAGentVERSO.AutoSize = True : Me.rbilsAGentVERSO.Location = New Point(750, 78) : Me.rbilsAGentVERSO.Text = "AGent VERSO"
        Me.rbilsKoha.AutoSize = True : Me.rbilsKoha.Location = New Point(750, 114) : Me.rbilsKoha.Text = "Koha"
        Me.rbilsSierra.AutoSize = True : Me.rbilsSierra.Location = New Point(750, 150) : Me.rbilsSierra.Text = "Sierra"
        Me.rbilsWorldShare.AutoSize = True : Me.rbilsWorldShare.Location = New Point(750, 186) : Me.rbilsWorldShare.Text = "WorldShare"
        Me.rbilsAtriuum.AutoSize = True : Me.rbilsAtriuum.Location = New Point(750, 222) : Me.rbilsAtriuum.Text = "Atriuum"
        Me.rbilsApollo.AutoSize = True : Me.rbilsApollo.Location = New Point(750, 258) : Me.rbilsApollo.Text = "Apollo"
        '
        'OffLine
        '
        Me.OffLine.Controls.AddRange(New System.Windows.Forms.Control() {Me.GroupBox3, Me.Label72, Me.chkOfflineCable, Me.chkOfflineUseDelinq,
            Me.Label55, Me.chkOfflineBlocked, Me.chkOfflineBarred, Me.chkOfflineDelinquent, Me.Label56, Me.Label70, Me.txtOfflineEmail, Me.Label73,
            Me.btnOfflineEdit, Me.btnOfflineImport, Me.btnOfflineViewFile})
        Me.OffLine.Text = "Offline"
        Me.GroupBox3.Controls.AddRange(New System.Windows.Forms.Control() {Me.radOfflineInform, Me.radOfflineAllow, Me.radOfflineConditional,
            Me.Label4, Me.Label5})
        Me.GroupBox3.SetBounds(8, 8, 480, 200) : Me.GroupBox3.Text = "When the ILS is offline"
        Me.radOfflineInform.AutoSize = True : Me.radOfflineInform.Location = New Point(12, 30) : Me.radOfflineInform.Text = "Tell the patron"
        Me.radOfflineAllow.AutoSize = True : Me.radOfflineAllow.Location = New Point(12, 62) : Me.radOfflineAllow.Text = "Allow checkout"
        Me.radOfflineConditional.AutoSize = True : Me.radOfflineConditional.Location = New Point(12, 94) : Me.radOfflineConditional.Text = "Allow checkout with the checks"
        Me.Label4.AutoSize = True : Me.Label4.Location = New Point(12, 134) : Me.Label4.Text = "Offline loans are kept and"
        Me.Label5.AutoSize = True : Me.Label5.Location = New Point(12, 160) : Me.Label5.Text = "reported by e-mail."
        Me.Label72.AutoSize = True : Me.Label72.Location = New Point(510, 14) : Me.Label72.Text = "Checks for offline checkout"
        Me.chkOfflineCable.AutoSize = True : Me.chkOfflineCable.Location = New Point(510, 44) : Me.chkOfflineCable.Text = "Also when the network is down"
        Me.chkOfflineUseDelinq.AutoSize = True : Me.chkOfflineUseDelinq.Location = New Point(510, 76) : Me.chkOfflineUseDelinq.Text = "Import the delinquent list"
        Me.Label55.AutoSize = True : Me.Label55.Location = New Point(510, 112) : Me.Label55.Text = "Refuse patrons who are:"
        Me.chkOfflineBlocked.AutoSize = True : Me.chkOfflineBlocked.Location = New Point(530, 140) : Me.chkOfflineBlocked.Text = "Blocked"
        Me.chkOfflineBarred.AutoSize = True : Me.chkOfflineBarred.Location = New Point(530, 172) : Me.chkOfflineBarred.Text = "Barred"
        Me.chkOfflineDelinquent.AutoSize = True : Me.chkOfflineDelinquent.Location = New Point(530, 204) : Me.chkOfflineDelinquent.Text = "Delinquent"
        Me.Label56.AutoSize = True : Me.Label56.Location = New Point(510, 240) : Me.Label56.Text = "(status from the delinquent list)"
        Me.Label70.AutoSize = True : Me.Label70.Location = New Point(8, 230) : Me.Label70.Text = "E-mail for offline reports"
        Me.txtOfflineEmail.SetBounds(8, 258, 480, 26) : Me.txtOfflineEmail.Tag = "E-mail for offline reports"
        Me.Label73.AutoSize = True : Me.Label73.Location = New Point(8, 292) : Me.Label73.Text = "Use Edit to type with the on-screen keyboard."
        Me.btnOfflineEdit.SetBounds(8, 324, 140, 56) : Me.btnOfflineEdit.Text = "Edit" : Me.btnOfflineEdit.Enabled = False
        Me.btnOfflineImport.SetBounds(160, 324, 140, 56) : Me.btnOfflineImport.Text = "Import" : Me.btnOfflineImport.Visible = False
        Me.btnOfflineViewFile.SetBounds(312, 324, 140, 56) : Me.btnOfflineViewFile.Text = "View file" : Me.btnOfflineViewFile.Visible = False
        '
        'Patron
        '
        Me.Patron.Controls.AddRange(New System.Windows.Forms.Control() {Me.grpPassword, Me.GroupBox1, Me.GroupBox23, Me.btnEditPatron, Me.grpFines,
            Me.GroupBox33, Me.grpAssociatedItems, Me.grpHolds, Me.grpCheckinButtons, Me.GroupBox39, Me.GroupBox40})
        Me.Patron.Text = "Patron"
        Me.grpPassword.Controls.AddRange(New System.Windows.Forms.Control() {Me.chkPasswordRequired, Me.rbPassNumeric, Me.rbPassAlpha})
        Me.grpPassword.SetBounds(8, 8, 320, 124) : Me.grpPassword.Text = "Patron password"
        Me.chkPasswordRequired.AutoSize = True : Me.chkPasswordRequired.Location = New Point(12, 28) : Me.chkPasswordRequired.Text = "Password required"
        Me.rbPassNumeric.AutoSize = True : Me.rbPassNumeric.Location = New Point(30, 60) : Me.rbPassNumeric.Text = "Numbers"
        Me.rbPassAlpha.AutoSize = True : Me.rbPassAlpha.Location = New Point(30, 90) : Me.rbPassAlpha.Text = "Letters and numbers"
        Me.GroupBox1.Controls.AddRange(New System.Windows.Forms.Control() {Me.rbErrSpecific, Me.rbErrGeneric, Me.Label6, Me.txtErrTimeout, Me.Label7})
        Me.GroupBox1.SetBounds(8, 140, 320, 140) : Me.GroupBox1.Text = "Error messages"
        Me.rbErrSpecific.AutoSize = True : Me.rbErrSpecific.Location = New Point(12, 28) : Me.rbErrSpecific.Text = "Specific"
        Me.rbErrGeneric.AutoSize = True : Me.rbErrGeneric.Location = New Point(12, 58) : Me.rbErrGeneric.Text = "Generic"
        Me.Label6.AutoSize = True : Me.Label6.Location = New Point(12, 98) : Me.Label6.Text = "Show for"
        Me.txtErrTimeout.SetBounds(110, 95, 60, 26) : Me.txtErrTimeout.Tag = "Error message time (3-60 seconds)"
        Me.Label7.AutoSize = True : Me.Label7.Location = New Point(176, 98) : Me.Label7.Text = "seconds"
        Me.GroupBox23.Controls.AddRange(New System.Windows.Forms.Control() {Me.cbPatronCanEnterID, Me.cbPatronCanEnterItem})
        Me.GroupBox23.SetBounds(8, 288, 320, 100) : Me.GroupBox23.Text = "Patron may type"
        Me.cbPatronCanEnterID.AutoSize = True : Me.cbPatronCanEnterID.Location = New Point(12, 28) : Me.cbPatronCanEnterID.Text = "Card number"
        Me.cbPatronCanEnterItem.AutoSize = True : Me.cbPatronCanEnterItem.Location = New Point(12, 60) : Me.cbPatronCanEnterItem.Text = "Item number"
        Me.btnEditPatron.SetBounds(8, 400, 140, 56) : Me.btnEditPatron.Text = "Edit" : Me.btnEditPatron.Enabled = False
        Me.grpFines.Controls.AddRange(New System.Windows.Forms.Control() {Me.chkFineEnabled, Me.rbFineStop, Me.rbFineOkay, Me.txtFineLimit,
            Me.chkFineDetails})
        Me.grpFines.SetBounds(336, 8, 330, 190) : Me.grpFines.Text = "Fines"
        Me.chkFineEnabled.AutoSize = True : Me.chkFineEnabled.Location = New Point(12, 28) : Me.chkFineEnabled.Text = "Check fines"
        Me.rbFineStop.AutoSize = True : Me.rbFineStop.Location = New Point(30, 60) : Me.rbFineStop.Text = "Block checkout"
        Me.rbFineOkay.AutoSize = True : Me.rbFineOkay.Location = New Point(30, 92) : Me.rbFineOkay.Text = "Allow up to"
        Me.txtFineLimit.SetBounds(170, 90, 90, 26) : Me.txtFineLimit.Tag = "Fine limit"
        Me.chkFineDetails.AutoSize = True : Me.chkFineDetails.Location = New Point(12, 150) : Me.chkFineDetails.Text = "Show fine details"
        Me.GroupBox33.Controls.AddRange(New System.Windows.Forms.Control() {Me.cbPatronDisplayName, Me.radPatronFullName, Me.radPatronFirstNameOnly})
        Me.GroupBox33.SetBounds(336, 206, 330, 130) : Me.GroupBox33.Text = "Patron name"
        Me.cbPatronDisplayName.AutoSize = True : Me.cbPatronDisplayName.Location = New Point(12, 28) : Me.cbPatronDisplayName.Text = "Show the name"
        Me.radPatronFullName.AutoSize = True : Me.radPatronFullName.Location = New Point(30, 60) : Me.radPatronFullName.Text = "Full name"
        Me.radPatronFirstNameOnly.AutoSize = True : Me.radPatronFirstNameOnly.Location = New Point(30, 92) : Me.radPatronFirstNameOnly.Text = "First name only"
        Me.grpAssociatedItems.Controls.AddRange(New System.Windows.Forms.Control() {Me.chkAssociatedItems})
        Me.grpAssociatedItems.SetBounds(336, 344, 330, 64) : Me.grpAssociatedItems.Text = "Associated items"
        Me.chkAssociatedItems.AutoSize = True : Me.chkAssociatedItems.Location = New Point(12, 28) : Me.chkAssociatedItems.Text = "Check associated items"
        Me.grpHolds.Controls.AddRange(New System.Windows.Forms.Control() {Me.chkHoldsNotify})
        Me.grpHolds.SetBounds(674, 8, 330, 64) : Me.grpHolds.Text = "Holds"
        Me.chkHoldsNotify.AutoSize = True : Me.chkHoldsNotify.Location = New Point(12, 28) : Me.chkHoldsNotify.Text = "Tell of holds ready"
        Me.grpCheckinButtons.Controls.AddRange(New System.Windows.Forms.Control() {Me.chkCheckinButtonMain})
        Me.grpCheckinButtons.SetBounds(674, 80, 330, 64) : Me.grpCheckinButtons.Text = "Check-in"
        Me.chkCheckinButtonMain.AutoSize = True : Me.chkCheckinButtonMain.Location = New Point(12, 28) : Me.chkCheckinButtonMain.Text = "Button on main screen"
        Me.GroupBox39.Controls.AddRange(New System.Windows.Forms.Control() {Me.chkMyAcctButton})
        Me.GroupBox39.SetBounds(674, 152, 330, 64) : Me.GroupBox39.Text = "My account"
        Me.chkMyAcctButton.AutoSize = True : Me.chkMyAcctButton.Location = New Point(12, 28) : Me.chkMyAcctButton.Text = "Button at checkout"
        Me.GroupBox40.Controls.AddRange(New System.Windows.Forms.Control() {Me.chkBlockOverdue})
        Me.GroupBox40.SetBounds(674, 224, 330, 64) : Me.GroupBox40.Text = "Overdue items"
        Me.chkBlockOverdue.AutoSize = True : Me.chkBlockOverdue.Location = New Point(12, 28) : Me.chkBlockOverdue.Text = "Block checkout"
        '
        'TabBarcode
        '
        Me.TabBarcode.Controls.AddRange(New System.Windows.Forms.Control() {Me.Label13, Me.Label14, Me.Label15, Me.GroupBox14, Me.GroupBox4,
            Me.GroupBox5, Me.GroupBox6, Me.GroupBox7, Me.GroupBox8, Me.GroupBox9, Me.GroupBox10, Me.GroupBox11, Me.GroupBox12, Me.GroupBox13,
            Me.GroupBox28, Me.GroupBox37, Me.GroupBox38, Me.chkBarcodeDemoItems, Me.btnEditBarcode})
        Me.TabBarcode.Text = "Barcode"
        Me.Label13.AutoSize = True : Me.Label13.Location = New Point(180, 6) : Me.Label13.Text = "Forward"
        Me.Label14.AutoSize = True : Me.Label14.Location = New Point(300, 6) : Me.Label14.Text = "Reverse"
        Me.Label15.AutoSize = True : Me.Label15.Location = New Point(420, 6) : Me.Label15.Text = "Either"
        Me.GroupBox14.Controls.AddRange(New System.Windows.Forms.Control() {Me.Label26, Me.rbFor000, Me.rbRev000, Me.rbEither000})
        Me.GroupBox14.SetBounds(8, 30, 530, 46)
        Me.Label26.AutoSize = True : Me.Label26.Location = New Point(8, 16) : Me.Label26.Text = "000 Other"
        Me.rbFor000.SetBounds(180, 12, 100, 28)
        Me.rbRev000.SetBounds(300, 12, 100, 28)
        Me.rbEither000.SetBounds(420, 12, 100, 28)
        Me.GroupBox4.Controls.AddRange(New System.Windows.Forms.Control() {Me.Label16, Me.rbFor001, Me.rbRev001, Me.rbEither001})
        Me.GroupBox4.SetBounds(8, 76, 530, 46)
        Me.Label16.AutoSize = True : Me.Label16.Location = New Point(8, 16) : Me.Label16.Text = "001 Book"
        Me.rbFor001.SetBounds(180, 12, 100, 28)
        Me.rbRev001.SetBounds(300, 12, 100, 28)
        Me.rbEither001.SetBounds(420, 12, 100, 28)
        Me.GroupBox5.Controls.AddRange(New System.Windows.Forms.Control() {Me.Label17, Me.rbFor002, Me.rbRev002, Me.rbEither002})
        Me.GroupBox5.SetBounds(8, 122, 530, 46)
        Me.Label17.AutoSize = True : Me.Label17.Location = New Point(8, 16) : Me.Label17.Text = "002 Magazine"
        Me.rbFor002.SetBounds(180, 12, 100, 28)
        Me.rbRev002.SetBounds(300, 12, 100, 28)
        Me.rbEither002.SetBounds(420, 12, 100, 28)
        Me.GroupBox6.Controls.AddRange(New System.Windows.Forms.Control() {Me.Label18, Me.rbFor003, Me.rbRev003, Me.rbEither003})
        Me.GroupBox6.SetBounds(8, 168, 530, 46)
        Me.Label18.AutoSize = True : Me.Label18.Location = New Point(8, 16) : Me.Label18.Text = "003 Bound journal"
        Me.rbFor003.SetBounds(180, 12, 100, 28)
        Me.rbRev003.SetBounds(300, 12, 100, 28)
        Me.rbEither003.SetBounds(420, 12, 100, 28)
        Me.GroupBox7.Controls.AddRange(New System.Windows.Forms.Control() {Me.Label19, Me.rbFor004, Me.rbRev004, Me.rbEither004})
        Me.GroupBox7.SetBounds(8, 214, 530, 46)
        Me.Label19.AutoSize = True : Me.Label19.Location = New Point(8, 16) : Me.Label19.Text = "004 Audio tape"
        Me.rbFor004.SetBounds(180, 12, 100, 28)
        Me.rbRev004.SetBounds(300, 12, 100, 28)
        Me.rbEither004.SetBounds(420, 12, 100, 28)
        Me.GroupBox8.Controls.AddRange(New System.Windows.Forms.Control() {Me.Label20, Me.rbFor005, Me.rbRev005, Me.rbEither005})
        Me.GroupBox8.SetBounds(8, 260, 530, 46)
        Me.Label20.AutoSize = True : Me.Label20.Location = New Point(8, 16) : Me.Label20.Text = "005 Video tape"
        Me.rbFor005.SetBounds(180, 12, 100, 28)
        Me.rbRev005.SetBounds(300, 12, 100, 28)
        Me.rbEither005.SetBounds(420, 12, 100, 28)
        Me.GroupBox9.Controls.AddRange(New System.Windows.Forms.Control() {Me.Label21, Me.rbFor006, Me.rbRev006, Me.rbEither006})
        Me.GroupBox9.SetBounds(8, 306, 530, 46)
        Me.Label21.AutoSize = True : Me.Label21.Location = New Point(8, 16) : Me.Label21.Text = "006 CD / CD-ROM"
        Me.rbFor006.SetBounds(180, 12, 100, 28)
        Me.rbRev006.SetBounds(300, 12, 100, 28)
        Me.rbEither006.SetBounds(420, 12, 100, 28)
        Me.GroupBox10.Controls.AddRange(New System.Windows.Forms.Control() {Me.Label22, Me.rbFor007, Me.rbRev007, Me.rbEither007})
        Me.GroupBox10.SetBounds(8, 352, 530, 46)
        Me.Label22.AutoSize = True : Me.Label22.Location = New Point(8, 16) : Me.Label22.Text = "007 Diskette"
        Me.rbFor007.SetBounds(180, 12, 100, 28)
        Me.rbRev007.SetBounds(300, 12, 100, 28)
        Me.rbEither007.SetBounds(420, 12, 100, 28)
        Me.GroupBox11.Controls.AddRange(New System.Windows.Forms.Control() {Me.Label23, Me.rbFor008, Me.rbRev008, Me.rbEither008})
        Me.GroupBox11.SetBounds(8, 398, 530, 46)
        Me.Label23.AutoSize = True : Me.Label23.Location = New Point(8, 16) : Me.Label23.Text = "008 Book + diskette"
        Me.rbFor008.SetBounds(180, 12, 100, 28)
        Me.rbRev008.SetBounds(300, 12, 100, 28)
        Me.rbEither008.SetBounds(420, 12, 100, 28)
        Me.GroupBox12.Controls.AddRange(New System.Windows.Forms.Control() {Me.Label24, Me.rbFor009, Me.rbRev009, Me.rbEither009})
        Me.GroupBox12.SetBounds(8, 444, 530, 46)
        Me.Label24.AutoSize = True : Me.Label24.Location = New Point(8, 16) : Me.Label24.Text = "009 Book + CD"
        Me.rbFor009.SetBounds(180, 12, 100, 28)
        Me.rbRev009.SetBounds(300, 12, 100, 28)
        Me.rbEither009.SetBounds(420, 12, 100, 28)
        Me.GroupBox13.Controls.AddRange(New System.Windows.Forms.Control() {Me.Label25, Me.rbFor010, Me.rbRev010, Me.rbEither010})
        Me.GroupBox13.SetBounds(8, 490, 530, 46)
        Me.Label25.AutoSize = True : Me.Label25.Location = New Point(8, 16) : Me.Label25.Text = "010 Book + audio tape"
        Me.rbFor010.SetBounds(180, 12, 100, 28)
        Me.rbRev010.SetBounds(300, 12, 100, 28)
        Me.rbEither010.SetBounds(420, 12, 100, 28)
        Me.GroupBox28.Controls.AddRange(New System.Windows.Forms.Control() {Me.GroupBox30})
        Me.GroupBox28.SetBounds(556, 8, 440, 104) : Me.GroupBox28.Text = "Barcode length"
        Me.GroupBox30.Controls.AddRange(New System.Windows.Forms.Control() {Me.Label58, Me.cboBarcodeMinLength, Me.Label59})
        Me.GroupBox30.SetBounds(8, 24, 424, 70)
        Me.Label58.AutoSize = True : Me.Label58.Location = New Point(8, 26) : Me.Label58.Text = "Minimum length"
        Me.cboBarcodeMinLength.SetBounds(180, 22, 80, 28) : Me.cboBarcodeMinLength.Items.AddRange(New Object() {"0", "1", "2", "3", "4", "5", "6", "7", "8", "9", "10", "11", "12", "13", "14", "15", "16", "17", "18", "19", "20"})
        Me.Label59.AutoSize = True : Me.Label59.Location = New Point(270, 26) : Me.Label59.Text = "characters"
        Me.GroupBox37.Controls.AddRange(New System.Windows.Forms.Control() {Me.chkBarcodePatronIDvalidationEnable, Me.Label71,
            Me.txtBarcodePatronIDprefix, Me.chkBarcodePatronIDshowerr})
        Me.GroupBox37.SetBounds(556, 120, 440, 130) : Me.GroupBox37.Text = "Patron card"
        Me.chkBarcodePatronIDvalidationEnable.AutoSize = True : Me.chkBarcodePatronIDvalidationEnable.Location = New Point(12, 28) : Me.chkBarcodePatronIDvalidationEnable.Text = "Check the first character"
        Me.Label71.AutoSize = True : Me.Label71.Location = New Point(12, 62) : Me.Label71.Text = "Prefix"
        Me.txtBarcodePatronIDprefix.SetBounds(100, 59, 100, 26) : Me.txtBarcodePatronIDprefix.Tag = "Patron card prefix"
        Me.chkBarcodePatronIDshowerr.AutoSize = True : Me.chkBarcodePatronIDshowerr.Location = New Point(12, 94) : Me.chkBarcodePatronIDshowerr.Text = "Show an error"
        Me.GroupBox38.Controls.AddRange(New System.Windows.Forms.Control() {Me.chkBarcodeItemIDvalidationEnable, Me.txtBarcodeItemIDprefix,
            Me.chkBarcodeItemIDshowerr})
        Me.GroupBox38.SetBounds(556, 258, 440, 130) : Me.GroupBox38.Text = "Item barcode"
        Me.chkBarcodeItemIDvalidationEnable.AutoSize = True : Me.chkBarcodeItemIDvalidationEnable.Location = New Point(12, 28) : Me.chkBarcodeItemIDvalidationEnable.Text = "Check the first character"
        Me.txtBarcodeItemIDprefix.SetBounds(100, 59, 100, 26) : Me.txtBarcodeItemIDprefix.Tag = "Item barcode prefix"
        Me.chkBarcodeItemIDshowerr.AutoSize = True : Me.chkBarcodeItemIDshowerr.Location = New Point(12, 94) : Me.chkBarcodeItemIDshowerr.Text = "Show an error"
        Me.chkBarcodeDemoItems.AutoSize = True : Me.chkBarcodeDemoItems.Location = New Point(556, 400) : Me.chkBarcodeDemoItems.Text = "Demo items (numbers starting 99)"
        Me.btnEditBarcode.SetBounds(556, 440, 140, 56) : Me.btnEditBarcode.Text = "Edit" : Me.btnEditBarcode.Enabled = False
        '
        'TabEnergy
        '
        Me.TabEnergy.Controls.AddRange(New System.Windows.Forms.Control() {Me.chkEnergyEnabled, Me.Label27, Me.grpAutoShutdown})
        Me.TabEnergy.Text = "Energy"
        Me.chkEnergyEnabled.AutoSize = True : Me.chkEnergyEnabled.Location = New Point(8, 12) : Me.chkEnergyEnabled.Text = "Energy saver"
        Me.Label27.AutoSize = True : Me.Label27.Location = New Point(8, 44) : Me.Label27.Text = "Lights and scanner rest while nobody stands at the kiosk."
        Me.grpAutoShutdown.Controls.AddRange(New System.Windows.Forms.Control() {Me.chkAutoShutdown, Me.Label38, Me.cbSunday, Me.Label39,
            Me.cbMonday, Me.Label40, Me.cbTuesday, Me.Label41, Me.cbWednesday, Me.Label42, Me.cbThursday, Me.Label43, Me.cbFriday, Me.Label44,
            Me.cbSaturday, Me.btnAutoShutCopy})
        Me.grpAutoShutdown.SetBounds(8, 84, 600, 340) : Me.grpAutoShutdown.Text = "Automatic shut-down"
        Me.chkAutoShutdown.AutoSize = True : Me.chkAutoShutdown.Location = New Point(12, 28) : Me.chkAutoShutdown.Text = "Shut the computer down at"
        Me.Label38.AutoSize = True : Me.Label38.Location = New Point(12, 68) : Me.Label38.Text = "Sunday"
        Me.cbSunday.SetBounds(150, 64, 150, 28)
        Me.Label39.AutoSize = True : Me.Label39.Location = New Point(12, 106) : Me.Label39.Text = "Monday"
        Me.cbMonday.SetBounds(150, 102, 150, 28)
        Me.Label40.AutoSize = True : Me.Label40.Location = New Point(12, 144) : Me.Label40.Text = "Tuesday"
        Me.cbTuesday.SetBounds(150, 140, 150, 28)
        Me.Label41.AutoSize = True : Me.Label41.Location = New Point(12, 182) : Me.Label41.Text = "Wednesday"
        Me.cbWednesday.SetBounds(150, 178, 150, 28)
        Me.Label42.AutoSize = True : Me.Label42.Location = New Point(12, 220) : Me.Label42.Text = "Thursday"
        Me.cbThursday.SetBounds(150, 216, 150, 28)
        Me.Label43.AutoSize = True : Me.Label43.Location = New Point(12, 258) : Me.Label43.Text = "Friday"
        Me.cbFriday.SetBounds(150, 254, 150, 28)
        Me.Label44.AutoSize = True : Me.Label44.Location = New Point(12, 296) : Me.Label44.Text = "Saturday"
        Me.cbSaturday.SetBounds(150, 292, 150, 28)
        Me.btnAutoShutCopy.SetBounds(320, 98, 260, 56) : Me.btnAutoShutCopy.Text = "Monday to Tue-Fri"
        '
        'Security
        '
        Me.Security.Controls.AddRange(New System.Windows.Forms.Control() {Me.chkSecurityDisable, Me.Passwords, Me.btnEditPassword})
        Me.Security.Text = "Security"
        Me.chkSecurityDisable.AutoSize = True : Me.chkSecurityDisable.Location = New Point(8, 12) : Me.chkSecurityDisable.Text = "Utilities without a password"
        Me.Passwords.Controls.AddRange(New System.Windows.Forms.Control() {Me.Label28, Me.txtSecurityUtil, Me.Label29, Me.txtSecurityAdmin,
            Me.Label30, Me.Label31})
        Me.Passwords.SetBounds(8, 50, 480, 180) : Me.Passwords.Text = "Passwords"
        Me.Label28.AutoSize = True : Me.Label28.Location = New Point(12, 36) : Me.Label28.Text = "Utilities"
        Me.txtSecurityUtil.SetBounds(170, 33, 200, 26) : Me.txtSecurityUtil.Tag = "Utilities password"
        Me.Label29.AutoSize = True : Me.Label29.Location = New Point(12, 76) : Me.Label29.Text = "Administrator"
        Me.txtSecurityAdmin.SetBounds(170, 73, 200, 26) : Me.txtSecurityAdmin.Tag = "Administrator password"
        Me.Label30.AutoSize = True : Me.Label30.Location = New Point(12, 114) : Me.Label30.Text = "Either opens Utilities."
        Me.Label31.AutoSize = True : Me.Label31.Location = New Point(12, 142) : Me.Label31.Text = "Edit opens the number pad."
        Me.btnEditPassword.SetBounds(8, 244, 140, 56) : Me.btnEditPassword.Text = "Edit" : Me.btnEditPassword.Enabled = False
        '
        'TabDisplay
        '
        Me.TabDisplay.Controls.AddRange(New System.Windows.Forms.Control() {Me.grpVideo, Me.Label74, Me.trkVolumeMaximum, Me.lblVolumeMaximum,
            Me.chkDisplayScannerBeep, Me.chkDisplayMouse, Me.chkTouchDisabled, Me.chkHideVolumeControlMain, Me.chkHideVolumeControlCheckout,
            Me.grpTiming, Me.grpColor})
        Me.TabDisplay.Text = "Display"
        Me.grpVideo.Controls.AddRange(New System.Windows.Forms.Control() {Me.chkVideoPrompt, Me.chkVideoContinuous, Me.Label8, Me.trkVideoVolume,
            Me.lblVideoVolume})
        Me.grpVideo.SetBounds(8, 8, 480, 160) : Me.grpVideo.Text = "Help video"
        Me.chkVideoPrompt.AutoSize = True : Me.chkVideoPrompt.Location = New Point(12, 28) : Me.chkVideoPrompt.Text = "Play help prompts"
        Me.chkVideoContinuous.AutoSize = True : Me.chkVideoContinuous.Location = New Point(12, 60) : Me.chkVideoContinuous.Text = "Play continuously"
        Me.Label8.AutoSize = True : Me.Label8.Location = New Point(12, 104) : Me.Label8.Text = "Volume"
        Me.trkVideoVolume.SetBounds(100, 96, 260, 45) : Me.trkVideoVolume.Maximum = 10
        Me.lblVideoVolume.AutoSize = True : Me.lblVideoVolume.Location = New Point(370, 104) : Me.lblVideoVolume.Text = "100 %"
        Me.Label74.AutoSize = True : Me.Label74.Location = New Point(8, 186) : Me.Label74.Text = "Maximum volume"
        Me.trkVolumeMaximum.SetBounds(170, 178, 260, 45) : Me.trkVolumeMaximum.Maximum = 10
        Me.lblVolumeMaximum.AutoSize = True : Me.lblVolumeMaximum.Location = New Point(440, 186) : Me.lblVolumeMaximum.Text = "100 %"
        Me.chkDisplayScannerBeep.AutoSize = True : Me.chkDisplayScannerBeep.Location = New Point(8, 236) : Me.chkDisplayScannerBeep.Text = "Scanner beep"
        Me.chkDisplayMouse.AutoSize = True : Me.chkDisplayMouse.Location = New Point(8, 268) : Me.chkDisplayMouse.Text = "Show the mouse pointer"
        Me.chkTouchDisabled.AutoSize = True : Me.chkTouchDisabled.Location = New Point(8, 300) : Me.chkTouchDisabled.Text = "No touch on the checkout screen"
        Me.chkHideVolumeControlMain.AutoSize = True : Me.chkHideVolumeControlMain.Location = New Point(8, 332) : Me.chkHideVolumeControlMain.Text = "Hide volume on the main screen"
        Me.chkHideVolumeControlCheckout.AutoSize = True : Me.chkHideVolumeControlCheckout.Location = New Point(8, 364) : Me.chkHideVolumeControlCheckout.Text = "Hide volume on the checkout screen"
        Me.grpTiming.Controls.AddRange(New System.Windows.Forms.Control() {Me.btnSelCheckOutTimer, Me.lblCheckOutTimer})
        Me.grpTiming.SetBounds(510, 8, 480, 100) : Me.grpTiming.Text = "Checkout screen time-out (seconds)"
        Me.btnSelCheckOutTimer.SetBounds(12, 30, 140, 56) : Me.btnSelCheckOutTimer.Text = "Select"
        Me.lblCheckOutTimer.AutoSize = True : Me.lblCheckOutTimer.Location = New Point(170, 48) : Me.lblCheckOutTimer.Text = "60"
        Me.grpColor.Controls.AddRange(New System.Windows.Forms.Control() {Me.radDispColorRoyalRed, Me.radDispColorBlue, Me.radDispColorDarkGreen})
        Me.grpColor.SetBounds(510, 120, 480, 130) : Me.grpColor.Text = "Colour" : Me.grpColor.Visible = False
        Me.radDispColorRoyalRed.AutoSize = True : Me.radDispColorRoyalRed.Location = New Point(12, 28) : Me.radDispColorRoyalRed.Text = "Royal red"
        Me.radDispColorBlue.AutoSize = True : Me.radDispColorBlue.Location = New Point(12, 60) : Me.radDispColorBlue.Text = "Blue"
        Me.radDispColorDarkGreen.AutoSize = True : Me.radDispColorDarkGreen.Location = New Point(12, 92) : Me.radDispColorDarkGreen.Text = "Dark green"
        '
        'Receipts
        '
        Me.Receipts.Controls.AddRange(New System.Windows.Forms.Control() {Me.GroupBox21, Me.GroupBox17, Me.GroupBox26, Me.BlueLine1, Me.GroupBox42,
            Me.GroupBox15, Me.GroupBox16, Me.btnEdit2, Me.GroupBox41})
        Me.Receipts.Text = "Receipt"
        Me.GroupBox21.Controls.AddRange(New System.Windows.Forms.Control() {Me.rbReceipt_Yes, Me.rbReceipt_No, Me.rbReceipt_UserDecides})
        Me.GroupBox21.SetBounds(8, 8, 330, 126) : Me.GroupBox21.Text = "Print a receipt"
        Me.rbReceipt_Yes.AutoSize = True : Me.rbReceipt_Yes.Location = New Point(12, 28) : Me.rbReceipt_Yes.Text = "Always"
        Me.rbReceipt_No.AutoSize = True : Me.rbReceipt_No.Location = New Point(12, 60) : Me.rbReceipt_No.Text = "Never"
        Me.rbReceipt_UserDecides.AutoSize = True : Me.rbReceipt_UserDecides.Location = New Point(12, 92) : Me.rbReceipt_UserDecides.Text = "Patron decides"
        Me.GroupBox17.Controls.AddRange(New System.Windows.Forms.Control() {Me.cbReceiptLogo, Me.rbLogoTop, Me.rbLogoBottom})
        Me.GroupBox17.SetBounds(8, 140, 330, 126) : Me.GroupBox17.Text = "Logo"
        Me.cbReceiptLogo.AutoSize = True : Me.cbReceiptLogo.Location = New Point(12, 28) : Me.cbReceiptLogo.Text = "Print the logo"
        Me.rbLogoTop.AutoSize = True : Me.rbLogoTop.Location = New Point(30, 60) : Me.rbLogoTop.Text = "At the top"
        Me.rbLogoBottom.AutoSize = True : Me.rbLogoBottom.Location = New Point(30, 92) : Me.rbLogoBottom.Text = "At the bottom"
        Me.GroupBox26.Controls.AddRange(New System.Windows.Forms.Control() {Me.Label53, Me.cbReceiptShowName, Me.cbReceiptShowCard})
        Me.GroupBox26.SetBounds(8, 272, 330, 100)
        Me.Label53.AutoSize = True : Me.Label53.Location = New Point(12, 14) : Me.Label53.Text = "Receipt shows"
        Me.cbReceiptShowName.AutoSize = True : Me.cbReceiptShowName.Location = New Point(12, 40) : Me.cbReceiptShowName.Text = "Patron name"
        Me.cbReceiptShowCard.AutoSize = True : Me.cbReceiptShowCard.Location = New Point(12, 68) : Me.cbReceiptShowCard.Text = "Card number"
        Me.BlueLine1.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None : Me.BlueLine1.SetBounds(8, 382, 330, 6)
        Me.GroupBox42.Controls.AddRange(New System.Windows.Forms.Control() {Me.rbReceiptEmail_Yes, Me.rbReceiptEmail_No,
            Me.rbReceiptEmail_UserDecides})
        Me.GroupBox42.SetBounds(8, 392, 330, 126) : Me.GroupBox42.Text = "E-mail receipt"
        Me.rbReceiptEmail_Yes.AutoSize = True : Me.rbReceiptEmail_Yes.Location = New Point(12, 28) : Me.rbReceiptEmail_Yes.Text = "Always"
        Me.rbReceiptEmail_No.AutoSize = True : Me.rbReceiptEmail_No.Location = New Point(12, 60) : Me.rbReceiptEmail_No.Text = "Never"
        Me.rbReceiptEmail_UserDecides.AutoSize = True : Me.rbReceiptEmail_UserDecides.Location = New Point(12, 92) : Me.rbReceiptEmail_UserDecides.Text = "Patron decides"
        Me.GroupBox15.Controls.AddRange(New System.Windows.Forms.Control() {Me.Label3, Me.txtReceiptTop1, Me.txtReceiptTop2, Me.txtReceiptTop3,
            Me.txtReceiptTop4, Me.txtReceiptTop5, Me.txtReceiptTop6})
        Me.GroupBox15.SetBounds(346, 8, 310, 240)
        Me.Label3.AutoSize = True : Me.Label3.Location = New Point(8, 10) : Me.Label3.Text = "Message at the top"
        Me.txtReceiptTop1.SetBounds(8, 36, 294, 26) : Me.txtReceiptTop1.Tag = "Receipt top line 1"
        Me.txtReceiptTop2.SetBounds(8, 69, 294, 26) : Me.txtReceiptTop2.Tag = "Receipt top line 2"
        Me.txtReceiptTop3.SetBounds(8, 102, 294, 26) : Me.txtReceiptTop3.Tag = "Receipt top line 3"
        Me.txtReceiptTop4.SetBounds(8, 135, 294, 26) : Me.txtReceiptTop4.Tag = "Receipt top line 4"
        Me.txtReceiptTop5.SetBounds(8, 168, 294, 26) : Me.txtReceiptTop5.Tag = "Receipt top line 5"
        Me.txtReceiptTop6.SetBounds(8, 201, 294, 26) : Me.txtReceiptTop6.Tag = "Receipt top line 6"
        Me.GroupBox16.Controls.AddRange(New System.Windows.Forms.Control() {Me.Label32, Me.txtReceiptBottom1, Me.txtReceiptBottom2,
            Me.txtReceiptBottom3, Me.txtReceiptBottom4, Me.txtReceiptBottom5, Me.txtReceiptBottom6})
        Me.GroupBox16.SetBounds(346, 254, 310, 240)
        Me.Label32.AutoSize = True : Me.Label32.Location = New Point(8, 10) : Me.Label32.Text = "Message at the bottom"
        Me.txtReceiptBottom1.SetBounds(8, 36, 294, 26) : Me.txtReceiptBottom1.Tag = "Receipt bottom line 1"
        Me.txtReceiptBottom2.SetBounds(8, 69, 294, 26) : Me.txtReceiptBottom2.Tag = "Receipt bottom line 2"
        Me.txtReceiptBottom3.SetBounds(8, 102, 294, 26) : Me.txtReceiptBottom3.Tag = "Receipt bottom line 3"
        Me.txtReceiptBottom4.SetBounds(8, 135, 294, 26) : Me.txtReceiptBottom4.Tag = "Receipt bottom line 4"
        Me.txtReceiptBottom5.SetBounds(8, 168, 294, 26) : Me.txtReceiptBottom5.Tag = "Receipt bottom line 5"
        Me.txtReceiptBottom6.SetBounds(8, 201, 294, 26) : Me.txtReceiptBottom6.Tag = "Receipt bottom line 6"
        Me.btnEdit2.SetBounds(346, 502, 140, 56) : Me.btnEdit2.Text = "Edit" : Me.btnEdit2.Enabled = False
        Me.GroupBox41.Controls.AddRange(New System.Windows.Forms.Control() {Me.Label75, Me.txtEmailServer, Me.Label76, Me.txtEmailPort, Me.Label77,
            Me.txtEmailUserName, Me.Label78, Me.txtEmailPassword, Me.Label80, Me.txtEmailBcc, Me.Label79, Me.txtEmailTestDest, Me.btnTestEmail,
            Me.Label81, Me.lblEmailStatus})
        Me.GroupBox41.SetBounds(664, 8, 330, 560) : Me.GroupBox41.Text = "E-mail server"
        Me.Label75.AutoSize = True : Me.Label75.Location = New Point(12, 26) : Me.Label75.Text = "Server (SMTP)"
        Me.txtEmailServer.SetBounds(12, 50, 306, 26) : Me.txtEmailServer.Tag = "SMTP server"
        Me.Label76.AutoSize = True : Me.Label76.Location = New Point(12, 84) : Me.Label76.Text = "Port"
        Me.txtEmailPort.SetBounds(12, 108, 100, 26) : Me.txtEmailPort.Tag = "SMTP port"
        Me.Label77.AutoSize = True : Me.Label77.Location = New Point(12, 142) : Me.Label77.Text = "User (sender address)"
        Me.txtEmailUserName.SetBounds(12, 166, 306, 26) : Me.txtEmailUserName.Tag = "E-mail user name"
        Me.Label78.AutoSize = True : Me.Label78.Location = New Point(12, 200) : Me.Label78.Text = "Password"
        Me.txtEmailPassword.SetBounds(12, 224, 306, 26) : Me.txtEmailPassword.Tag = "E-mail password"
        Me.Label80.AutoSize = True : Me.Label80.Location = New Point(12, 258) : Me.Label80.Text = "Bcc"
        Me.txtEmailBcc.SetBounds(12, 282, 306, 26) : Me.txtEmailBcc.Tag = "Bcc address"
        Me.Label79.AutoSize = True : Me.Label79.Location = New Point(12, 316) : Me.Label79.Text = "Test address"
        Me.txtEmailTestDest.SetBounds(12, 340, 306, 26) : Me.txtEmailTestDest.Tag = "Test e-mail address"
        Me.btnTestEmail.SetBounds(12, 380, 220, 56) : Me.btnTestEmail.Text = "Send test e-mail"
        Me.Label81.AutoSize = True : Me.Label81.Location = New Point(12, 444) : Me.Label81.Text = "Result"
        Me.lblEmailStatus.SetBounds(12, 470, 306, 80) : Me.lblEmailStatus.Text = ""
        '
        'ReceiptCheckIn
        '
        Me.ReceiptCheckIn.Controls.AddRange(New System.Windows.Forms.Control() {Me.GroupBox22, Me.GroupBox20, Me.btnReceiptCIsame, Me.Label82,
            Me.txtCheckin_HoldMatch, Me.GroupBox19, Me.GroupBox18, Me.btnEditRcpCI})
        Me.ReceiptCheckIn.Text = "Check-in"
        Me.GroupBox22.Controls.AddRange(New System.Windows.Forms.Control() {Me.rbReceipt_YesCI, Me.rbReceipt_NoCI, Me.rbReceipt_UserDecidesCI})
        Me.GroupBox22.SetBounds(8, 8, 330, 126) : Me.GroupBox22.Text = "Print a check-in receipt"
        Me.rbReceipt_YesCI.AutoSize = True : Me.rbReceipt_YesCI.Location = New Point(12, 28) : Me.rbReceipt_YesCI.Text = "Always"
        Me.rbReceipt_NoCI.AutoSize = True : Me.rbReceipt_NoCI.Location = New Point(12, 60) : Me.rbReceipt_NoCI.Text = "Never"
        Me.rbReceipt_UserDecidesCI.AutoSize = True : Me.rbReceipt_UserDecidesCI.Location = New Point(12, 92) : Me.rbReceipt_UserDecidesCI.Text = "Patron decides"
        Me.GroupBox20.Controls.AddRange(New System.Windows.Forms.Control() {Me.Label33, Me.cbReceiptLogo_CI, Me.rbLogoTop_CI, Me.rbLogoBottom_CI})
        Me.GroupBox20.SetBounds(8, 140, 330, 140)
        Me.Label33.AutoSize = True : Me.Label33.Location = New Point(12, 12) : Me.Label33.Text = "Logo"
        Me.cbReceiptLogo_CI.AutoSize = True : Me.cbReceiptLogo_CI.Location = New Point(12, 40) : Me.cbReceiptLogo_CI.Text = "Print the logo"
        Me.rbLogoTop_CI.AutoSize = True : Me.rbLogoTop_CI.Location = New Point(30, 72) : Me.rbLogoTop_CI.Text = "At the top"
        Me.rbLogoBottom_CI.AutoSize = True : Me.rbLogoBottom_CI.Location = New Point(30, 104) : Me.rbLogoBottom_CI.Text = "At the bottom"
        Me.btnReceiptCIsame.SetBounds(8, 292, 330, 56) : Me.btnReceiptCIsame.Text = "Same as check-out receipt"
        Me.Label82.AutoSize = True : Me.Label82.Location = New Point(8, 370) : Me.Label82.Text = "Hold slip for destination"
        Me.txtCheckin_HoldMatch.SetBounds(8, 398, 330, 26) : Me.txtCheckin_HoldMatch.Tag = "Hold slip destination"
        Me.GroupBox19.Controls.AddRange(New System.Windows.Forms.Control() {Me.Label34, Me.txtReceiptTop1_CI, Me.txtReceiptTop2_CI,
            Me.txtReceiptTop3_CI, Me.txtReceiptTop4_CI})
        Me.GroupBox19.SetBounds(346, 8, 310, 180)
        Me.Label34.AutoSize = True : Me.Label34.Location = New Point(8, 10) : Me.Label34.Text = "Message at the top"
        Me.txtReceiptTop1_CI.SetBounds(8, 36, 294, 26) : Me.txtReceiptTop1_CI.Tag = "Check-in receipt top line 1"
        Me.txtReceiptTop2_CI.SetBounds(8, 69, 294, 26) : Me.txtReceiptTop2_CI.Tag = "Check-in receipt top line 2"
        Me.txtReceiptTop3_CI.SetBounds(8, 102, 294, 26) : Me.txtReceiptTop3_CI.Tag = "Check-in receipt top line 3"
        Me.txtReceiptTop4_CI.SetBounds(8, 135, 294, 26) : Me.txtReceiptTop4_CI.Tag = "Check-in receipt top line 4"
        Me.GroupBox18.Controls.AddRange(New System.Windows.Forms.Control() {Me.Label35, Me.txtReceiptBottom1_CI, Me.txtReceiptBottom2_CI,
            Me.txtReceiptBottom3_CI, Me.txtReceiptBottom4_CI})
        Me.GroupBox18.SetBounds(346, 196, 310, 180)
        Me.Label35.AutoSize = True : Me.Label35.Location = New Point(8, 10) : Me.Label35.Text = "Message at the bottom"
        Me.txtReceiptBottom1_CI.SetBounds(8, 36, 294, 26) : Me.txtReceiptBottom1_CI.Tag = "Check-in receipt bottom line 1"
        Me.txtReceiptBottom2_CI.SetBounds(8, 69, 294, 26) : Me.txtReceiptBottom2_CI.Tag = "Check-in receipt bottom line 2"
        Me.txtReceiptBottom3_CI.SetBounds(8, 102, 294, 26) : Me.txtReceiptBottom3_CI.Tag = "Check-in receipt bottom line 3"
        Me.txtReceiptBottom4_CI.SetBounds(8, 135, 294, 26) : Me.txtReceiptBottom4_CI.Tag = "Check-in receipt bottom line 4"
        Me.btnEditRcpCI.SetBounds(346, 390, 140, 56) : Me.btnEditRcpCI.Text = "Edit" : Me.btnEditRcpCI.Enabled = False
        '
        'RFID
        '
        Me.RFID.Controls.AddRange(New System.Windows.Forms.Control() {Me.GroupBox24, Me.GroupBox25})
        Me.RFID.Text = "RFID"
        Me.GroupBox24.Controls.AddRange(New System.Windows.Forms.Control() {Me.Label45, Me.txtRFIDLibraryName, Me.Label46, Me.txtRFIDcountry})
        Me.GroupBox24.SetBounds(8, 8, 480, 116) : Me.GroupBox24.Text = "Library"
        Me.Label45.AutoSize = True : Me.Label45.Location = New Point(12, 36) : Me.Label45.Text = "Library name"
        Me.txtRFIDLibraryName.SetBounds(160, 33, 300, 26) : Me.txtRFIDLibraryName.Tag = "RFID library name"
        Me.Label46.AutoSize = True : Me.Label46.Location = New Point(12, 76) : Me.Label46.Text = "Country"
        Me.txtRFIDcountry.SetBounds(160, 73, 80, 26) : Me.txtRFIDcountry.Tag = "RFID country code"
        Me.GroupBox25.Controls.AddRange(New System.Windows.Forms.Control() {Me.Label52, Me.rbAFI9E9D, Me.rbAFI_07C2, Me.rbAFI_other, Me.rbAFI_NONE,
            Me.Label51, Me.Label47, Me.txtAFI_IN, Me.Label49, Me.Label48, Me.txtAFI_OUT, Me.Label50})
        Me.GroupBox25.SetBounds(8, 136, 480, 290) : Me.GroupBox25.Text = "AFI"
        Me.Label52.AutoSize = True : Me.Label52.Location = New Point(12, 28) : Me.Label52.Text = "Type"
        Me.rbAFI9E9D.AutoSize = True : Me.rbAFI9E9D.Location = New Point(12, 56) : Me.rbAFI9E9D.Text = "9E / 9D"
        Me.rbAFI_07C2.AutoSize = True : Me.rbAFI_07C2.Location = New Point(12, 88) : Me.rbAFI_07C2.Text = "07 / C2"
        Me.rbAFI_other.AutoSize = True : Me.rbAFI_other.Location = New Point(12, 120) : Me.rbAFI_other.Text = "Other"
        Me.rbAFI_NONE.AutoSize = True : Me.rbAFI_NONE.Location = New Point(12, 152) : Me.rbAFI_NONE.Text = "None"
        Me.Label51.AutoSize = True : Me.Label51.Location = New Point(12, 190) : Me.Label51.Text = "Other values (0-255):"
        Me.Label47.AutoSize = True : Me.Label47.Location = New Point(30, 224) : Me.Label47.Text = "Check-in"
        Me.txtAFI_IN.SetBounds(160, 221, 80, 26) : Me.txtAFI_IN.Tag = "AFI at check-in (0-255)"
        Me.Label49.AutoSize = True : Me.Label49.Location = New Point(250, 224) : Me.Label49.Text = "(0-255)"
        Me.Label48.AutoSize = True : Me.Label48.Location = New Point(30, 256) : Me.Label48.Text = "Checkout"
        Me.txtAFI_OUT.SetBounds(160, 253, 80, 26) : Me.txtAFI_OUT.Tag = "AFI at checkout (0-255)"
        Me.Label50.AutoSize = True : Me.Label50.Location = New Point(250, 256) : Me.Label50.Text = "(0-255)"
        '
        'Service
        '
        Me.Service.Controls.AddRange(New System.Windows.Forms.Control() {Me.lblExplanation, Me.chkServerEnable, Me.GroupBox27,
            Me.chkAutomaticUpdates, Me.GroupBox36, Me.btnEdit_Service})
        Me.Service.Text = "Service"
        Me.lblExplanation.SetBounds(8, 8, 980, 50) : Me.lblExplanation.Text = "Remote server: programs on the network may send SIP2 requests through this kiosk."
        Me.chkServerEnable.AutoSize = True : Me.chkServerEnable.Location = New Point(8, 64) : Me.chkServerEnable.Text = "Remote server on"
        Me.GroupBox27.Controls.AddRange(New System.Windows.Forms.Control() {Me.Label54, Me.txtServerPort})
        Me.GroupBox27.SetBounds(8, 96, 400, 76) : Me.GroupBox27.Text = "Server"
        Me.Label54.AutoSize = True : Me.Label54.Location = New Point(12, 36) : Me.Label54.Text = "Port"
        Me.txtServerPort.SetBounds(100, 33, 100, 26) : Me.txtServerPort.Tag = "Server port"
        Me.chkAutomaticUpdates.AutoSize = True : Me.chkAutomaticUpdates.Location = New Point(8, 190) : Me.chkAutomaticUpdates.Text = "Automatic updates"
        Me.GroupBox36.Controls.AddRange(New System.Windows.Forms.Control() {Me.chkAutoReporting, Me.chkDiagnosticReportCopy, Me.Label68,
            Me.txtDiagnosticReportEmail, Me.Label69})
        Me.GroupBox36.SetBounds(8, 226, 620, 170) : Me.GroupBox36.Text = "Diagnostic reports"
        Me.chkAutoReporting.AutoSize = True : Me.chkAutoReporting.Location = New Point(12, 28) : Me.chkAutoReporting.Text = "Send reports automatically"
        Me.chkDiagnosticReportCopy.AutoSize = True : Me.chkDiagnosticReportCopy.Location = New Point(12, 60) : Me.chkDiagnosticReportCopy.Text = "Send a copy"
        Me.Label68.AutoSize = True : Me.Label68.Location = New Point(12, 96) : Me.Label68.Text = "Copy to"
        Me.txtDiagnosticReportEmail.SetBounds(120, 93, 480, 26) : Me.txtDiagnosticReportEmail.Tag = "Diagnostic report copy e-mail"
        Me.Label69.AutoSize = True : Me.Label69.Location = New Point(12, 132) : Me.Label69.Text = "Reports go out on Wednesdays."
        Me.btnEdit_Service.SetBounds(8, 410, 140, 56) : Me.btnEdit_Service.Text = "Edit" : Me.btnEdit_Service.Enabled = False
        '
        'Desensitizer
        '
        Me.Desensitizer.Controls.AddRange(New System.Windows.Forms.Control() {Me.chkDesensitizerDoublePass, Me.chkDesensitizerNoDesensitizer})
        Me.Desensitizer.Text = "Desensitizer"
        Me.chkDesensitizerDoublePass.AutoSize = True : Me.chkDesensitizerDoublePass.Location = New Point(8, 12) : Me.chkDesensitizerDoublePass.Text = "Double pass"
        Me.chkDesensitizerNoDesensitizer.AutoSize = True : Me.chkDesensitizerNoDesensitizer.Location = New Point(8, 44) : Me.chkDesensitizerNoDesensitizer.Text = "No desensitizer"
        '
        'Payment
        '
        Me.Payment.Controls.AddRange(New System.Windows.Forms.Control() {Me.GroupBox34})
        Me.Payment.Text = "Payment"
        Me.GroupBox34.Controls.AddRange(New System.Windows.Forms.Control() {Me.chkPaymentCoinEnabled, Me.chkPaymentAcceptCredit,
            Me.chkPaymentDonateButton})
        Me.GroupBox34.SetBounds(8, 8, 480, 130) : Me.GroupBox34.Text = "Payment"
        Me.chkPaymentCoinEnabled.AutoSize = True : Me.chkPaymentCoinEnabled.Location = New Point(12, 28) : Me.chkPaymentCoinEnabled.Text = "Coins and notes"
        Me.chkPaymentAcceptCredit.AutoSize = True : Me.chkPaymentAcceptCredit.Location = New Point(12, 60) : Me.chkPaymentAcceptCredit.Text = "Credit cards"
        Me.chkPaymentDonateButton.AutoSize = True : Me.chkPaymentDonateButton.Location = New Point(12, 92) : Me.chkPaymentDonateButton.Text = "Donate button"
        '
        'CreditCard
        '
        Me.CreditCard.Controls.AddRange(New System.Windows.Forms.Control() {Me.lblFormTitle, Me.lblccHeading, Me.GroupBox32, Me.GroupBox29,
            Me.GroupBox31, Me.btnEdit_CreditCard})
        Me.CreditCard.Text = "Credit card"
        Me.lblFormTitle.AutoSize = True : Me.lblFormTitle.Location = New Point(8, 8) : Me.lblFormTitle.Text = "Credit card"
        Me.lblccHeading.AutoSize = True : Me.lblccHeading.Location = New Point(8, 36) : Me.lblccHeading.Text = "Merchant account"
        Me.GroupBox32.Controls.AddRange(New System.Windows.Forms.Control() {Me.Label64, Me.txtAPIlogin, Me.Label65, Me.txtTransactionKey, Me.Label66,
            Me.txtPostURL})
        Me.GroupBox32.SetBounds(8, 64, 600, 150) : Me.GroupBox32.Text = "Account"
        Me.Label64.AutoSize = True : Me.Label64.Location = New Point(12, 34) : Me.Label64.Text = "API login"
        Me.txtAPIlogin.SetBounds(200, 31, 380, 26) : Me.txtAPIlogin.Tag = "API login"
        Me.Label65.AutoSize = True : Me.Label65.Location = New Point(12, 72) : Me.Label65.Text = "Transaction key"
        Me.txtTransactionKey.SetBounds(200, 69, 380, 26) : Me.txtTransactionKey.Tag = "Transaction key"
        Me.Label66.AutoSize = True : Me.Label66.Location = New Point(12, 110) : Me.Label66.Text = "Post URL"
        Me.txtPostURL.SetBounds(200, 107, 380, 26) : Me.txtPostURL.Tag = "Post URL"
        Me.GroupBox29.Controls.AddRange(New System.Windows.Forms.Control() {Me.chkCC_Testmode, Me.Label57})
        Me.GroupBox29.SetBounds(8, 222, 600, 70) : Me.GroupBox29.Text = "Test"
        Me.chkCC_Testmode.AutoSize = True : Me.chkCC_Testmode.Location = New Point(12, 30) : Me.chkCC_Testmode.Text = "Test mode"
        Me.Label57.AutoSize = True : Me.Label57.Location = New Point(200, 32) : Me.Label57.Text = "(test transactions)"
        Me.GroupBox31.Controls.AddRange(New System.Windows.Forms.Control() {Me.chkCC_UseAlternateAccount, Me.Label60, Me.txtCC_AlternateAPIlogin,
            Me.Label61, Me.txtCC_AlternateTransactionKey, Me.Label62, Me.txtCC_AlternatePostURL, Me.Label63})
        Me.GroupBox31.SetBounds(8, 300, 600, 200) : Me.GroupBox31.Text = "Alternate account"
        Me.chkCC_UseAlternateAccount.AutoSize = True : Me.chkCC_UseAlternateAccount.Location = New Point(12, 28) : Me.chkCC_UseAlternateAccount.Text = "Use the alternate account"
        Me.Label60.AutoSize = True : Me.Label60.Location = New Point(12, 66) : Me.Label60.Text = "API login"
        Me.txtCC_AlternateAPIlogin.SetBounds(200, 63, 380, 26) : Me.txtCC_AlternateAPIlogin.Tag = "Alternate API login"
        Me.Label61.AutoSize = True : Me.Label61.Location = New Point(12, 104) : Me.Label61.Text = "Transaction key"
        Me.txtCC_AlternateTransactionKey.SetBounds(200, 101, 380, 26) : Me.txtCC_AlternateTransactionKey.Tag = "Alternate transaction key"
        Me.Label62.AutoSize = True : Me.Label62.Location = New Point(12, 142) : Me.Label62.Text = "Post URL"
        Me.txtCC_AlternatePostURL.SetBounds(200, 139, 380, 26) : Me.txtCC_AlternatePostURL.Tag = "Alternate post URL"
        Me.Label63.AutoSize = True : Me.Label63.Location = New Point(12, 176) : Me.Label63.Text = "(used when ticked)"
        Me.btnEdit_CreditCard.SetBounds(620, 64, 140, 56) : Me.btnEdit_CreditCard.Text = "Edit" : Me.btnEdit_CreditCard.Enabled = False
        '
        'MediaFees
        '
        Me.MediaFees.Controls.AddRange(New System.Windows.Forms.Control() {Me.chkMediaFeesEnabled, Me.Label67, Me.grpMediaFees, Me.btnEdit_MediaFees,
            Me.btnAddMediaFee, Me.btnRemoveMediaFee, Me.grpMediaUpDn, Me.btnFeesScrollUp, Me.btnFeesScrollDown})
        Me.MediaFees.Text = "Media fees"
        Me.chkMediaFeesEnabled.AutoSize = True : Me.chkMediaFeesEnabled.Location = New Point(8, 8) : Me.chkMediaFeesEnabled.Text = "Charge media fees"
        Me.Label67.AutoSize = True : Me.Label67.Location = New Point(8, 40) : Me.Label67.Text = "Tap a Look in cell to choose; select a cell and Edit to change it."
        Me.grpMediaFees.Controls.AddRange(New System.Windows.Forms.Control() {Me.dgvMediaFees})
        Me.grpMediaFees.SetBounds(8, 70, 640, 500) : Me.grpMediaFees.Text = "Fees"
        Me.dgvMediaFees.SetBounds(10, 28, 620, 460)
        Me.dgvMediaFees.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.clmLookIn, Me.clmFind, Me.clmPrice, Me.Comment})
        Me.dgvMediaFees.AllowUserToAddRows = False : Me.dgvMediaFees.AllowUserToDeleteRows = False : Me.dgvMediaFees.ReadOnly = True
        Me.dgvMediaFees.MultiSelect = False : Me.dgvMediaFees.RowHeadersVisible = False : Me.dgvMediaFees.RowTemplate.Height = 30
        Me.clmLookIn.HeaderText = "Look in" : Me.clmLookIn.Width = 150
        Me.clmFind.HeaderText = "Find" : Me.clmFind.Width = 200
        Me.clmPrice.HeaderText = "Price" : Me.clmPrice.Width = 100
        Me.Comment.HeaderText = "Comment" : Me.Comment.Width = 166
        Me.btnEdit_MediaFees.SetBounds(660, 78, 160, 56) : Me.btnEdit_MediaFees.Text = "Edit" : Me.btnEdit_MediaFees.Enabled = False
        Me.btnAddMediaFee.SetBounds(660, 142, 160, 56) : Me.btnAddMediaFee.Text = "Add"
        Me.btnRemoveMediaFee.SetBounds(660, 206, 160, 56) : Me.btnRemoveMediaFee.Text = "Remove" : Me.btnRemoveMediaFee.Enabled = False
        Me.grpMediaUpDn.Controls.AddRange(New System.Windows.Forms.Control() {Me.btnMoveFeeUp, Me.btnMoveFeeDown})
        Me.grpMediaUpDn.SetBounds(660, 270, 160, 150) : Me.grpMediaUpDn.Text = "Move" : Me.grpMediaUpDn.Enabled = False
        Me.btnMoveFeeUp.SetBounds(10, 28, 140, 52) : Me.btnMoveFeeUp.Text = "Up"
        Me.btnMoveFeeDown.SetBounds(10, 88, 140, 52) : Me.btnMoveFeeDown.Text = "Down"
        Me.btnFeesScrollUp.SetBounds(660, 430, 160, 56) : Me.btnFeesScrollUp.Text = "Page up"
        Me.btnFeesScrollDown.SetBounds(660, 494, 160, 56) : Me.btnFeesScrollDown.Text = "Page down"
        '
        'CaseOpener
        '
        Me.CaseOpener.Controls.AddRange(New System.Windows.Forms.Control() {Me.GroupBox35})
        Me.CaseOpener.Text = "Case opener"
        Me.GroupBox35.Controls.AddRange(New System.Windows.Forms.Control() {Me.chkCaseOpenerDuringCheckout, Me.chkCaseOpenerAfterPayment,
            Me.chkCaseOpenerAlways})
        Me.GroupBox35.SetBounds(8, 8, 480, 130) : Me.GroupBox35.Text = "Case opener"
        Me.chkCaseOpenerDuringCheckout.AutoSize = True : Me.chkCaseOpenerDuringCheckout.Location = New Point(12, 28) : Me.chkCaseOpenerDuringCheckout.Text = "Open during checkout"
        Me.chkCaseOpenerAfterPayment.AutoSize = True : Me.chkCaseOpenerAfterPayment.Location = New Point(12, 60) : Me.chkCaseOpenerAfterPayment.Text = "Open after payment"
        Me.chkCaseOpenerAlways.AutoSize = True : Me.chkCaseOpenerAlways.Location = New Point(12, 92) : Me.chkCaseOpenerAlways.Text = "Always" : Me.chkCaseOpenerAlways.Visible = False
        '
        'TableLayoutPanel1
        '
        Me.TableLayoutPanel1.SetBounds(684, 692, 336, 72) : Me.TableLayoutPanel1.ColumnCount = 2 : Me.TableLayoutPanel1.RowCount = 1
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel1.Controls.Add(Me.btnSave, 0, 0) : Me.TableLayoutPanel1.Controls.Add(Me.btnCancel, 1, 0)
        Me.btnSave.Dock = System.Windows.Forms.DockStyle.Fill : Me.btnSave.Text = "Save" : Me.btnSave.Enabled = False
        Me.btnCancel.Dock = System.Windows.Forms.DockStyle.Fill : Me.btnCancel.Text = "Cancel"
        '
        'tmrChange
        '
        Me.tmrChange.Interval = 200
        '
        'frmOptions
        '
        Me.ClientSize = New System.Drawing.Size(1024, 768)
        Me.Controls.Add(Me.TabControl1)
        Me.Controls.Add(Me.TableLayoutPanel1)
        Me.Name = "frmOptions"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.Text = "Options"
        Me.ResumeLayout(False)

    End Sub
End Class
