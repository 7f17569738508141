Partial Class sql20040SetupWizard
    Inherits SmartIMSSQLClientSocket.smartScreenBase

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponentPart3()
        Dim SerializableAppearanceObject5 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject
        Dim SerializableAppearanceObject6 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject
        Me.txtStep1Result.Properties.Appearance.TextOptions.VAlignment = DevExpress.Utils.VertAlignment.Default
        Me.txtStep1Result.Properties.Appearance.TextOptions.WordWrap = DevExpress.Utils.WordWrap.Default
        Me.txtStep1Result.Properties.AppearanceDisabled.GradientMode = System.Drawing.Drawing2D.LinearGradientMode.Horizontal
        Me.txtStep1Result.Properties.AppearanceDisabled.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Default
        Me.txtStep1Result.Properties.AppearanceDisabled.TextOptions.HotkeyPrefix = DevExpress.Utils.HKeyPrefix.Default
        Me.txtStep1Result.Properties.AppearanceDisabled.TextOptions.Trimming = DevExpress.Utils.Trimming.Default
        Me.txtStep1Result.Properties.AppearanceDisabled.TextOptions.VAlignment = DevExpress.Utils.VertAlignment.Default
        Me.txtStep1Result.Properties.AppearanceDisabled.TextOptions.WordWrap = DevExpress.Utils.WordWrap.Default
        Me.txtStep1Result.Properties.AppearanceFocused.GradientMode = System.Drawing.Drawing2D.LinearGradientMode.Horizontal
        Me.txtStep1Result.Properties.AppearanceFocused.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Default
        Me.txtStep1Result.Properties.AppearanceFocused.TextOptions.HotkeyPrefix = DevExpress.Utils.HKeyPrefix.Default
        Me.txtStep1Result.Properties.AppearanceFocused.TextOptions.Trimming = DevExpress.Utils.Trimming.Default
        Me.txtStep1Result.Properties.AppearanceFocused.TextOptions.VAlignment = DevExpress.Utils.VertAlignment.Default
        Me.txtStep1Result.Properties.AppearanceFocused.TextOptions.WordWrap = DevExpress.Utils.WordWrap.Default
        Me.txtStep1Result.Properties.AppearanceReadOnly.GradientMode = System.Drawing.Drawing2D.LinearGradientMode.Horizontal
        Me.txtStep1Result.Properties.AppearanceReadOnly.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Default
        Me.txtStep1Result.Properties.AppearanceReadOnly.TextOptions.HotkeyPrefix = DevExpress.Utils.HKeyPrefix.Default
        Me.txtStep1Result.Properties.AppearanceReadOnly.TextOptions.Trimming = DevExpress.Utils.Trimming.Default
        Me.txtStep1Result.Properties.AppearanceReadOnly.TextOptions.VAlignment = DevExpress.Utils.VertAlignment.Default
        Me.txtStep1Result.Properties.AppearanceReadOnly.TextOptions.WordWrap = DevExpress.Utils.WordWrap.Default
        Me.txtStep1Result.Properties.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.Default
        Me.txtStep1Result.Properties.Columns = 2
        Me.txtStep1Result.Properties.EditValueChangedFiringMode = DevExpress.XtraEditors.Controls.EditValueChangedFiringMode.Default
        Me.txtStep1Result.Properties.ExportMode = DevExpress.XtraEditors.Repository.ExportMode.Default
        Me.txtStep1Result.Properties.GlyphAlignment = DevExpress.Utils.HorzAlignment.Near
        Me.txtStep1Result.Properties.Items.AddRange(New DevExpress.XtraEditors.Controls.RadioGroupItem() {New DevExpress.XtraEditors.Controls.RadioGroupItem("Y", "OK"), New DevExpress.XtraEditors.Controls.RadioGroupItem("N", "Incomplete")})
        Me.txtStep1Result.Properties.LookAndFeel.Style = DevExpress.LookAndFeel.LookAndFeelStyle.Skin
        Me.txtStep1Result.Size = New System.Drawing.Size(172, 31)
        Me.txtStep1Result.TabIndex = 43
        Me.txtStep1Result.ToolTipIconType = DevExpress.Utils.ToolTipIconType.None
        Me.wzStep02.Controls.Add(Me.cboDatabaseName)
        Me.wzStep02.Controls.Add(Me.cboSQLServerInstanceName)
        Me.wzStep02.Controls.Add(Me.lblConnectStatus2)
        Me.wzStep02.Controls.Add(Me.LabelControl12)
        Me.wzStep02.Controls.Add(Me.btnSaveStep2Setting)
        Me.wzStep02.Controls.Add(Me.btnTestPOSConnection)
        Me.wzStep02.Controls.Add(Me.LabelControl16)
        Me.wzStep02.Controls.Add(Me.LabelControl15)
        Me.wzStep02.Controls.Add(Me.LabelControl14)
        Me.wzStep02.Controls.Add(Me.chkIntegratedSecurity)
        Me.wzStep02.Controls.Add(Me.txtConnectionString)
        Me.wzStep02.Controls.Add(Me.txtPassword)
        Me.wzStep02.Controls.Add(Me.txtUserName)
        Me.wzStep02.DescriptionText = "Please fill in the below information in order to connect to your SmartBizSQL Dat" & _
            "abase"
        Me.wzStep02.Name = "wzStep02"
        Me.wzStep02.Size = New System.Drawing.Size(745, 428)
        Me.wzStep02.Text = "Step 2 of 3: Connect to Your SmartBizSQL Database"
        ' 
        ' cboDatabaseName
        ' 
        Me.cboDatabaseName.AllowHtmlTextInToolTip = DevExpress.Utils.DefaultBoolean.Default
        Me.cboDatabaseName.Location = New System.Drawing.Point(263, 87)
        Me.cboDatabaseName.Name = "cboDatabaseName"
        Me.cboDatabaseName.Properties.AccessibleRole = System.Windows.Forms.AccessibleRole.Default
        Me.cboDatabaseName.Properties.AllowNullInput = DevExpress.Utils.DefaultBoolean.Default
        Me.cboDatabaseName.Properties.Appearance.GradientMode = System.Drawing.Drawing2D.LinearGradientMode.Horizontal
        Me.cboDatabaseName.Properties.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Default
        Me.cboDatabaseName.Properties.Appearance.TextOptions.HotkeyPrefix = DevExpress.Utils.HKeyPrefix.Default
        Me.cboDatabaseName.Properties.Appearance.TextOptions.Trimming = DevExpress.Utils.Trimming.Default
        Me.cboDatabaseName.Properties.Appearance.TextOptions.VAlignment = DevExpress.Utils.VertAlignment.Default
        Me.cboDatabaseName.Properties.Appearance.TextOptions.WordWrap = DevExpress.Utils.WordWrap.Default
        Me.cboDatabaseName.Properties.AppearanceDisabled.GradientMode = System.Drawing.Drawing2D.LinearGradientMode.Horizontal
        Me.cboDatabaseName.Properties.AppearanceDisabled.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Default
        Me.cboDatabaseName.Properties.AppearanceDisabled.TextOptions.HotkeyPrefix = DevExpress.Utils.HKeyPrefix.Default
        Me.cboDatabaseName.Properties.AppearanceDisabled.TextOptions.Trimming = DevExpress.Utils.Trimming.Default
        Me.cboDatabaseName.Properties.AppearanceDisabled.TextOptions.VAlignment = DevExpress.Utils.VertAlignment.Default
        Me.cboDatabaseName.Properties.AppearanceDisabled.TextOptions.WordWrap = DevExpress.Utils.WordWrap.Default
        Me.cboDatabaseName.Properties.AppearanceDropDown.GradientMode = System.Drawing.Drawing2D.LinearGradientMode.Horizontal
        Me.cboDatabaseName.Properties.AppearanceDropDown.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Default
        Me.cboDatabaseName.Properties.AppearanceDropDown.TextOptions.HotkeyPrefix = DevExpress.Utils.HKeyPrefix.Default
        Me.cboDatabaseName.Properties.AppearanceDropDown.TextOptions.Trimming = DevExpress.Utils.Trimming.Default
        Me.cboDatabaseName.Properties.AppearanceDropDown.TextOptions.VAlignment = DevExpress.Utils.VertAlignment.Default
        Me.cboDatabaseName.Properties.AppearanceDropDown.TextOptions.WordWrap = DevExpress.Utils.WordWrap.Default
        Me.cboDatabaseName.Properties.AppearanceFocused.GradientMode = System.Drawing.Drawing2D.LinearGradientMode.Horizontal
        Me.cboDatabaseName.Properties.AppearanceFocused.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Default
        Me.cboDatabaseName.Properties.AppearanceFocused.TextOptions.HotkeyPrefix = DevExpress.Utils.HKeyPrefix.Default
        Me.cboDatabaseName.Properties.AppearanceFocused.TextOptions.Trimming = DevExpress.Utils.Trimming.Default
        Me.cboDatabaseName.Properties.AppearanceFocused.TextOptions.VAlignment = DevExpress.Utils.VertAlignment.Default
        Me.cboDatabaseName.Properties.AppearanceFocused.TextOptions.WordWrap = DevExpress.Utils.WordWrap.Default
        Me.cboDatabaseName.Properties.AppearanceReadOnly.GradientMode = System.Drawing.Drawing2D.LinearGradientMode.Horizontal
        Me.cboDatabaseName.Properties.AppearanceReadOnly.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Default
        Me.cboDatabaseName.Properties.AppearanceReadOnly.TextOptions.HotkeyPrefix = DevExpress.Utils.HKeyPrefix.Default
        Me.cboDatabaseName.Properties.AppearanceReadOnly.TextOptions.Trimming = DevExpress.Utils.Trimming.Default
        Me.cboDatabaseName.Properties.AppearanceReadOnly.TextOptions.VAlignment = DevExpress.Utils.VertAlignment.Default
        Me.cboDatabaseName.Properties.AppearanceReadOnly.TextOptions.WordWrap = DevExpress.Utils.WordWrap.Default
        Me.cboDatabaseName.Properties.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.Default
        SerializableAppearanceObject5.GradientMode = System.Drawing.Drawing2D.LinearGradientMode.Horizontal
        SerializableAppearanceObject5.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Default
        SerializableAppearanceObject5.TextOptions.HotkeyPrefix = DevExpress.Utils.HKeyPrefix.Default
        SerializableAppearanceObject5.TextOptions.Trimming = DevExpress.Utils.Trimming.Default
        SerializableAppearanceObject5.TextOptions.VAlignment = DevExpress.Utils.VertAlignment.Default
        SerializableAppearanceObject5.TextOptions.WordWrap = DevExpress.Utils.WordWrap.Default
        Me.cboDatabaseName.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo, "", -1, True, True, False, DevExpress.XtraEditors.ImageLocation.MiddleCenter, Nothing, New DevExpress.Utils.KeyShortcut(System.Windows.Forms.Keys.None), SerializableAppearanceObject5, "", Nothing, Nothing, True)})
        Me.cboDatabaseName.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Normal
        Me.cboDatabaseName.Properties.EditValueChangedFiringMode = DevExpress.XtraEditors.Controls.EditValueChangedFiringMode.Default
        Me.cboDatabaseName.Properties.ExportMode = DevExpress.XtraEditors.Repository.ExportMode.Default
        Me.cboDatabaseName.Properties.HighlightedItemStyle = DevExpress.XtraEditors.HighlightStyle.Default
        Me.cboDatabaseName.Properties.LookAndFeel.Style = DevExpress.LookAndFeel.LookAndFeelStyle.Skin
        Me.cboDatabaseName.Properties.PopupResizeMode = DevExpress.XtraEditors.Controls.ResizeMode.Default
        Me.cboDatabaseName.Properties.ShowDropDown = DevExpress.XtraEditors.Controls.ShowDropDown.SingleClick
        Me.cboDatabaseName.Properties.TextEditStyle = DevExpress.XtraEditors.Controls.TextEditStyles.Standard
        Me.cboDatabaseName.Size = New System.Drawing.Size(189, 20)
        Me.cboDatabaseName.TabIndex = 1
        Me.cboDatabaseName.ToolTip = "POS database name for Touch series product. Eg: TouchPOS or TouchFNB"
        Me.cboDatabaseName.ToolTipIconType = DevExpress.Utils.ToolTipIconType.Information
        Me.cboDatabaseName.ToolTipTitle = "Database Name"
        ' 
        ' cboSQLServerInstanceName
        ' 
        Me.cboSQLServerInstanceName.AllowHtmlTextInToolTip = DevExpress.Utils.DefaultBoolean.Default
        Me.cboSQLServerInstanceName.Location = New System.Drawing.Point(263, 53)
        Me.cboSQLServerInstanceName.Name = "cboSQLServerInstanceName"
        Me.cboSQLServerInstanceName.Properties.AccessibleRole = System.Windows.Forms.AccessibleRole.Default
        Me.cboSQLServerInstanceName.Properties.AllowNullInput = DevExpress.Utils.DefaultBoolean.Default
        Me.cboSQLServerInstanceName.Properties.Appearance.GradientMode = System.Drawing.Drawing2D.LinearGradientMode.Horizontal
        Me.cboSQLServerInstanceName.Properties.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Default
        Me.cboSQLServerInstanceName.Properties.Appearance.TextOptions.HotkeyPrefix = DevExpress.Utils.HKeyPrefix.Default
        Me.cboSQLServerInstanceName.Properties.Appearance.TextOptions.Trimming = DevExpress.Utils.Trimming.Default
        Me.cboSQLServerInstanceName.Properties.Appearance.TextOptions.VAlignment = DevExpress.Utils.VertAlignment.Default
        Me.cboSQLServerInstanceName.Properties.Appearance.TextOptions.WordWrap = DevExpress.Utils.WordWrap.Default
        Me.cboSQLServerInstanceName.Properties.AppearanceDisabled.GradientMode = System.Drawing.Drawing2D.LinearGradientMode.Horizontal
        Me.cboSQLServerInstanceName.Properties.AppearanceDisabled.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Default
        Me.cboSQLServerInstanceName.Properties.AppearanceDisabled.TextOptions.HotkeyPrefix = DevExpress.Utils.HKeyPrefix.Default
        Me.cboSQLServerInstanceName.Properties.AppearanceDisabled.TextOptions.Trimming = DevExpress.Utils.Trimming.Default
        Me.cboSQLServerInstanceName.Properties.AppearanceDisabled.TextOptions.VAlignment = DevExpress.Utils.VertAlignment.Default
        Me.cboSQLServerInstanceName.Properties.AppearanceDisabled.TextOptions.WordWrap = DevExpress.Utils.WordWrap.Default
        Me.cboSQLServerInstanceName.Properties.AppearanceDropDown.GradientMode = System.Drawing.Drawing2D.LinearGradientMode.Horizontal
        Me.cboSQLServerInstanceName.Properties.AppearanceDropDown.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Default
        Me.cboSQLServerInstanceName.Properties.AppearanceDropDown.TextOptions.HotkeyPrefix = DevExpress.Utils.HKeyPrefix.Default
        Me.cboSQLServerInstanceName.Properties.AppearanceDropDown.TextOptions.Trimming = DevExpress.Utils.Trimming.Default
        Me.cboSQLServerInstanceName.Properties.AppearanceDropDown.TextOptions.VAlignment = DevExpress.Utils.VertAlignment.Default
        Me.cboSQLServerInstanceName.Properties.AppearanceDropDown.TextOptions.WordWrap = DevExpress.Utils.WordWrap.Default
        Me.cboSQLServerInstanceName.Properties.AppearanceFocused.GradientMode = System.Drawing.Drawing2D.LinearGradientMode.Horizontal
        Me.cboSQLServerInstanceName.Properties.AppearanceFocused.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Default
        Me.cboSQLServerInstanceName.Properties.AppearanceFocused.TextOptions.HotkeyPrefix = DevExpress.Utils.HKeyPrefix.Default
        Me.cboSQLServerInstanceName.Properties.AppearanceFocused.TextOptions.Trimming = DevExpress.Utils.Trimming.Default
        Me.cboSQLServerInstanceName.Properties.AppearanceFocused.TextOptions.VAlignment = DevExpress.Utils.VertAlignment.Default
        Me.cboSQLServerInstanceName.Properties.AppearanceFocused.TextOptions.WordWrap = DevExpress.Utils.WordWrap.Default
        Me.cboSQLServerInstanceName.Properties.AppearanceReadOnly.GradientMode = System.Drawing.Drawing2D.LinearGradientMode.Horizontal
        Me.cboSQLServerInstanceName.Properties.AppearanceReadOnly.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Default
        Me.cboSQLServerInstanceName.Properties.AppearanceReadOnly.TextOptions.HotkeyPrefix = DevExpress.Utils.HKeyPrefix.Default
        Me.cboSQLServerInstanceName.Properties.AppearanceReadOnly.TextOptions.Trimming = DevExpress.Utils.Trimming.Default
        Me.cboSQLServerInstanceName.Properties.AppearanceReadOnly.TextOptions.VAlignment = DevExpress.Utils.VertAlignment.Default
        Me.cboSQLServerInstanceName.Properties.AppearanceReadOnly.TextOptions.WordWrap = DevExpress.Utils.WordWrap.Default
        Me.cboSQLServerInstanceName.Properties.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.Default
        SerializableAppearanceObject6.GradientMode = System.Drawing.Drawing2D.LinearGradientMode.Horizontal
        SerializableAppearanceObject6.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Default
        SerializableAppearanceObject6.TextOptions.HotkeyPrefix = DevExpress.Utils.HKeyPrefix.Default
        SerializableAppearanceObject6.TextOptions.Trimming = DevExpress.Utils.Trimming.Default
        SerializableAppearanceObject6.TextOptions.VAlignment = DevExpress.Utils.VertAlignment.Default
        SerializableAppearanceObject6.TextOptions.WordWrap = DevExpress.Utils.WordWrap.Default
        Me.cboSQLServerInstanceName.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo, "", -1, True, True, False, DevExpress.XtraEditors.ImageLocation.MiddleCenter, Nothing, New DevExpress.Utils.KeyShortcut(System.Windows.Forms.Keys.None), SerializableAppearanceObject6, "", Nothing, Nothing, True)})
        Me.cboSQLServerInstanceName.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Normal
        Me.cboSQLServerInstanceName.Properties.EditValueChangedFiringMode = DevExpress.XtraEditors.Controls.EditValueChangedFiringMode.Default
        Me.cboSQLServerInstanceName.Properties.ExportMode = DevExpress.XtraEditors.Repository.ExportMode.Default
        Me.cboSQLServerInstanceName.Properties.HighlightedItemStyle = DevExpress.XtraEditors.HighlightStyle.Default
        Me.cboSQLServerInstanceName.Properties.LookAndFeel.Style = DevExpress.LookAndFeel.LookAndFeelStyle.Skin
        Me.cboSQLServerInstanceName.Properties.PopupResizeMode = DevExpress.XtraEditors.Controls.ResizeMode.Default
        Me.cboSQLServerInstanceName.Properties.ShowDropDown = DevExpress.XtraEditors.Controls.ShowDropDown.SingleClick
        Me.cboSQLServerInstanceName.Properties.TextEditStyle = DevExpress.XtraEditors.Controls.TextEditStyles.Standard
        Me.cboSQLServerInstanceName.Size = New System.Drawing.Size(188, 20)
        Me.cboSQLServerInstanceName.TabIndex = 0
        Me.cboSQLServerInstanceName.ToolTip = "The installed instance name for SmartBizSQL. Usually will be .\Smart or localhost" & _
            "\sqlexpress."
        Me.cboSQLServerInstanceName.ToolTipIconType = DevExpress.Utils.ToolTipIconType.Information
        Me.cboSQLServerInstanceName.ToolTipTitle = "SQL Server Engine Instance Name"
        ' 
        ' lblConnectStatus2
        ' 
        Me.lblConnectStatus2.AllowHtmlTextInToolTip = DevExpress.Utils.DefaultBoolean.Default
        Me.lblConnectStatus2.Appearance.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold)
        Me.lblConnectStatus2.Appearance.ForeColor = System.Drawing.Color.Maroon
        Me.lblConnectStatus2.Appearance.GradientMode = System.Drawing.Drawing2D.LinearGradientMode.Horizontal
        Me.lblConnectStatus2.Appearance.ImageAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.lblConnectStatus2.Appearance.Options.UseFont = True
        Me.lblConnectStatus2.Appearance.Options.UseForeColor = True
        Me.lblConnectStatus2.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Default
        Me.lblConnectStatus2.Appearance.TextOptions.HotkeyPrefix = DevExpress.Utils.HKeyPrefix.Default
        Me.lblConnectStatus2.Appearance.TextOptions.Trimming = DevExpress.Utils.Trimming.Default
        Me.lblConnectStatus2.Appearance.TextOptions.VAlignment = DevExpress.Utils.VertAlignment.Default
        Me.lblConnectStatus2.Appearance.TextOptions.WordWrap = DevExpress.Utils.WordWrap.Default
        Me.lblConnectStatus2.AutoSizeMode = DevExpress.XtraEditors.LabelAutoSizeMode.Default
        Me.lblConnectStatus2.ImageAlignToText = DevExpress.XtraEditors.ImageAlignToText.None
        Me.lblConnectStatus2.LineLocation = DevExpress.XtraEditors.LineLocation.Default
        Me.lblConnectStatus2.LineOrientation = DevExpress.XtraEditors.LabelLineOrientation.Default
        Me.lblConnectStatus2.Location = New System.Drawing.Point(26, 400)
        Me.lblConnectStatus2.LookAndFeel.Style = DevExpress.LookAndFeel.LookAndFeelStyle.Skin
        Me.lblConnectStatus2.Name = "lblConnectStatus2"
        Me.lblConnectStatus2.Size = New System.Drawing.Size(53, 13)
        Me.lblConnectStatus2.TabIndex = 112
        Me.lblConnectStatus2.Text = "Message:"
        Me.lblConnectStatus2.ToolTipIconType = DevExpress.Utils.ToolTipIconType.None
        ' 
        ' LabelControl12
        ' 
        Me.LabelControl12.AllowHtmlTextInToolTip = DevExpress.Utils.DefaultBoolean.Default
        Me.LabelControl12.Appearance.GradientMode = System.Drawing.Drawing2D.LinearGradientMode.Horizontal
        Me.LabelControl12.Appearance.ImageAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.LabelControl12.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Default
        Me.LabelControl12.Appearance.TextOptions.HotkeyPrefix = DevExpress.Utils.HKeyPrefix.Default
        Me.LabelControl12.Appearance.TextOptions.Trimming = DevExpress.Utils.Trimming.Default
        Me.LabelControl12.Appearance.TextOptions.VAlignment = DevExpress.Utils.VertAlignment.Default
        Me.LabelControl12.Appearance.TextOptions.WordWrap = DevExpress.Utils.WordWrap.Default
        Me.LabelControl12.AutoSizeMode = DevExpress.XtraEditors.LabelAutoSizeMode.Default
        Me.LabelControl12.ImageAlignToText = DevExpress.XtraEditors.ImageAlignToText.None
        Me.LabelControl12.LineLocation = DevExpress.XtraEditors.LineLocation.Default
        Me.LabelControl12.LineOrientation = DevExpress.XtraEditors.LabelLineOrientation.Default
        Me.LabelControl12.Location = New System.Drawing.Point(82, 55)
        Me.LabelControl12.LookAndFeel.Style = DevExpress.LookAndFeel.LookAndFeelStyle.Skin
        Me.LabelControl12.Name = "LabelControl12"
        Me.LabelControl12.Size = New System.Drawing.Size(164, 13)
        Me.LabelControl12.TabIndex = 50
        Me.LabelControl12.Text = "SQL Server Engine Instance Name"
        Me.LabelControl12.ToolTipIconType = DevExpress.Utils.ToolTipIconType.None
        ' 
        ' btnSaveStep2Setting
        ' 
        Me.btnSaveStep2Setting.AllowHtmlTextInToolTip = DevExpress.Utils.DefaultBoolean.Default
        Me.btnSaveStep2Setting.Appearance.GradientMode = System.Drawing.Drawing2D.LinearGradientMode.Horizontal
        Me.btnSaveStep2Setting.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Default
        Me.btnSaveStep2Setting.Appearance.TextOptions.HotkeyPrefix = DevExpress.Utils.HKeyPrefix.Default
        Me.btnSaveStep2Setting.Appearance.TextOptions.Trimming = DevExpress.Utils.Trimming.Default
        Me.btnSaveStep2Setting.Appearance.TextOptions.VAlignment = DevExpress.Utils.VertAlignment.Default
        Me.btnSaveStep2Setting.Appearance.TextOptions.WordWrap = DevExpress.Utils.WordWrap.Default
        Me.btnSaveStep2Setting.ButtonStyle = DevExpress.XtraEditors.Controls.BorderStyles.Default
        Me.btnSaveStep2Setting.DialogResult = System.Windows.Forms.DialogResult.None
        Me.btnSaveStep2Setting.Image = My.Resources.Resources.disk_blue_32
        Me.btnSaveStep2Setting.ImageLocation = DevExpress.XtraEditors.ImageLocation.Default
        Me.btnSaveStep2Setting.Location = New System.Drawing.Point(263, 285)
        Me.btnSaveStep2Setting.LookAndFeel.Style = DevExpress.LookAndFeel.LookAndFeelStyle.Skin
        Me.btnSaveStep2Setting.Name = "btnSaveStep2Setting"
        Me.btnSaveStep2Setting.Size = New System.Drawing.Size(188, 46)
        Me.btnSaveStep2Setting.TabIndex = 6
        Me.btnSaveStep2Setting.Text = "Save Setting"
        Me.btnSaveStep2Setting.ToolTip = "Save your current page setting."
        Me.btnSaveStep2Setting.ToolTipIconType = DevExpress.Utils.ToolTipIconType.Information
        Me.btnSaveStep2Setting.ToolTipTitle = "Save Setting"
        ' 
        ' btnTestPOSConnection
        ' 
        Me.btnTestPOSConnection.AllowHtmlTextInToolTip = DevExpress.Utils.DefaultBoolean.Default
        Me.btnTestPOSConnection.Appearance.GradientMode = System.Drawing.Drawing2D.LinearGradientMode.Horizontal
        Me.btnTestPOSConnection.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Default
        Me.btnTestPOSConnection.Appearance.TextOptions.HotkeyPrefix = DevExpress.Utils.HKeyPrefix.Default
        Me.btnTestPOSConnection.Appearance.TextOptions.Trimming = DevExpress.Utils.Trimming.Default
        Me.btnTestPOSConnection.Appearance.TextOptions.VAlignment = DevExpress.Utils.VertAlignment.Default
        Me.btnTestPOSConnection.Appearance.TextOptions.WordWrap = DevExpress.Utils.WordWrap.Default
        Me.btnTestPOSConnection.ButtonStyle = DevExpress.XtraEditors.Controls.BorderStyles.Default
        Me.btnTestPOSConnection.DialogResult = System.Windows.Forms.DialogResult.None
        Me.btnTestPOSConnection.Image = My.Resources.Resources.data_connection_32
        Me.btnTestPOSConnection.ImageLocation = DevExpress.XtraEditors.ImageLocation.Default
        Me.btnTestPOSConnection.Location = New System.Drawing.Point(263, 220)
        Me.btnTestPOSConnection.LookAndFeel.Style = DevExpress.LookAndFeel.LookAndFeelStyle.Skin
        Me.btnTestPOSConnection.Name = "btnTestPOSConnection"
        Me.btnTestPOSConnection.Size = New System.Drawing.Size(188, 46)
        Me.btnTestPOSConnection.TabIndex = 5
        Me.btnTestPOSConnection.Text = "Test Connection"
        Me.btnTestPOSConnection.ToolTip = "Press to test whether is able to connect to POS Database"
        Me.btnTestPOSConnection.ToolTipIconType = DevExpress.Utils.ToolTipIconType.Information
        Me.btnTestPOSConnection.ToolTipTitle = "Test Connection"
        ' 
        ' LabelControl16
        ' 
        Me.LabelControl16.AllowHtmlTextInToolTip = DevExpress.Utils.DefaultBoolean.Default
        Me.LabelControl16.Appearance.GradientMode = System.Drawing.Drawing2D.LinearGradientMode.Horizontal
        Me.LabelControl16.Appearance.ImageAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.LabelControl16.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Default
        Me.LabelControl16.Appearance.TextOptions.HotkeyPrefix = DevExpress.Utils.HKeyPrefix.Default
        Me.LabelControl16.Appearance.TextOptions.Trimming = DevExpress.Utils.Trimming.Default
        Me.LabelControl16.Appearance.TextOptions.VAlignment = DevExpress.Utils.VertAlignment.Default
        Me.LabelControl16.Appearance.TextOptions.WordWrap = DevExpress.Utils.WordWrap.Default
        Me.LabelControl16.AutoSizeMode = DevExpress.XtraEditors.LabelAutoSizeMode.Default
        Me.LabelControl16.ImageAlignToText = DevExpress.XtraEditors.ImageAlignToText.None
        Me.LabelControl16.LineLocation = DevExpress.XtraEditors.LineLocation.Default
        Me.LabelControl16.LineOrientation = DevExpress.XtraEditors.LabelLineOrientation.Default
        Me.LabelControl16.Location = New System.Drawing.Point(82, 160)
        Me.LabelControl16.LookAndFeel.Style = DevExpress.LookAndFeel.LookAndFeelStyle.Skin
        Me.LabelControl16.Name = "LabelControl16"
        Me.LabelControl16.Size = New System.Drawing.Size(46, 13)
        Me.LabelControl16.TabIndex = 46
        Me.LabelControl16.Text = "Password"
        Me.LabelControl16.ToolTipIconType = DevExpress.Utils.ToolTipIconType.None
        ' 
        ' LabelControl15
        ' 
        Me.LabelControl15.AllowHtmlTextInToolTip = DevExpress.Utils.DefaultBoolean.Default
        Me.LabelControl15.Appearance.GradientMode = System.Drawing.Drawing2D.LinearGradientMode.Horizontal
        Me.LabelControl15.Appearance.ImageAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.LabelControl15.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Default
        Me.LabelControl15.Appearance.TextOptions.HotkeyPrefix = DevExpress.Utils.HKeyPrefix.Default
        Me.LabelControl15.Appearance.TextOptions.Trimming = DevExpress.Utils.Trimming.Default
        Me.LabelControl15.Appearance.TextOptions.VAlignment = DevExpress.Utils.VertAlignment.Default
        Me.LabelControl15.Appearance.TextOptions.WordWrap = DevExpress.Utils.WordWrap.Default
        Me.LabelControl15.AutoSizeMode = DevExpress.XtraEditors.LabelAutoSizeMode.Default
        Me.LabelControl15.ImageAlignToText = DevExpress.XtraEditors.ImageAlignToText.None
        Me.LabelControl15.LineLocation = DevExpress.XtraEditors.LineLocation.Default
        Me.LabelControl15.LineOrientation = DevExpress.XtraEditors.LabelLineOrientation.Default
        Me.LabelControl15.Location = New System.Drawing.Point(82, 124)
        Me.LabelControl15.LookAndFeel.Style = DevExpress.LookAndFeel.LookAndFeelStyle.Skin
        Me.LabelControl15.Name = "LabelControl15"
        Me.LabelControl15.Size = New System.Drawing.Size(52, 13)
        Me.LabelControl15.TabIndex = 44
        Me.LabelControl15.Text = "User Name"
        Me.LabelControl15.ToolTipIconType = DevExpress.Utils.ToolTipIconType.None
        ' 
        ' LabelControl14
        ' 
        Me.LabelControl14.AllowHtmlTextInToolTip = DevExpress.Utils.DefaultBoolean.Default
        Me.LabelControl14.Appearance.GradientMode = System.Drawing.Drawing2D.LinearGradientMode.Horizontal
        Me.LabelControl14.Appearance.ImageAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.LabelControl14.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Default
        Me.LabelControl14.Appearance.TextOptions.HotkeyPrefix = DevExpress.Utils.HKeyPrefix.Default
        Me.LabelControl14.Appearance.TextOptions.Trimming = DevExpress.Utils.Trimming.Default
        Me.LabelControl14.Appearance.TextOptions.VAlignment = DevExpress.Utils.VertAlignment.Default
        Me.LabelControl14.Appearance.TextOptions.WordWrap = DevExpress.Utils.WordWrap.Default
        Me.LabelControl14.AutoSizeMode = DevExpress.XtraEditors.LabelAutoSizeMode.Default
        Me.LabelControl14.ImageAlignToText = DevExpress.XtraEditors.ImageAlignToText.None
        Me.LabelControl14.LineLocation = DevExpress.XtraEditors.LineLocation.Default
        Me.LabelControl14.LineOrientation = DevExpress.XtraEditors.LabelLineOrientation.Default
        Me.LabelControl14.Location = New System.Drawing.Point(82, 90)
        Me.LabelControl14.LookAndFeel.Style = DevExpress.LookAndFeel.LookAndFeelStyle.Skin
        Me.LabelControl14.Name = "LabelControl14"
        Me.LabelControl14.Size = New System.Drawing.Size(76, 13)
        Me.LabelControl14.TabIndex = 41
        Me.LabelControl14.Text = "Database Name"
        Me.LabelControl14.ToolTipIconType = DevExpress.Utils.ToolTipIconType.None
        ' 
        ' chkIntegratedSecurity
        ' 
        Me.chkIntegratedSecurity.AllowHtmlTextInToolTip = DevExpress.Utils.DefaultBoolean.Default
        Me.chkIntegratedSecurity.EditValue = "Y"
        Me.chkIntegratedSecurity.Location = New System.Drawing.Point(261, 190)
        Me.chkIntegratedSecurity.Name = "chkIntegratedSecurity"
        Me.chkIntegratedSecurity.Properties.AccessibleRole = System.Windows.Forms.AccessibleRole.Default
        Me.chkIntegratedSecurity.Properties.Appearance.GradientMode = System.Drawing.Drawing2D.LinearGradientMode.Horizontal
        Me.chkIntegratedSecurity.Properties.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Default
        Me.chkIntegratedSecurity.Properties.Appearance.TextOptions.HotkeyPrefix = DevExpress.Utils.HKeyPrefix.Default
        Me.chkIntegratedSecurity.Properties.Appearance.TextOptions.Trimming = DevExpress.Utils.Trimming.Default
        Me.chkIntegratedSecurity.Properties.Appearance.TextOptions.VAlignment = DevExpress.Utils.VertAlignment.Default
        Me.chkIntegratedSecurity.Properties.Appearance.TextOptions.WordWrap = DevExpress.Utils.WordWrap.Default
        Me.chkIntegratedSecurity.Properties.AppearanceDisabled.GradientMode = System.Drawing.Drawing2D.LinearGradientMode.Horizontal
        Me.chkIntegratedSecurity.Properties.AppearanceDisabled.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Default
        Me.chkIntegratedSecurity.Properties.AppearanceDisabled.TextOptions.HotkeyPrefix = DevExpress.Utils.HKeyPrefix.Default
        Me.chkIntegratedSecurity.Properties.AppearanceDisabled.TextOptions.Trimming = DevExpress.Utils.Trimming.Default
        Me.chkIntegratedSecurity.Properties.AppearanceDisabled.TextOptions.VAlignment = DevExpress.Utils.VertAlignment.Default
        Me.chkIntegratedSecurity.Properties.AppearanceDisabled.TextOptions.WordWrap = DevExpress.Utils.WordWrap.Default
        Me.chkIntegratedSecurity.Properties.AppearanceFocused.GradientMode = System.Drawing.Drawing2D.LinearGradientMode.Horizontal
        Me.chkIntegratedSecurity.Properties.AppearanceFocused.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Default
        Me.chkIntegratedSecurity.Properties.AppearanceFocused.TextOptions.HotkeyPrefix = DevExpress.Utils.HKeyPrefix.Default
        Me.chkIntegratedSecurity.Properties.AppearanceFocused.TextOptions.Trimming = DevExpress.Utils.Trimming.Default
        Me.chkIntegratedSecurity.Properties.AppearanceFocused.TextOptions.VAlignment = DevExpress.Utils.VertAlignment.Default
        Me.chkIntegratedSecurity.Properties.AppearanceFocused.TextOptions.WordWrap = DevExpress.Utils.WordWrap.Default
        Me.chkIntegratedSecurity.Properties.AppearanceReadOnly.GradientMode = System.Drawing.Drawing2D.LinearGradientMode.Horizontal
        Me.chkIntegratedSecurity.Properties.AppearanceReadOnly.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Default
        Me.chkIntegratedSecurity.Properties.AppearanceReadOnly.TextOptions.HotkeyPrefix = DevExpress.Utils.HKeyPrefix.Default
        Me.chkIntegratedSecurity.Properties.AppearanceReadOnly.TextOptions.Trimming = DevExpress.Utils.Trimming.Default
        Me.chkIntegratedSecurity.Properties.AppearanceReadOnly.TextOptions.VAlignment = DevExpress.Utils.VertAlignment.Default
        Me.chkIntegratedSecurity.Properties.AppearanceReadOnly.TextOptions.WordWrap = DevExpress.Utils.WordWrap.Default
        Me.chkIntegratedSecurity.Properties.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.NoBorder
        Me.chkIntegratedSecurity.Properties.Caption = "Integrated Security"
        Me.chkIntegratedSecurity.Properties.CheckStyle = DevExpress.XtraEditors.Controls.CheckStyles.Standard
        Me.chkIntegratedSecurity.Properties.EditValueChangedFiringMode = DevExpress.XtraEditors.Controls.EditValueChangedFiringMode.Default
        Me.chkIntegratedSecurity.Properties.ExportMode = DevExpress.XtraEditors.Repository.ExportMode.Default
        Me.chkIntegratedSecurity.Properties.LookAndFeel.Style = DevExpress.LookAndFeel.LookAndFeelStyle.Skin
        Me.chkIntegratedSecurity.Properties.NullStyle = DevExpress.XtraEditors.Controls.StyleIndeterminate.Inactive
        Me.chkIntegratedSecurity.Properties.ValueChecked = "Y"
        Me.chkIntegratedSecurity.Properties.ValueUnchecked = "N"
        Me.chkIntegratedSecurity.Size = New System.Drawing.Size(276, 18)
        Me.chkIntegratedSecurity.TabIndex = 4
        Me.chkIntegratedSecurity.ToolTip = "Checked to login SQL Server instance with integrated security. If checked, no use" & _
            "r name and password needed."
        Me.chkIntegratedSecurity.ToolTipIconType = DevExpress.Utils.ToolTipIconType.Information
        Me.chkIntegratedSecurity.ToolTipTitle = "Integrated Security"
        ' 
        ' txtConnectionString
        ' 
        Me.txtConnectionString.AllowHtmlTextInToolTip = DevExpress.Utils.DefaultBoolean.Default
        Me.txtConnectionString.Location = New System.Drawing.Point(152, 353)
        Me.txtConnectionString.Name = "txtConnectionString"
        Me.txtConnectionString.Properties.AccessibleRole = System.Windows.Forms.AccessibleRole.Default
        Me.txtConnectionString.Properties.AllowNullInput = DevExpress.Utils.DefaultBoolean.Default
        Me.txtConnectionString.Properties.Appearance.GradientMode = System.Drawing.Drawing2D.LinearGradientMode.Horizontal
        Me.txtConnectionString.Properties.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Default
        Me.txtConnectionString.Properties.Appearance.TextOptions.HotkeyPrefix = DevExpress.Utils.HKeyPrefix.Default
        Me.txtConnectionString.Properties.Appearance.TextOptions.Trimming = DevExpress.Utils.Trimming.Default
        Me.txtConnectionString.Properties.Appearance.TextOptions.VAlignment = DevExpress.Utils.VertAlignment.Default
        Me.txtConnectionString.Properties.Appearance.TextOptions.WordWrap = DevExpress.Utils.WordWrap.Default
        Me.txtConnectionString.Properties.AppearanceDisabled.GradientMode = System.Drawing.Drawing2D.LinearGradientMode.Horizontal
        Me.txtConnectionString.Properties.AppearanceDisabled.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Default
        Me.txtConnectionString.Properties.AppearanceDisabled.TextOptions.HotkeyPrefix = DevExpress.Utils.HKeyPrefix.Default
        Me.txtConnectionString.Properties.AppearanceDisabled.TextOptions.Trimming = DevExpress.Utils.Trimming.Default
        Me.txtConnectionString.Properties.AppearanceDisabled.TextOptions.VAlignment = DevExpress.Utils.VertAlignment.Default
        Me.txtConnectionString.Properties.AppearanceDisabled.TextOptions.WordWrap = DevExpress.Utils.WordWrap.Default
        Me.txtConnectionString.Properties.AppearanceFocused.GradientMode = System.Drawing.Drawing2D.LinearGradientMode.Horizontal
        Me.txtConnectionString.Properties.AppearanceFocused.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Default
        Me.txtConnectionString.Properties.AppearanceFocused.TextOptions.HotkeyPrefix = DevExpress.Utils.HKeyPrefix.Default
        Me.txtConnectionString.Properties.AppearanceFocused.TextOptions.Trimming = DevExpress.Utils.Trimming.Default
        Me.txtConnectionString.Properties.AppearanceFocused.TextOptions.VAlignment = DevExpress.Utils.VertAlignment.Default
        Me.txtConnectionString.Properties.AppearanceFocused.TextOptions.WordWrap = DevExpress.Utils.WordWrap.Default
        Me.txtConnectionString.Properties.AppearanceReadOnly.GradientMode = System.Drawing.Drawing2D.LinearGradientMode.Horizontal
        Me.txtConnectionString.Properties.AppearanceReadOnly.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Default
        Me.txtConnectionString.Properties.AppearanceReadOnly.TextOptions.HotkeyPrefix = DevExpress.Utils.HKeyPrefix.Default
        Me.txtConnectionString.Properties.AppearanceReadOnly.TextOptions.Trimming = DevExpress.Utils.Trimming.Default
        Me.txtConnectionString.Properties.AppearanceReadOnly.TextOptions.VAlignment = DevExpress.Utils.VertAlignment.Default
        Me.txtConnectionString.Properties.AppearanceReadOnly.TextOptions.WordWrap = DevExpress.Utils.WordWrap.Default
        Me.txtConnectionString.Properties.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.Default
        Me.txtConnectionString.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Normal
        Me.txtConnectionString.Properties.EditValueChangedFiringMode = DevExpress.XtraEditors.Controls.EditValueChangedFiringMode.Default
        Me.txtConnectionString.Properties.ExportMode = DevExpress.XtraEditors.Repository.ExportMode.Default
        Me.txtConnectionString.Properties.LookAndFeel.Style = DevExpress.LookAndFeel.LookAndFeelStyle.Skin
        Me.txtConnectionString.Properties.Mask.AutoComplete = DevExpress.XtraEditors.Mask.AutoCompleteType.Default
        Me.txtConnectionString.Properties.Mask.MaskType = DevExpress.XtraEditors.Mask.MaskType.None
        Me.txtConnectionString.Properties.ReadOnly = True
        Me.txtConnectionString.Size = New System.Drawing.Size(423, 20)
        Me.txtConnectionString.TabIndex = 45
        Me.txtConnectionString.ToolTipIconType = DevExpress.Utils.ToolTipIconType.None
        Me.txtConnectionString.Visible = False
        ' 
        ' txtPassword
        ' 
        Me.txtPassword.AllowHtmlTextInToolTip = DevExpress.Utils.DefaultBoolean.Default
        Me.txtPassword.Location = New System.Drawing.Point(264, 157)
        Me.txtPassword.Name = "txtPassword"
        Me.txtPassword.Properties.AccessibleRole = System.Windows.Forms.AccessibleRole.Default
        Me.txtPassword.Properties.AllowNullInput = DevExpress.Utils.DefaultBoolean.Default
        Me.txtPassword.Properties.Appearance.GradientMode = System.Drawing.Drawing2D.LinearGradientMode.Horizontal
        Me.txtPassword.Properties.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Default
        Me.txtPassword.Properties.Appearance.TextOptions.HotkeyPrefix = DevExpress.Utils.HKeyPrefix.Default
        Me.txtPassword.Properties.Appearance.TextOptions.Trimming = DevExpress.Utils.Trimming.Default
        Me.txtPassword.Properties.Appearance.TextOptions.VAlignment = DevExpress.Utils.VertAlignment.Default
        Me.txtPassword.Properties.Appearance.TextOptions.WordWrap = DevExpress.Utils.WordWrap.Default
        Me.txtPassword.Properties.AppearanceDisabled.GradientMode = System.Drawing.Drawing2D.LinearGradientMode.Horizontal
    End Sub

End Class
