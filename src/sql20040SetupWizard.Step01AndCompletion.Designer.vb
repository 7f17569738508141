Partial Class sql20040SetupWizard
    Inherits smartScreenBase

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponentPart2()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(sql20040SetupWizard))
        Dim SerializableAppearanceObject1 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject
        Me.tbPassword.Properties.AppearanceReadOnly.TextOptions.VAlignment = DevExpress.Utils.VertAlignment.[Default]
        Me.tbPassword.Properties.AppearanceReadOnly.TextOptions.WordWrap = DevExpress.Utils.WordWrap.[Default]
        Me.tbPassword.Properties.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.NoBorder
        Me.tbPassword.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Lower
        Me.tbPassword.Properties.EditValueChangedFiringMode = DevExpress.XtraEditors.Controls.EditValueChangedFiringMode.[Default]
        Me.tbPassword.Properties.ExportMode = DevExpress.XtraEditors.Repository.ExportMode.[Default]
        Me.tbPassword.Properties.LookAndFeel.Style = DevExpress.LookAndFeel.LookAndFeelStyle.Skin
        Me.tbPassword.Properties.Mask.AutoComplete = DevExpress.XtraEditors.Mask.AutoCompleteType.[Default]
        Me.tbPassword.Properties.Mask.MaskType = DevExpress.XtraEditors.Mask.MaskType.None
        Me.tbPassword.Properties.PasswordChar = Global.Microsoft.VisualBasic.ChrW(42)
        Me.tbPassword.Size = New System.Drawing.Size(183, 20)
        Me.tbPassword.TabIndex = 5
        Me.tbPassword.ToolTip = "Enter password to login to i-Center"
        Me.tbPassword.ToolTipIconType = DevExpress.Utils.ToolTipIconType.Hand
        Me.tbPassword.ToolTipTitle = "i-Center Password"
        '
        'btnSaveStep01
        '
        Me.btnSaveStep01.AllowHtmlTextInToolTip = DevExpress.Utils.DefaultBoolean.[Default]
        Me.btnSaveStep01.Appearance.GradientMode = System.Drawing.Drawing2D.LinearGradientMode.Horizontal
        Me.btnSaveStep01.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.[Default]
        Me.btnSaveStep01.Appearance.TextOptions.HotkeyPrefix = DevExpress.Utils.HKeyPrefix.[Default]
        Me.btnSaveStep01.Appearance.TextOptions.Trimming = DevExpress.Utils.Trimming.[Default]
        Me.btnSaveStep01.Appearance.TextOptions.VAlignment = DevExpress.Utils.VertAlignment.[Default]
        Me.btnSaveStep01.Appearance.TextOptions.WordWrap = DevExpress.Utils.WordWrap.[Default]
        Me.btnSaveStep01.ButtonStyle = DevExpress.XtraEditors.Controls.BorderStyles.NoBorder
        Me.btnSaveStep01.DialogResult = System.Windows.Forms.DialogResult.None
        Me.btnSaveStep01.Image = CType(resources.GetObject("btnSaveStep01.Image"), System.Drawing.Image)
        Me.btnSaveStep01.ImageLocation = DevExpress.XtraEditors.ImageLocation.[Default]
        Me.btnSaveStep01.Location = New System.Drawing.Point(264, 308)
        Me.btnSaveStep01.LookAndFeel.Style = DevExpress.LookAndFeel.LookAndFeelStyle.Skin
        Me.btnSaveStep01.Name = "btnSaveStep01"
        Me.btnSaveStep01.Size = New System.Drawing.Size(183, 47)
        Me.btnSaveStep01.TabIndex = 7
        Me.btnSaveStep01.Text = "Save Setting"
        Me.btnSaveStep01.ToolTip = "Save your current page setting."
        Me.btnSaveStep01.ToolTipIconType = DevExpress.Utils.ToolTipIconType.Hand
        Me.btnSaveStep01.ToolTipTitle = "Save Setting"
        '
        'LabelControl5
        '
        Me.LabelControl5.AllowHtmlTextInToolTip = DevExpress.Utils.DefaultBoolean.[Default]
        Me.LabelControl5.Appearance.GradientMode = System.Drawing.Drawing2D.LinearGradientMode.Horizontal
        Me.LabelControl5.Appearance.ImageAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.LabelControl5.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.[Default]
        Me.LabelControl5.Appearance.TextOptions.HotkeyPrefix = DevExpress.Utils.HKeyPrefix.[Default]
        Me.LabelControl5.Appearance.TextOptions.Trimming = DevExpress.Utils.Trimming.[Default]
        Me.LabelControl5.Appearance.TextOptions.VAlignment = DevExpress.Utils.VertAlignment.[Default]
        Me.LabelControl5.Appearance.TextOptions.WordWrap = DevExpress.Utils.WordWrap.[Default]
        Me.LabelControl5.AutoSizeMode = DevExpress.XtraEditors.LabelAutoSizeMode.[Default]
        Me.LabelControl5.ImageAlignToText = DevExpress.XtraEditors.ImageAlignToText.None
        Me.LabelControl5.LineLocation = DevExpress.XtraEditors.LineLocation.[Default]
        Me.LabelControl5.LineOrientation = DevExpress.XtraEditors.LabelLineOrientation.[Default]
        Me.LabelControl5.Location = New System.Drawing.Point(123, 73)
        Me.LabelControl5.LookAndFeel.Style = DevExpress.LookAndFeel.LookAndFeelStyle.Skin
        Me.LabelControl5.Name = "LabelControl5"
        Me.LabelControl5.Size = New System.Drawing.Size(60, 13)
        Me.LabelControl5.TabIndex = 99
        Me.LabelControl5.Text = "Port Number"
        Me.LabelControl5.ToolTipIconType = DevExpress.Utils.ToolTipIconType.WindLogo
        '
        'LabelControl4
        '
        Me.LabelControl4.AllowHtmlTextInToolTip = DevExpress.Utils.DefaultBoolean.[Default]
        Me.LabelControl4.Appearance.GradientMode = System.Drawing.Drawing2D.LinearGradientMode.Horizontal
        Me.LabelControl4.Appearance.ImageAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.LabelControl4.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.[Default]
        Me.LabelControl4.Appearance.TextOptions.HotkeyPrefix = DevExpress.Utils.HKeyPrefix.[Default]
        Me.LabelControl4.Appearance.TextOptions.Trimming = DevExpress.Utils.Trimming.[Default]
        Me.LabelControl4.Appearance.TextOptions.VAlignment = DevExpress.Utils.VertAlignment.[Default]
        Me.LabelControl4.Appearance.TextOptions.WordWrap = DevExpress.Utils.WordWrap.[Default]
        Me.LabelControl4.AutoSizeMode = DevExpress.XtraEditors.LabelAutoSizeMode.[Default]
        Me.LabelControl4.ImageAlignToText = DevExpress.XtraEditors.ImageAlignToText.None
        Me.LabelControl4.LineLocation = DevExpress.XtraEditors.LineLocation.[Default]
        Me.LabelControl4.LineOrientation = DevExpress.XtraEditors.LabelLineOrientation.[Default]
        Me.LabelControl4.Location = New System.Drawing.Point(122, 39)
        Me.LabelControl4.LookAndFeel.Style = DevExpress.LookAndFeel.LookAndFeelStyle.Skin
        Me.LabelControl4.Name = "LabelControl4"
        Me.LabelControl4.Size = New System.Drawing.Size(114, 13)
        Me.LabelControl4.TabIndex = 98
        Me.LabelControl4.Text = "IP Address / Host Name"
        Me.LabelControl4.ToolTipIconType = DevExpress.Utils.ToolTipIconType.WindLogo
        '
        'txtAcServerPort
        '
        Me.txtAcServerPort.AllowHtmlTextInToolTip = DevExpress.Utils.DefaultBoolean.[Default]
        Me.txtAcServerPort.EditValue = New Decimal(New Integer() {0, 0, 0, 0})
        Me.txtAcServerPort.Location = New System.Drawing.Point(264, 70)
        Me.txtAcServerPort.Name = "txtAcServerPort"
        Me.txtAcServerPort.Properties.AccessibleRole = System.Windows.Forms.AccessibleRole.Default
        Me.txtAcServerPort.Properties.AllowNullInput = DevExpress.Utils.DefaultBoolean.[Default]
        Me.txtAcServerPort.Properties.Appearance.GradientMode = System.Drawing.Drawing2D.LinearGradientMode.Horizontal
        Me.txtAcServerPort.Properties.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.[Default]
        Me.txtAcServerPort.Properties.Appearance.TextOptions.HotkeyPrefix = DevExpress.Utils.HKeyPrefix.[Default]
        Me.txtAcServerPort.Properties.Appearance.TextOptions.Trimming = DevExpress.Utils.Trimming.[Default]
        Me.txtAcServerPort.Properties.Appearance.TextOptions.VAlignment = DevExpress.Utils.VertAlignment.[Default]
        Me.txtAcServerPort.Properties.Appearance.TextOptions.WordWrap = DevExpress.Utils.WordWrap.[Default]
        Me.txtAcServerPort.Properties.AppearanceDisabled.GradientMode = System.Drawing.Drawing2D.LinearGradientMode.Horizontal
        Me.txtAcServerPort.Properties.AppearanceDisabled.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.[Default]
        Me.txtAcServerPort.Properties.AppearanceDisabled.TextOptions.HotkeyPrefix = DevExpress.Utils.HKeyPrefix.[Default]
        Me.txtAcServerPort.Properties.AppearanceDisabled.TextOptions.Trimming = DevExpress.Utils.Trimming.[Default]
        Me.txtAcServerPort.Properties.AppearanceDisabled.TextOptions.VAlignment = DevExpress.Utils.VertAlignment.[Default]
        Me.txtAcServerPort.Properties.AppearanceDisabled.TextOptions.WordWrap = DevExpress.Utils.WordWrap.[Default]
        Me.txtAcServerPort.Properties.AppearanceFocused.GradientMode = System.Drawing.Drawing2D.LinearGradientMode.Horizontal
        Me.txtAcServerPort.Properties.AppearanceFocused.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.[Default]
        Me.txtAcServerPort.Properties.AppearanceFocused.TextOptions.HotkeyPrefix = DevExpress.Utils.HKeyPrefix.[Default]
        Me.txtAcServerPort.Properties.AppearanceFocused.TextOptions.Trimming = DevExpress.Utils.Trimming.[Default]
        Me.txtAcServerPort.Properties.AppearanceFocused.TextOptions.VAlignment = DevExpress.Utils.VertAlignment.[Default]
        Me.txtAcServerPort.Properties.AppearanceFocused.TextOptions.WordWrap = DevExpress.Utils.WordWrap.[Default]
        Me.txtAcServerPort.Properties.AppearanceReadOnly.GradientMode = System.Drawing.Drawing2D.LinearGradientMode.Horizontal
        Me.txtAcServerPort.Properties.AppearanceReadOnly.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.[Default]
        Me.txtAcServerPort.Properties.AppearanceReadOnly.TextOptions.HotkeyPrefix = DevExpress.Utils.HKeyPrefix.[Default]
        Me.txtAcServerPort.Properties.AppearanceReadOnly.TextOptions.Trimming = DevExpress.Utils.Trimming.[Default]
        Me.txtAcServerPort.Properties.AppearanceReadOnly.TextOptions.VAlignment = DevExpress.Utils.VertAlignment.[Default]
        Me.txtAcServerPort.Properties.AppearanceReadOnly.TextOptions.WordWrap = DevExpress.Utils.WordWrap.[Default]
        Me.txtAcServerPort.Properties.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.NoBorder
        SerializableAppearanceObject1.GradientMode = System.Drawing.Drawing2D.LinearGradientMode.Horizontal
        SerializableAppearanceObject1.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.[Default]
        SerializableAppearanceObject1.TextOptions.HotkeyPrefix = DevExpress.Utils.HKeyPrefix.[Default]
        SerializableAppearanceObject1.TextOptions.Trimming = DevExpress.Utils.Trimming.[Default]
        SerializableAppearanceObject1.TextOptions.VAlignment = DevExpress.Utils.VertAlignment.[Default]
        SerializableAppearanceObject1.TextOptions.WordWrap = DevExpress.Utils.WordWrap.[Default]
        Me.txtAcServerPort.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo, "", -1, True, True, False, DevExpress.XtraEditors.ImageLocation.MiddleCenter, Nothing, New DevExpress.Utils.KeyShortcut(System.Windows.Forms.Keys.None), SerializableAppearanceObject1, "", Nothing, Nothing, True)})
        Me.txtAcServerPort.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Normal
        Me.txtAcServerPort.Properties.EditValueChangedFiringMode = DevExpress.XtraEditors.Controls.EditValueChangedFiringMode.Buffered
        Me.txtAcServerPort.Properties.ExportMode = DevExpress.XtraEditors.Repository.ExportMode.[Default]
        Me.txtAcServerPort.Properties.LookAndFeel.Style = DevExpress.LookAndFeel.LookAndFeelStyle.Skin
        Me.txtAcServerPort.Properties.Mask.AutoComplete = DevExpress.XtraEditors.Mask.AutoCompleteType.[Default]
        Me.txtAcServerPort.Properties.Mask.MaskType = DevExpress.XtraEditors.Mask.MaskType.Numeric
        Me.txtAcServerPort.Properties.SpinStyle = DevExpress.XtraEditors.Controls.SpinStyles.Vertical
        Me.txtAcServerPort.Properties.TextEditStyle = DevExpress.XtraEditors.Controls.TextEditStyles.Standard
        Me.txtAcServerPort.Size = New System.Drawing.Size(91, 20)
        Me.txtAcServerPort.TabIndex = 1
        Me.txtAcServerPort.ToolTip = "i-Center Server Socket port number. Default is 8000."
        Me.txtAcServerPort.ToolTipIconType = DevExpress.Utils.ToolTipIconType.Hand
        Me.txtAcServerPort.ToolTipTitle = "Port Number"
        '
        'txtAcServerIPHost
        '
        Me.txtAcServerIPHost.AllowHtmlTextInToolTip = DevExpress.Utils.DefaultBoolean.[Default]
        Me.txtAcServerIPHost.Location = New System.Drawing.Point(264, 37)
        Me.txtAcServerIPHost.Name = "txtAcServerIPHost"
        Me.txtAcServerIPHost.Properties.AccessibleRole = System.Windows.Forms.AccessibleRole.Default
        Me.txtAcServerIPHost.Properties.AllowNullInput = DevExpress.Utils.DefaultBoolean.[Default]
        Me.txtAcServerIPHost.Properties.Appearance.GradientMode = System.Drawing.Drawing2D.LinearGradientMode.Horizontal
        Me.txtAcServerIPHost.Properties.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.[Default]
        Me.txtAcServerIPHost.Properties.Appearance.TextOptions.HotkeyPrefix = DevExpress.Utils.HKeyPrefix.[Default]
        Me.txtAcServerIPHost.Properties.Appearance.TextOptions.Trimming = DevExpress.Utils.Trimming.[Default]
        Me.txtAcServerIPHost.Properties.Appearance.TextOptions.VAlignment = DevExpress.Utils.VertAlignment.[Default]
        Me.txtAcServerIPHost.Properties.Appearance.TextOptions.WordWrap = DevExpress.Utils.WordWrap.[Default]
        Me.txtAcServerIPHost.Properties.AppearanceDisabled.GradientMode = System.Drawing.Drawing2D.LinearGradientMode.Horizontal
        Me.txtAcServerIPHost.Properties.AppearanceDisabled.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.[Default]
        Me.txtAcServerIPHost.Properties.AppearanceDisabled.TextOptions.HotkeyPrefix = DevExpress.Utils.HKeyPrefix.[Default]
        Me.txtAcServerIPHost.Properties.AppearanceDisabled.TextOptions.Trimming = DevExpress.Utils.Trimming.[Default]
        Me.txtAcServerIPHost.Properties.AppearanceDisabled.TextOptions.VAlignment = DevExpress.Utils.VertAlignment.[Default]
        Me.txtAcServerIPHost.Properties.AppearanceDisabled.TextOptions.WordWrap = DevExpress.Utils.WordWrap.[Default]
        Me.txtAcServerIPHost.Properties.AppearanceFocused.GradientMode = System.Drawing.Drawing2D.LinearGradientMode.Horizontal
        Me.txtAcServerIPHost.Properties.AppearanceFocused.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.[Default]
        Me.txtAcServerIPHost.Properties.AppearanceFocused.TextOptions.HotkeyPrefix = DevExpress.Utils.HKeyPrefix.[Default]
        Me.txtAcServerIPHost.Properties.AppearanceFocused.TextOptions.Trimming = DevExpress.Utils.Trimming.[Default]
        Me.txtAcServerIPHost.Properties.AppearanceFocused.TextOptions.VAlignment = DevExpress.Utils.VertAlignment.[Default]
        Me.txtAcServerIPHost.Properties.AppearanceFocused.TextOptions.WordWrap = DevExpress.Utils.WordWrap.[Default]
        Me.txtAcServerIPHost.Properties.AppearanceReadOnly.GradientMode = System.Drawing.Drawing2D.LinearGradientMode.Horizontal
        Me.txtAcServerIPHost.Properties.AppearanceReadOnly.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.[Default]
        Me.txtAcServerIPHost.Properties.AppearanceReadOnly.TextOptions.HotkeyPrefix = DevExpress.Utils.HKeyPrefix.[Default]
        Me.txtAcServerIPHost.Properties.AppearanceReadOnly.TextOptions.Trimming = DevExpress.Utils.Trimming.[Default]
        Me.txtAcServerIPHost.Properties.AppearanceReadOnly.TextOptions.VAlignment = DevExpress.Utils.VertAlignment.[Default]
        Me.txtAcServerIPHost.Properties.AppearanceReadOnly.TextOptions.WordWrap = DevExpress.Utils.WordWrap.[Default]
        Me.txtAcServerIPHost.Properties.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.NoBorder
        Me.txtAcServerIPHost.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Normal
        Me.txtAcServerIPHost.Properties.EditValueChangedFiringMode = DevExpress.XtraEditors.Controls.EditValueChangedFiringMode.[Default]
        Me.txtAcServerIPHost.Properties.ExportMode = DevExpress.XtraEditors.Repository.ExportMode.[Default]
        Me.txtAcServerIPHost.Properties.LookAndFeel.Style = DevExpress.LookAndFeel.LookAndFeelStyle.Skin
        Me.txtAcServerIPHost.Properties.Mask.AutoComplete = DevExpress.XtraEditors.Mask.AutoCompleteType.[Default]
        Me.txtAcServerIPHost.Properties.Mask.MaskType = DevExpress.XtraEditors.Mask.MaskType.None
        Me.txtAcServerIPHost.Size = New System.Drawing.Size(183, 20)
        Me.txtAcServerIPHost.TabIndex = 0
        Me.txtAcServerIPHost.ToolTip = "Eg: 127.0.0.1/localhost/abc.dyndns.org etc"
        Me.txtAcServerIPHost.ToolTipIconType = DevExpress.Utils.ToolTipIconType.Hand
        Me.txtAcServerIPHost.ToolTipTitle = "i-Center Server Socket IP Adress/Host Name"
        '
        'txtAcServerProtocol
        '
        Me.txtAcServerProtocol.AllowHtmlTextInToolTip = DevExpress.Utils.DefaultBoolean.[Default]
        Me.txtAcServerProtocol.Location = New System.Drawing.Point(499, 40)
        Me.txtAcServerProtocol.Name = "txtAcServerProtocol"
        Me.txtAcServerProtocol.Properties.AccessibleRole = System.Windows.Forms.AccessibleRole.Default
        Me.txtAcServerProtocol.Properties.Appearance.GradientMode = System.Drawing.Drawing2D.LinearGradientMode.Horizontal
        Me.txtAcServerProtocol.Properties.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.[Default]
        Me.txtAcServerProtocol.Properties.Appearance.TextOptions.HotkeyPrefix = DevExpress.Utils.HKeyPrefix.[Default]
        Me.txtAcServerProtocol.Properties.Appearance.TextOptions.Trimming = DevExpress.Utils.Trimming.[Default]
        Me.txtAcServerProtocol.Properties.Appearance.TextOptions.VAlignment = DevExpress.Utils.VertAlignment.[Default]
        Me.txtAcServerProtocol.Properties.Appearance.TextOptions.WordWrap = DevExpress.Utils.WordWrap.[Default]
        Me.txtAcServerProtocol.Properties.AppearanceDisabled.GradientMode = System.Drawing.Drawing2D.LinearGradientMode.Horizontal
        Me.txtAcServerProtocol.Properties.AppearanceDisabled.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.[Default]
        Me.txtAcServerProtocol.Properties.AppearanceDisabled.TextOptions.HotkeyPrefix = DevExpress.Utils.HKeyPrefix.[Default]
        Me.txtAcServerProtocol.Properties.AppearanceDisabled.TextOptions.Trimming = DevExpress.Utils.Trimming.[Default]
        Me.txtAcServerProtocol.Properties.AppearanceDisabled.TextOptions.VAlignment = DevExpress.Utils.VertAlignment.[Default]
        Me.txtAcServerProtocol.Properties.AppearanceDisabled.TextOptions.WordWrap = DevExpress.Utils.WordWrap.[Default]
        Me.txtAcServerProtocol.Properties.AppearanceFocused.GradientMode = System.Drawing.Drawing2D.LinearGradientMode.Horizontal
        Me.txtAcServerProtocol.Properties.AppearanceFocused.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.[Default]
        Me.txtAcServerProtocol.Properties.AppearanceFocused.TextOptions.HotkeyPrefix = DevExpress.Utils.HKeyPrefix.[Default]
        Me.txtAcServerProtocol.Properties.AppearanceFocused.TextOptions.Trimming = DevExpress.Utils.Trimming.[Default]
        Me.txtAcServerProtocol.Properties.AppearanceFocused.TextOptions.VAlignment = DevExpress.Utils.VertAlignment.[Default]
        Me.txtAcServerProtocol.Properties.AppearanceFocused.TextOptions.WordWrap = DevExpress.Utils.WordWrap.[Default]
        Me.txtAcServerProtocol.Properties.AppearanceReadOnly.GradientMode = System.Drawing.Drawing2D.LinearGradientMode.Horizontal
        Me.txtAcServerProtocol.Properties.AppearanceReadOnly.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.[Default]
        Me.txtAcServerProtocol.Properties.AppearanceReadOnly.TextOptions.HotkeyPrefix = DevExpress.Utils.HKeyPrefix.[Default]
        Me.txtAcServerProtocol.Properties.AppearanceReadOnly.TextOptions.Trimming = DevExpress.Utils.Trimming.[Default]
        Me.txtAcServerProtocol.Properties.AppearanceReadOnly.TextOptions.VAlignment = DevExpress.Utils.VertAlignment.[Default]
        Me.txtAcServerProtocol.Properties.AppearanceReadOnly.TextOptions.WordWrap = DevExpress.Utils.WordWrap.[Default]
        Me.txtAcServerProtocol.Properties.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.NoBorder
        Me.txtAcServerProtocol.Properties.Columns = 2
        Me.txtAcServerProtocol.Properties.EditValueChangedFiringMode = DevExpress.XtraEditors.Controls.EditValueChangedFiringMode.[Default]
        Me.txtAcServerProtocol.Properties.ExportMode = DevExpress.XtraEditors.Repository.ExportMode.[Default]
        Me.txtAcServerProtocol.Properties.GlyphAlignment = DevExpress.Utils.HorzAlignment.Near
        Me.txtAcServerProtocol.Properties.Items.AddRange(New DevExpress.XtraEditors.Controls.RadioGroupItem() {New DevExpress.XtraEditors.Controls.RadioGroupItem("http", "http"), New DevExpress.XtraEditors.Controls.RadioGroupItem("https", "https")})
        Me.txtAcServerProtocol.Properties.LookAndFeel.Style = DevExpress.LookAndFeel.LookAndFeelStyle.Skin
        Me.txtAcServerProtocol.Size = New System.Drawing.Size(119, 25)
        Me.txtAcServerProtocol.TabIndex = 8
        Me.txtAcServerProtocol.ToolTipIconType = DevExpress.Utils.ToolTipIconType.WindLogo
        Me.txtAcServerProtocol.Visible = False
        '
        'CompletionWizardPage1
        '
        Me.CompletionWizardPage1.Controls.Add(Me.LabelControl26)
        Me.CompletionWizardPage1.Controls.Add(Me.LabelControl25)
        Me.CompletionWizardPage1.Controls.Add(Me.LabelControl24)
        Me.CompletionWizardPage1.Controls.Add(Me.lblConnectStatus4)
        Me.CompletionWizardPage1.Controls.Add(Me.btnVerify)
        Me.CompletionWizardPage1.Controls.Add(Me.txtStep3Result)
        Me.CompletionWizardPage1.Controls.Add(Me.txtStep2Result)
        Me.CompletionWizardPage1.Controls.Add(Me.txtStep1Result)
        Me.CompletionWizardPage1.FinishText = "You have successfully completed the wizard. Please ensure verify your settings is" & _
            " correct by pressing ""Verify Now"" button."
        Me.CompletionWizardPage1.Name = "CompletionWizardPage1"
        Me.CompletionWizardPage1.Size = New System.Drawing.Size(560, 440)
        '
        'LabelControl26
        '
        Me.LabelControl26.AllowHtmlTextInToolTip = DevExpress.Utils.DefaultBoolean.[Default]
        Me.LabelControl26.Appearance.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold)
        Me.LabelControl26.Appearance.GradientMode = System.Drawing.Drawing2D.LinearGradientMode.Horizontal
        Me.LabelControl26.Appearance.ImageAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.LabelControl26.Appearance.Options.UseFont = True
        Me.LabelControl26.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.[Default]
        Me.LabelControl26.Appearance.TextOptions.HotkeyPrefix = DevExpress.Utils.HKeyPrefix.[Default]
        Me.LabelControl26.Appearance.TextOptions.Trimming = DevExpress.Utils.Trimming.[Default]
        Me.LabelControl26.Appearance.TextOptions.VAlignment = DevExpress.Utils.VertAlignment.[Default]
        Me.LabelControl26.Appearance.TextOptions.WordWrap = DevExpress.Utils.WordWrap.[Default]
        Me.LabelControl26.AutoSizeMode = DevExpress.XtraEditors.LabelAutoSizeMode.[Default]
        Me.LabelControl26.ImageAlignToText = DevExpress.XtraEditors.ImageAlignToText.None
        Me.LabelControl26.LineLocation = DevExpress.XtraEditors.LineLocation.[Default]
        Me.LabelControl26.LineOrientation = DevExpress.XtraEditors.LabelLineOrientation.[Default]
        Me.LabelControl26.Location = New System.Drawing.Point(14, 177)
        Me.LabelControl26.LookAndFeel.Style = DevExpress.LookAndFeel.LookAndFeelStyle.Skin
        Me.LabelControl26.Name = "LabelControl26"
        Me.LabelControl26.Size = New System.Drawing.Size(189, 13)
        Me.LabelControl26.TabIndex = 115
        Me.LabelControl26.Text = "Step 3: Client Socket Registration"
        Me.LabelControl26.ToolTipIconType = DevExpress.Utils.ToolTipIconType.WindLogo
        '
        'LabelControl25
        '
        Me.LabelControl25.AllowHtmlTextInToolTip = DevExpress.Utils.DefaultBoolean.[Default]
        Me.LabelControl25.Appearance.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold)
        Me.LabelControl25.Appearance.GradientMode = System.Drawing.Drawing2D.LinearGradientMode.Horizontal
        Me.LabelControl25.Appearance.ImageAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.LabelControl25.Appearance.Options.UseFont = True
        Me.LabelControl25.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.[Default]
        Me.LabelControl25.Appearance.TextOptions.HotkeyPrefix = DevExpress.Utils.HKeyPrefix.[Default]
        Me.LabelControl25.Appearance.TextOptions.Trimming = DevExpress.Utils.Trimming.[Default]
        Me.LabelControl25.Appearance.TextOptions.VAlignment = DevExpress.Utils.VertAlignment.[Default]
        Me.LabelControl25.Appearance.TextOptions.WordWrap = DevExpress.Utils.WordWrap.[Default]
        Me.LabelControl25.AutoSizeMode = DevExpress.XtraEditors.LabelAutoSizeMode.[Default]
        Me.LabelControl25.ImageAlignToText = DevExpress.XtraEditors.ImageAlignToText.None
        Me.LabelControl25.LineLocation = DevExpress.XtraEditors.LineLocation.[Default]
        Me.LabelControl25.LineOrientation = DevExpress.XtraEditors.LabelLineOrientation.[Default]
        Me.LabelControl25.Location = New System.Drawing.Point(14, 139)
        Me.LabelControl25.LookAndFeel.Style = DevExpress.LookAndFeel.LookAndFeelStyle.Skin
        Me.LabelControl25.Name = "LabelControl25"
        Me.LabelControl25.Size = New System.Drawing.Size(237, 13)
        Me.LabelControl25.TabIndex = 114
        Me.LabelControl25.Text = "Step 2: SmartBizSQL Database Connection"
        Me.LabelControl25.ToolTipIconType = DevExpress.Utils.ToolTipIconType.WindLogo
        '
        'LabelControl24
        '
        Me.LabelControl24.AllowHtmlTextInToolTip = DevExpress.Utils.DefaultBoolean.[Default]
        Me.LabelControl24.Appearance.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold)
        Me.LabelControl24.Appearance.GradientMode = System.Drawing.Drawing2D.LinearGradientMode.Horizontal
        Me.LabelControl24.Appearance.ImageAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.LabelControl24.Appearance.Options.UseFont = True
        Me.LabelControl24.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.[Default]
        Me.LabelControl24.Appearance.TextOptions.HotkeyPrefix = DevExpress.Utils.HKeyPrefix.[Default]
        Me.LabelControl24.Appearance.TextOptions.Trimming = DevExpress.Utils.Trimming.[Default]
        Me.LabelControl24.Appearance.TextOptions.VAlignment = DevExpress.Utils.VertAlignment.[Default]
        Me.LabelControl24.Appearance.TextOptions.WordWrap = DevExpress.Utils.WordWrap.[Default]
        Me.LabelControl24.AutoSizeMode = DevExpress.XtraEditors.LabelAutoSizeMode.[Default]
        Me.LabelControl24.ImageAlignToText = DevExpress.XtraEditors.ImageAlignToText.None
        Me.LabelControl24.LineLocation = DevExpress.XtraEditors.LineLocation.[Default]
        Me.LabelControl24.LineOrientation = DevExpress.XtraEditors.LabelLineOrientation.[Default]
        Me.LabelControl24.Location = New System.Drawing.Point(14, 101)
        Me.LabelControl24.LookAndFeel.Style = DevExpress.LookAndFeel.LookAndFeelStyle.Skin
        Me.LabelControl24.Name = "LabelControl24"
        Me.LabelControl24.Size = New System.Drawing.Size(237, 13)
        Me.LabelControl24.TabIndex = 113
        Me.LabelControl24.Text = "Step 1: i-Center Server Socket Connection"
        Me.LabelControl24.ToolTipIconType = DevExpress.Utils.ToolTipIconType.WindLogo
        '
        'lblConnectStatus4
        '
        Me.lblConnectStatus4.AllowHtmlTextInToolTip = DevExpress.Utils.DefaultBoolean.[Default]
        Me.lblConnectStatus4.Appearance.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold)
        Me.lblConnectStatus4.Appearance.ForeColor = System.Drawing.Color.Maroon
        Me.lblConnectStatus4.Appearance.GradientMode = System.Drawing.Drawing2D.LinearGradientMode.Horizontal
        Me.lblConnectStatus4.Appearance.ImageAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.lblConnectStatus4.Appearance.Options.UseFont = True
        Me.lblConnectStatus4.Appearance.Options.UseForeColor = True
        Me.lblConnectStatus4.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.[Default]
        Me.lblConnectStatus4.Appearance.TextOptions.HotkeyPrefix = DevExpress.Utils.HKeyPrefix.[Default]
        Me.lblConnectStatus4.Appearance.TextOptions.Trimming = DevExpress.Utils.Trimming.[Default]
        Me.lblConnectStatus4.Appearance.TextOptions.VAlignment = DevExpress.Utils.VertAlignment.[Default]
        Me.lblConnectStatus4.Appearance.TextOptions.WordWrap = DevExpress.Utils.WordWrap.[Default]
        Me.lblConnectStatus4.AutoSizeMode = DevExpress.XtraEditors.LabelAutoSizeMode.[Default]
        Me.lblConnectStatus4.ImageAlignToText = DevExpress.XtraEditors.ImageAlignToText.None
        Me.lblConnectStatus4.LineLocation = DevExpress.XtraEditors.LineLocation.[Default]
        Me.lblConnectStatus4.LineOrientation = DevExpress.XtraEditors.LabelLineOrientation.[Default]
        Me.lblConnectStatus4.Location = New System.Drawing.Point(3, 400)
        Me.lblConnectStatus4.LookAndFeel.Style = DevExpress.LookAndFeel.LookAndFeelStyle.Skin
        Me.lblConnectStatus4.Name = "lblConnectStatus4"
        Me.lblConnectStatus4.Size = New System.Drawing.Size(53, 13)
        Me.lblConnectStatus4.TabIndex = 112
        Me.lblConnectStatus4.Text = "Message:"
        Me.lblConnectStatus4.ToolTipIconType = DevExpress.Utils.ToolTipIconType.WindLogo
        '
        'btnVerify
        '
        Me.btnVerify.AllowHtmlTextInToolTip = DevExpress.Utils.DefaultBoolean.[Default]
        Me.btnVerify.Appearance.GradientMode = System.Drawing.Drawing2D.LinearGradientMode.Horizontal
        Me.btnVerify.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.[Default]
        Me.btnVerify.Appearance.TextOptions.HotkeyPrefix = DevExpress.Utils.HKeyPrefix.[Default]
        Me.btnVerify.Appearance.TextOptions.Trimming = DevExpress.Utils.Trimming.[Default]
        Me.btnVerify.Appearance.TextOptions.VAlignment = DevExpress.Utils.VertAlignment.[Default]
        Me.btnVerify.Appearance.TextOptions.WordWrap = DevExpress.Utils.WordWrap.[Default]
        Me.btnVerify.ButtonStyle = DevExpress.XtraEditors.Controls.BorderStyles.NoBorder
        Me.btnVerify.DialogResult = System.Windows.Forms.DialogResult.None
        Me.btnVerify.Image = Global.SmartIMSSQLClientSocket.My.Resources.Resources.checks_32
        Me.btnVerify.ImageLocation = DevExpress.XtraEditors.ImageLocation.[Default]
        Me.btnVerify.Location = New System.Drawing.Point(268, 219)
        Me.btnVerify.LookAndFeel.Style = DevExpress.LookAndFeel.LookAndFeelStyle.Skin
        Me.btnVerify.Name = "btnVerify"
        Me.btnVerify.Size = New System.Drawing.Size(172, 56)
        Me.btnVerify.TabIndex = 46
        Me.btnVerify.Text = "Verify Now"
        Me.btnVerify.ToolTip = "Press to verify all input steps."
        Me.btnVerify.ToolTipIconType = DevExpress.Utils.ToolTipIconType.Hand
        Me.btnVerify.ToolTipTitle = "Verify Now"
        '
        'txtStep3Result
        '
        Me.txtStep3Result.AllowHtmlTextInToolTip = DevExpress.Utils.DefaultBoolean.[Default]
        Me.txtStep3Result.Location = New System.Drawing.Point(268, 169)
        Me.txtStep3Result.Name = "txtStep3Result"
        Me.txtStep3Result.Properties.AccessibleRole = System.Windows.Forms.AccessibleRole.Default
        Me.txtStep3Result.Properties.Appearance.GradientMode = System.Drawing.Drawing2D.LinearGradientMode.Horizontal
        Me.txtStep3Result.Properties.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.[Default]
        Me.txtStep3Result.Properties.Appearance.TextOptions.HotkeyPrefix = DevExpress.Utils.HKeyPrefix.[Default]
        Me.txtStep3Result.Properties.Appearance.TextOptions.Trimming = DevExpress.Utils.Trimming.[Default]
        Me.txtStep3Result.Properties.Appearance.TextOptions.VAlignment = DevExpress.Utils.VertAlignment.[Default]
        Me.txtStep3Result.Properties.Appearance.TextOptions.WordWrap = DevExpress.Utils.WordWrap.[Default]
        Me.txtStep3Result.Properties.AppearanceDisabled.GradientMode = System.Drawing.Drawing2D.LinearGradientMode.Horizontal
        Me.txtStep3Result.Properties.AppearanceDisabled.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.[Default]
        Me.txtStep3Result.Properties.AppearanceDisabled.TextOptions.HotkeyPrefix = DevExpress.Utils.HKeyPrefix.[Default]
        Me.txtStep3Result.Properties.AppearanceDisabled.TextOptions.Trimming = DevExpress.Utils.Trimming.[Default]
        Me.txtStep3Result.Properties.AppearanceDisabled.TextOptions.VAlignment = DevExpress.Utils.VertAlignment.[Default]
        Me.txtStep3Result.Properties.AppearanceDisabled.TextOptions.WordWrap = DevExpress.Utils.WordWrap.[Default]
        Me.txtStep3Result.Properties.AppearanceFocused.GradientMode = System.Drawing.Drawing2D.LinearGradientMode.Horizontal
        Me.txtStep3Result.Properties.AppearanceFocused.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.[Default]
        Me.txtStep3Result.Properties.AppearanceFocused.TextOptions.HotkeyPrefix = DevExpress.Utils.HKeyPrefix.[Default]
        Me.txtStep3Result.Properties.AppearanceFocused.TextOptions.Trimming = DevExpress.Utils.Trimming.[Default]
        Me.txtStep3Result.Properties.AppearanceFocused.TextOptions.VAlignment = DevExpress.Utils.VertAlignment.[Default]
        Me.txtStep3Result.Properties.AppearanceFocused.TextOptions.WordWrap = DevExpress.Utils.WordWrap.[Default]
        Me.txtStep3Result.Properties.AppearanceReadOnly.GradientMode = System.Drawing.Drawing2D.LinearGradientMode.Horizontal
        Me.txtStep3Result.Properties.AppearanceReadOnly.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.[Default]
        Me.txtStep3Result.Properties.AppearanceReadOnly.TextOptions.HotkeyPrefix = DevExpress.Utils.HKeyPrefix.[Default]
        Me.txtStep3Result.Properties.AppearanceReadOnly.TextOptions.Trimming = DevExpress.Utils.Trimming.[Default]
        Me.txtStep3Result.Properties.AppearanceReadOnly.TextOptions.VAlignment = DevExpress.Utils.VertAlignment.[Default]
        Me.txtStep3Result.Properties.AppearanceReadOnly.TextOptions.WordWrap = DevExpress.Utils.WordWrap.[Default]
        Me.txtStep3Result.Properties.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.NoBorder
        Me.txtStep3Result.Properties.Columns = 2
        Me.txtStep3Result.Properties.EditValueChangedFiringMode = DevExpress.XtraEditors.Controls.EditValueChangedFiringMode.[Default]
        Me.txtStep3Result.Properties.ExportMode = DevExpress.XtraEditors.Repository.ExportMode.[Default]
        Me.txtStep3Result.Properties.GlyphAlignment = DevExpress.Utils.HorzAlignment.Near
        Me.txtStep3Result.Properties.Items.AddRange(New DevExpress.XtraEditors.Controls.RadioGroupItem() {New DevExpress.XtraEditors.Controls.RadioGroupItem("Y", "OK"), New DevExpress.XtraEditors.Controls.RadioGroupItem("N", "Incomplete")})
        Me.txtStep3Result.Properties.LookAndFeel.Style = DevExpress.LookAndFeel.LookAndFeelStyle.Skin
        Me.txtStep3Result.Size = New System.Drawing.Size(172, 31)
        Me.txtStep3Result.TabIndex = 45
        Me.txtStep3Result.ToolTipIconType = DevExpress.Utils.ToolTipIconType.WindLogo
        '
        'txtStep2Result
        '
        Me.txtStep2Result.AllowHtmlTextInToolTip = DevExpress.Utils.DefaultBoolean.[Default]
        Me.txtStep2Result.Location = New System.Drawing.Point(268, 132)
        Me.txtStep2Result.Name = "txtStep2Result"
        Me.txtStep2Result.Properties.AccessibleRole = System.Windows.Forms.AccessibleRole.Default
        Me.txtStep2Result.Properties.Appearance.GradientMode = System.Drawing.Drawing2D.LinearGradientMode.Horizontal
        Me.txtStep2Result.Properties.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.[Default]
        Me.txtStep2Result.Properties.Appearance.TextOptions.HotkeyPrefix = DevExpress.Utils.HKeyPrefix.[Default]
        Me.txtStep2Result.Properties.Appearance.TextOptions.Trimming = DevExpress.Utils.Trimming.[Default]
        Me.txtStep2Result.Properties.Appearance.TextOptions.VAlignment = DevExpress.Utils.VertAlignment.[Default]
        Me.txtStep2Result.Properties.Appearance.TextOptions.WordWrap = DevExpress.Utils.WordWrap.[Default]
        Me.txtStep2Result.Properties.AppearanceDisabled.GradientMode = System.Drawing.Drawing2D.LinearGradientMode.Horizontal
        Me.txtStep2Result.Properties.AppearanceDisabled.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.[Default]
        Me.txtStep2Result.Properties.AppearanceDisabled.TextOptions.HotkeyPrefix = DevExpress.Utils.HKeyPrefix.[Default]
        Me.txtStep2Result.Properties.AppearanceDisabled.TextOptions.Trimming = DevExpress.Utils.Trimming.[Default]
        Me.txtStep2Result.Properties.AppearanceDisabled.TextOptions.VAlignment = DevExpress.Utils.VertAlignment.[Default]
        Me.txtStep2Result.Properties.AppearanceDisabled.TextOptions.WordWrap = DevExpress.Utils.WordWrap.[Default]
        Me.txtStep2Result.Properties.AppearanceFocused.GradientMode = System.Drawing.Drawing2D.LinearGradientMode.Horizontal
        Me.txtStep2Result.Properties.AppearanceFocused.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.[Default]
        Me.txtStep2Result.Properties.AppearanceFocused.TextOptions.HotkeyPrefix = DevExpress.Utils.HKeyPrefix.[Default]
        Me.txtStep2Result.Properties.AppearanceFocused.TextOptions.Trimming = DevExpress.Utils.Trimming.[Default]
        Me.txtStep2Result.Properties.AppearanceFocused.TextOptions.VAlignment = DevExpress.Utils.VertAlignment.[Default]
        Me.txtStep2Result.Properties.AppearanceFocused.TextOptions.WordWrap = DevExpress.Utils.WordWrap.[Default]
        Me.txtStep2Result.Properties.AppearanceReadOnly.GradientMode = System.Drawing.Drawing2D.LinearGradientMode.Horizontal
        Me.txtStep2Result.Properties.AppearanceReadOnly.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.[Default]
        Me.txtStep2Result.Properties.AppearanceReadOnly.TextOptions.HotkeyPrefix = DevExpress.Utils.HKeyPrefix.[Default]
        Me.txtStep2Result.Properties.AppearanceReadOnly.TextOptions.Trimming = DevExpress.Utils.Trimming.[Default]
        Me.txtStep2Result.Properties.AppearanceReadOnly.TextOptions.VAlignment = DevExpress.Utils.VertAlignment.[Default]
        Me.txtStep2Result.Properties.AppearanceReadOnly.TextOptions.WordWrap = DevExpress.Utils.WordWrap.[Default]
        Me.txtStep2Result.Properties.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.NoBorder
        Me.txtStep2Result.Properties.Columns = 2
        Me.txtStep2Result.Properties.EditValueChangedFiringMode = DevExpress.XtraEditors.Controls.EditValueChangedFiringMode.[Default]
        Me.txtStep2Result.Properties.ExportMode = DevExpress.XtraEditors.Repository.ExportMode.[Default]
        Me.txtStep2Result.Properties.GlyphAlignment = DevExpress.Utils.HorzAlignment.Near
        Me.txtStep2Result.Properties.Items.AddRange(New DevExpress.XtraEditors.Controls.RadioGroupItem() {New DevExpress.XtraEditors.Controls.RadioGroupItem("Y", "OK"), New DevExpress.XtraEditors.Controls.RadioGroupItem("N", "Incomplete")})
        Me.txtStep2Result.Properties.LookAndFeel.Style = DevExpress.LookAndFeel.LookAndFeelStyle.Skin
        Me.txtStep2Result.Size = New System.Drawing.Size(172, 31)
        Me.txtStep2Result.TabIndex = 44
        Me.txtStep2Result.ToolTipIconType = DevExpress.Utils.ToolTipIconType.WindLogo
        '
        'txtStep1Result
        '
        Me.txtStep1Result.AllowHtmlTextInToolTip = DevExpress.Utils.DefaultBoolean.[Default]
        Me.txtStep1Result.Location = New System.Drawing.Point(268, 95)
        Me.txtStep1Result.Name = "txtStep1Result"
        Me.txtStep1Result.Properties.AccessibleRole = System.Windows.Forms.AccessibleRole.Default
        Me.txtStep1Result.Properties.Appearance.GradientMode = System.Drawing.Drawing2D.LinearGradientMode.Horizontal
        Me.txtStep1Result.Properties.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.[Default]
        Me.txtStep1Result.Properties.Appearance.TextOptions.HotkeyPrefix = DevExpress.Utils.HKeyPrefix.[Default]
        Me.txtStep1Result.Properties.Appearance.TextOptions.Trimming = DevExpress.Utils.Trimming.[Default]
    End Sub
End Class
