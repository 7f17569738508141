<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class SmartSyncControlBase
    Inherits SmartSyncControl

    'Control overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(SmartSyncControlBase))
        Dim SerializableAppearanceObject2 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Me.gcMain = New DevExpress.XtraEditors.GroupControl()
        Me.btnProcessState = New DevExpress.XtraEditors.SimpleButton()
        Me.imgListProcessState = New System.Windows.Forms.ImageList(Me.components)
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.txtSyncAutoRunInMinute = New DevExpress.XtraEditors.SpinEdit()
        Me.chkSyncAutoRunEnabled = New DevExpress.XtraEditors.CheckEdit()
        Me.lblNextProcessTime = New DevExpress.XtraEditors.LabelControl()
        Me.pbarMaster = New DevExpress.XtraEditors.ProgressBarControl()
        Me.tmrMain = New System.Windows.Forms.Timer(Me.components)
        CType(Me.gcMain, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.gcMain.SuspendLayout()
        CType(Me.txtSyncAutoRunInMinute.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.chkSyncAutoRunEnabled.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pbarMaster.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'gcMain
        '
        Me.gcMain.Appearance.GradientMode = System.Drawing.Drawing2D.LinearGradientMode.Horizontal
        Me.gcMain.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.[Default]
        Me.gcMain.Appearance.TextOptions.HotkeyPrefix = DevExpress.Utils.HKeyPrefix.[Default]
        Me.gcMain.Appearance.TextOptions.Trimming = DevExpress.Utils.Trimming.[Default]
        Me.gcMain.Appearance.TextOptions.VAlignment = DevExpress.Utils.VertAlignment.[Default]
        Me.gcMain.Appearance.TextOptions.WordWrap = DevExpress.Utils.WordWrap.[Default]
        Me.gcMain.AppearanceCaption.GradientMode = System.Drawing.Drawing2D.LinearGradientMode.Horizontal
        Me.gcMain.AppearanceCaption.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.[Default]
        Me.gcMain.AppearanceCaption.TextOptions.HotkeyPrefix = DevExpress.Utils.HKeyPrefix.[Default]
        Me.gcMain.AppearanceCaption.TextOptions.Trimming = DevExpress.Utils.Trimming.[Default]
        Me.gcMain.AppearanceCaption.TextOptions.VAlignment = DevExpress.Utils.VertAlignment.[Default]
        Me.gcMain.AppearanceCaption.TextOptions.WordWrap = DevExpress.Utils.WordWrap.[Default]
        Me.gcMain.CaptionImageLocation = DevExpress.Utils.GroupElementLocation.[Default]
        Me.gcMain.CaptionLocation = DevExpress.Utils.Locations.[Default]
        Me.gcMain.ContentImageAlignment = System.Drawing.ContentAlignment.MiddleCenter
        Me.gcMain.Controls.Add(Me.btnProcessState)
        Me.gcMain.Controls.Add(Me.Label2)
        Me.gcMain.Controls.Add(Me.Label1)
        Me.gcMain.Controls.Add(Me.txtSyncAutoRunInMinute)
        Me.gcMain.Controls.Add(Me.chkSyncAutoRunEnabled)
        Me.gcMain.Controls.Add(Me.lblNextProcessTime)
        Me.gcMain.Controls.Add(Me.pbarMaster)
        Me.gcMain.Dock = System.Windows.Forms.DockStyle.Fill
        Me.gcMain.Location = New System.Drawing.Point(0, 0)
        Me.gcMain.LookAndFeel.Style = DevExpress.LookAndFeel.LookAndFeelStyle.Skin
        Me.gcMain.Name = "gcMain"
        Me.gcMain.Size = New System.Drawing.Size(180, 150)
        Me.gcMain.TabIndex = 1
        Me.gcMain.Text = "<Place your title here>"
        '
        'btnProcessState
        '
        Me.btnProcessState.AllowHtmlTextInToolTip = DevExpress.Utils.DefaultBoolean.[Default]
        Me.btnProcessState.Appearance.GradientMode = System.Drawing.Drawing2D.LinearGradientMode.Horizontal
        Me.btnProcessState.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.[Default]
        Me.btnProcessState.Appearance.TextOptions.HotkeyPrefix = DevExpress.Utils.HKeyPrefix.[Default]
        Me.btnProcessState.Appearance.TextOptions.Trimming = DevExpress.Utils.Trimming.[Default]
        Me.btnProcessState.Appearance.TextOptions.VAlignment = DevExpress.Utils.VertAlignment.[Default]
        Me.btnProcessState.Appearance.TextOptions.WordWrap = DevExpress.Utils.WordWrap.[Default]
        Me.btnProcessState.ButtonStyle = DevExpress.XtraEditors.Controls.BorderStyles.[Default]
        Me.btnProcessState.DialogResult = System.Windows.Forms.DialogResult.None
        Me.btnProcessState.ImageIndex = 2
        Me.btnProcessState.ImageList = Me.imgListProcessState
        Me.btnProcessState.ImageLocation = DevExpress.XtraEditors.ImageLocation.MiddleCenter
        Me.btnProcessState.Location = New System.Drawing.Point(150, 25)
        Me.btnProcessState.LookAndFeel.Style = DevExpress.LookAndFeel.LookAndFeelStyle.Skin
        Me.btnProcessState.Name = "btnProcessState"
        Me.btnProcessState.Size = New System.Drawing.Size(27, 23)
        Me.btnProcessState.TabIndex = 8
        Me.btnProcessState.ToolTipIconType = DevExpress.Utils.ToolTipIconType.None
        Me.btnProcessState.ToolTipTitle = "Click to check process status"
        '
        'imgListProcessState
        '
        Me.imgListProcessState.ImageStream = CType(resources.GetObject("imgListProcessState.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.imgListProcessState.TransparentColor = System.Drawing.Color.Transparent
        Me.imgListProcessState.Images.SetKeyName(0, "pawn_glass_green.png")
        Me.imgListProcessState.Images.SetKeyName(1, "pawn_glass_red.png")
        Me.imgListProcessState.Images.SetKeyName(2, "stopwatch_run.png")
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(14, 52)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(35, 13)
        Me.Label2.TabIndex = 7
        Me.Label2.Text = "Every"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(123, 52)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(44, 13)
        Me.Label1.TabIndex = 6
        Me.Label1.Text = "Minutes"
        '
        'txtSyncAutoRunInMinute
        '
        Me.txtSyncAutoRunInMinute.AllowHtmlTextInToolTip = DevExpress.Utils.DefaultBoolean.[Default]
        Me.txtSyncAutoRunInMinute.EditValue = New Decimal(New Integer() {0, 0, 0, 0})
        Me.txtSyncAutoRunInMinute.Location = New System.Drawing.Point(55, 49)
        Me.txtSyncAutoRunInMinute.Name = "txtSyncAutoRunInMinute"
        Me.txtSyncAutoRunInMinute.Properties.AccessibleRole = System.Windows.Forms.AccessibleRole.Default
        Me.txtSyncAutoRunInMinute.Properties.AllowNullInput = DevExpress.Utils.DefaultBoolean.[Default]
        Me.txtSyncAutoRunInMinute.Properties.Appearance.GradientMode = System.Drawing.Drawing2D.LinearGradientMode.Horizontal
        Me.txtSyncAutoRunInMinute.Properties.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.[Default]
        Me.txtSyncAutoRunInMinute.Properties.Appearance.TextOptions.HotkeyPrefix = DevExpress.Utils.HKeyPrefix.[Default]
        Me.txtSyncAutoRunInMinute.Properties.Appearance.TextOptions.Trimming = DevExpress.Utils.Trimming.[Default]
        Me.txtSyncAutoRunInMinute.Properties.Appearance.TextOptions.VAlignment = DevExpress.Utils.VertAlignment.[Default]
        Me.txtSyncAutoRunInMinute.Properties.Appearance.TextOptions.WordWrap = DevExpress.Utils.WordWrap.[Default]
        Me.txtSyncAutoRunInMinute.Properties.AppearanceDisabled.GradientMode = System.Drawing.Drawing2D.LinearGradientMode.Horizontal
        Me.txtSyncAutoRunInMinute.Properties.AppearanceDisabled.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.[Default]
        Me.txtSyncAutoRunInMinute.Properties.AppearanceDisabled.TextOptions.HotkeyPrefix = DevExpress.Utils.HKeyPrefix.[Default]
        Me.txtSyncAutoRunInMinute.Properties.AppearanceDisabled.TextOptions.Trimming = DevExpress.Utils.Trimming.[Default]
        Me.txtSyncAutoRunInMinute.Properties.AppearanceDisabled.TextOptions.VAlignment = DevExpress.Utils.VertAlignment.[Default]
        Me.txtSyncAutoRunInMinute.Properties.AppearanceDisabled.TextOptions.WordWrap = DevExpress.Utils.WordWrap.[Default]
        Me.txtSyncAutoRunInMinute.Properties.AppearanceFocused.GradientMode = System.Drawing.Drawing2D.LinearGradientMode.Horizontal
        Me.txtSyncAutoRunInMinute.Properties.AppearanceFocused.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.[Default]
        Me.txtSyncAutoRunInMinute.Properties.AppearanceFocused.TextOptions.HotkeyPrefix = DevExpress.Utils.HKeyPrefix.[Default]
        Me.txtSyncAutoRunInMinute.Properties.AppearanceFocused.TextOptions.Trimming = DevExpress.Utils.Trimming.[Default]
        Me.txtSyncAutoRunInMinute.Properties.AppearanceFocused.TextOptions.VAlignment = DevExpress.Utils.VertAlignment.[Default]
        Me.txtSyncAutoRunInMinute.Properties.AppearanceFocused.TextOptions.WordWrap = DevExpress.Utils.WordWrap.[Default]
        Me.txtSyncAutoRunInMinute.Properties.AppearanceReadOnly.GradientMode = System.Drawing.Drawing2D.LinearGradientMode.Horizontal
        Me.txtSyncAutoRunInMinute.Properties.AppearanceReadOnly.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.[Default]
        Me.txtSyncAutoRunInMinute.Properties.AppearanceReadOnly.TextOptions.HotkeyPrefix = DevExpress.Utils.HKeyPrefix.[Default]
        Me.txtSyncAutoRunInMinute.Properties.AppearanceReadOnly.TextOptions.Trimming = DevExpress.Utils.Trimming.[Default]
        Me.txtSyncAutoRunInMinute.Properties.AppearanceReadOnly.TextOptions.VAlignment = DevExpress.Utils.VertAlignment.[Default]
        Me.txtSyncAutoRunInMinute.Properties.AppearanceReadOnly.TextOptions.WordWrap = DevExpress.Utils.WordWrap.[Default]
        Me.txtSyncAutoRunInMinute.Properties.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.[Default]
        SerializableAppearanceObject2.GradientMode = System.Drawing.Drawing2D.LinearGradientMode.Horizontal
        SerializableAppearanceObject2.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.[Default]
        SerializableAppearanceObject2.TextOptions.HotkeyPrefix = DevExpress.Utils.HKeyPrefix.[Default]
        SerializableAppearanceObject2.TextOptions.Trimming = DevExpress.Utils.Trimming.[Default]
        SerializableAppearanceObject2.TextOptions.VAlignment = DevExpress.Utils.VertAlignment.[Default]
        SerializableAppearanceObject2.TextOptions.WordWrap = DevExpress.Utils.WordWrap.[Default]
        Me.txtSyncAutoRunInMinute.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo, "", -1, True, True, False, DevExpress.XtraEditors.ImageLocation.MiddleCenter, Nothing, New DevExpress.Utils.KeyShortcut(System.Windows.Forms.Keys.None), SerializableAppearanceObject2, "", Nothing, Nothing, True)})
        Me.txtSyncAutoRunInMinute.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Normal
        Me.txtSyncAutoRunInMinute.Properties.EditValueChangedFiringMode = DevExpress.XtraEditors.Controls.EditValueChangedFiringMode.Buffered
        Me.txtSyncAutoRunInMinute.Properties.ExportMode = DevExpress.XtraEditors.Repository.ExportMode.Default
        Me.txtSyncAutoRunInMinute.Properties.IsFloatValue = False
        Me.txtSyncAutoRunInMinute.Properties.LookAndFeel.Style = DevExpress.LookAndFeel.LookAndFeelStyle.Skin
        Me.txtSyncAutoRunInMinute.Properties.Mask.AutoComplete = DevExpress.XtraEditors.Mask.AutoCompleteType.Default
        Me.txtSyncAutoRunInMinute.Properties.Mask.EditMask = "N00"
        Me.txtSyncAutoRunInMinute.Properties.Mask.MaskType = DevExpress.XtraEditors.Mask.MaskType.Numeric
        Me.txtSyncAutoRunInMinute.Properties.SpinStyle = DevExpress.XtraEditors.Controls.SpinStyles.Vertical
        Me.txtSyncAutoRunInMinute.Properties.TextEditStyle = DevExpress.XtraEditors.Controls.TextEditStyles.Standard
        Me.txtSyncAutoRunInMinute.Size = New System.Drawing.Size(62, 20)
        Me.txtSyncAutoRunInMinute.TabIndex = 5
        Me.txtSyncAutoRunInMinute.ToolTipIconType = DevExpress.Utils.ToolTipIconType.None
        '
        'chkSyncAutoRunEnabled
        '
        Me.chkSyncAutoRunEnabled.AllowHtmlTextInToolTip = DevExpress.Utils.DefaultBoolean.[Default]
        Me.chkSyncAutoRunEnabled.Location = New System.Drawing.Point(5, 31)
        Me.chkSyncAutoRunEnabled.Name = "chkSyncAutoRunEnabled"
        Me.chkSyncAutoRunEnabled.Properties.AccessibleRole = System.Windows.Forms.AccessibleRole.Default
        Me.chkSyncAutoRunEnabled.Properties.Appearance.GradientMode = System.Drawing.Drawing2D.LinearGradientMode.Horizontal
        Me.chkSyncAutoRunEnabled.Properties.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.[Default]
        Me.chkSyncAutoRunEnabled.Properties.Appearance.TextOptions.HotkeyPrefix = DevExpress.Utils.HKeyPrefix.[Default]
        Me.chkSyncAutoRunEnabled.Properties.Appearance.TextOptions.Trimming = DevExpress.Utils.Trimming.[Default]
        Me.chkSyncAutoRunEnabled.Properties.Appearance.TextOptions.VAlignment = DevExpress.Utils.VertAlignment.[Default]
        Me.chkSyncAutoRunEnabled.Properties.Appearance.TextOptions.WordWrap = DevExpress.Utils.WordWrap.[Default]
        Me.chkSyncAutoRunEnabled.Properties.AppearanceDisabled.GradientMode = System.Drawing.Drawing2D.LinearGradientMode.Horizontal
        Me.chkSyncAutoRunEnabled.Properties.AppearanceDisabled.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.[Default]
        Me.chkSyncAutoRunEnabled.Properties.AppearanceDisabled.TextOptions.HotkeyPrefix = DevExpress.Utils.HKeyPrefix.[Default]
        Me.chkSyncAutoRunEnabled.Properties.AppearanceDisabled.TextOptions.Trimming = DevExpress.Utils.Trimming.[Default]
        Me.chkSyncAutoRunEnabled.Properties.AppearanceDisabled.TextOptions.VAlignment = DevExpress.Utils.VertAlignment.[Default]
        Me.chkSyncAutoRunEnabled.Properties.AppearanceDisabled.TextOptions.WordWrap = DevExpress.Utils.WordWrap.[Default]
        Me.chkSyncAutoRunEnabled.Properties.AppearanceFocused.GradientMode = System.Drawing.Drawing2D.LinearGradientMode.Horizontal
        Me.chkSyncAutoRunEnabled.Properties.AppearanceFocused.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.[Default]
        Me.chkSyncAutoRunEnabled.Properties.AppearanceFocused.TextOptions.HotkeyPrefix = DevExpress.Utils.HKeyPrefix.[Default]
        Me.chkSyncAutoRunEnabled.Properties.AppearanceFocused.TextOptions.Trimming = DevExpress.Utils.Trimming.[Default]
        Me.chkSyncAutoRunEnabled.Properties.AppearanceFocused.TextOptions.VAlignment = DevExpress.Utils.VertAlignment.[Default]
        Me.chkSyncAutoRunEnabled.Properties.AppearanceFocused.TextOptions.WordWrap = DevExpress.Utils.WordWrap.[Default]
        Me.chkSyncAutoRunEnabled.Properties.AppearanceReadOnly.GradientMode = System.Drawing.Drawing2D.LinearGradientMode.Horizontal
        Me.chkSyncAutoRunEnabled.Properties.AppearanceReadOnly.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.[Default]
        Me.chkSyncAutoRunEnabled.Properties.AppearanceReadOnly.TextOptions.HotkeyPrefix = DevExpress.Utils.HKeyPrefix.[Default]
        Me.chkSyncAutoRunEnabled.Properties.AppearanceReadOnly.TextOptions.Trimming = DevExpress.Utils.Trimming.[Default]
        Me.chkSyncAutoRunEnabled.Properties.AppearanceReadOnly.TextOptions.VAlignment = DevExpress.Utils.VertAlignment.[Default]
        Me.chkSyncAutoRunEnabled.Properties.AppearanceReadOnly.TextOptions.WordWrap = DevExpress.Utils.WordWrap.[Default]
        Me.chkSyncAutoRunEnabled.Properties.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.NoBorder
        Me.chkSyncAutoRunEnabled.Properties.Caption = "Auto run enabled"
        Me.chkSyncAutoRunEnabled.Properties.CheckStyle = DevExpress.XtraEditors.Controls.CheckStyles.UserDefined
        Me.chkSyncAutoRunEnabled.Properties.EditValueChangedFiringMode = DevExpress.XtraEditors.Controls.EditValueChangedFiringMode.Default
        Me.chkSyncAutoRunEnabled.Properties.ExportMode = DevExpress.XtraEditors.Repository.ExportMode.Default
        Me.chkSyncAutoRunEnabled.Properties.LookAndFeel.Style = DevExpress.LookAndFeel.LookAndFeelStyle.Skin
        Me.chkSyncAutoRunEnabled.Properties.NullStyle = DevExpress.XtraEditors.Controls.StyleIndeterminate.Unchecked
        Me.chkSyncAutoRunEnabled.Properties.ValueChecked = "Y"
        Me.chkSyncAutoRunEnabled.Properties.ValueUnchecked = "N"
        Me.chkSyncAutoRunEnabled.Size = New System.Drawing.Size(150, 19)
        Me.chkSyncAutoRunEnabled.TabIndex = 4
        Me.chkSyncAutoRunEnabled.ToolTipIconType = DevExpress.Utils.ToolTipIconType.None
        '
        'lblNextProcessTime
        '
        Me.lblNextProcessTime.AllowHtmlTextInToolTip = DevExpress.Utils.DefaultBoolean.[Default]
        Me.lblNextProcessTime.Appearance.GradientMode = System.Drawing.Drawing2D.LinearGradientMode.Horizontal
        Me.lblNextProcessTime.Appearance.ImageAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.lblNextProcessTime.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.[Default]
        Me.lblNextProcessTime.Appearance.TextOptions.HotkeyPrefix = DevExpress.Utils.HKeyPrefix.[Default]
        Me.lblNextProcessTime.Appearance.TextOptions.Trimming = DevExpress.Utils.Trimming.[Default]
        Me.lblNextProcessTime.Appearance.TextOptions.VAlignment = DevExpress.Utils.VertAlignment.[Default]
        Me.lblNextProcessTime.Appearance.TextOptions.WordWrap = DevExpress.Utils.WordWrap.[Default]
        Me.lblNextProcessTime.AutoSizeMode = DevExpress.XtraEditors.LabelAutoSizeMode.[Default]
        Me.lblNextProcessTime.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.lblNextProcessTime.ImageAlignToText = DevExpress.XtraEditors.ImageAlignToText.None
        Me.lblNextProcessTime.LineLocation = DevExpress.XtraEditors.LineLocation.[Default]
        Me.lblNextProcessTime.LineOrientation = DevExpress.XtraEditors.LabelLineOrientation.[Default]
        Me.lblNextProcessTime.Location = New System.Drawing.Point(2, 117)
        Me.lblNextProcessTime.LookAndFeel.Style = DevExpress.LookAndFeel.LookAndFeelStyle.Skin
        Me.lblNextProcessTime.Name = "lblNextProcessTime"
        Me.lblNextProcessTime.Size = New System.Drawing.Size(102, 13)
        Me.lblNextProcessTime.TabIndex = 3
        Me.lblNextProcessTime.Text = "<Next process time>"
        Me.lblNextProcessTime.ToolTipIconType = DevExpress.Utils.ToolTipIconType.None
        '
        'pbarMaster
        '
        Me.pbarMaster.AllowHtmlTextInToolTip = DevExpress.Utils.DefaultBoolean.[Default]
        Me.pbarMaster.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.pbarMaster.Location = New System.Drawing.Point(2, 130)
        Me.pbarMaster.Name = "pbarMaster"
        Me.pbarMaster.Properties.AccessibleRole = System.Windows.Forms.AccessibleRole.Default
        Me.pbarMaster.Properties.Appearance.GradientMode = System.Drawing.Drawing2D.LinearGradientMode.Horizontal
        Me.pbarMaster.Properties.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.[Default]
        Me.pbarMaster.Properties.Appearance.TextOptions.HotkeyPrefix = DevExpress.Utils.HKeyPrefix.[Default]
        Me.pbarMaster.Properties.Appearance.TextOptions.Trimming = DevExpress.Utils.Trimming.[Default]
        Me.pbarMaster.Properties.Appearance.TextOptions.VAlignment = DevExpress.Utils.VertAlignment.[Default]
        Me.pbarMaster.Properties.Appearance.TextOptions.WordWrap = DevExpress.Utils.WordWrap.[Default]
        Me.pbarMaster.Properties.AppearanceDisabled.GradientMode = System.Drawing.Drawing2D.LinearGradientMode.Horizontal
        Me.pbarMaster.Properties.AppearanceDisabled.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.[Default]
        Me.pbarMaster.Properties.AppearanceDisabled.TextOptions.HotkeyPrefix = DevExpress.Utils.HKeyPrefix.[Default]
        Me.pbarMaster.Properties.AppearanceDisabled.TextOptions.Trimming = DevExpress.Utils.Trimming.[Default]
        Me.pbarMaster.Properties.AppearanceDisabled.TextOptions.VAlignment = DevExpress.Utils.VertAlignment.[Default]
        Me.pbarMaster.Properties.AppearanceDisabled.TextOptions.WordWrap = DevExpress.Utils.WordWrap.[Default]
        Me.pbarMaster.Properties.AppearanceFocused.GradientMode = System.Drawing.Drawing2D.LinearGradientMode.Horizontal
        Me.pbarMaster.Properties.AppearanceFocused.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.[Default]
        Me.pbarMaster.Properties.AppearanceFocused.TextOptions.HotkeyPrefix = DevExpress.Utils.HKeyPrefix.[Default]
        Me.pbarMaster.Properties.AppearanceFocused.TextOptions.Trimming = DevExpress.Utils.Trimming.[Default]
        Me.pbarMaster.Properties.AppearanceFocused.TextOptions.VAlignment = DevExpress.Utils.VertAlignment.[Default]
        Me.pbarMaster.Properties.AppearanceFocused.TextOptions.WordWrap = DevExpress.Utils.WordWrap.[Default]
        Me.pbarMaster.Properties.AppearanceReadOnly.GradientMode = System.Drawing.Drawing2D.LinearGradientMode.Horizontal
        Me.pbarMaster.Properties.AppearanceReadOnly.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.[Default]
        Me.pbarMaster.Properties.AppearanceReadOnly.TextOptions.HotkeyPrefix = DevExpress.Utils.HKeyPrefix.[Default]
        Me.pbarMaster.Properties.AppearanceReadOnly.TextOptions.Trimming = DevExpress.Utils.Trimming.[Default]
        Me.pbarMaster.Properties.AppearanceReadOnly.TextOptions.VAlignment = DevExpress.Utils.VertAlignment.[Default]
        Me.pbarMaster.Properties.AppearanceReadOnly.TextOptions.WordWrap = DevExpress.Utils.WordWrap.[Default]
        Me.pbarMaster.Properties.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.[Default]
        Me.pbarMaster.Properties.EditValueChangedFiringMode = DevExpress.XtraEditors.Controls.EditValueChangedFiringMode.Default
        Me.pbarMaster.Properties.ExportMode = DevExpress.XtraEditors.Repository.ExportMode.Default
        Me.pbarMaster.Properties.LookAndFeel.Style = DevExpress.LookAndFeel.LookAndFeelStyle.Skin
        Me.pbarMaster.Properties.ProgressKind = DevExpress.XtraEditors.Controls.ProgressKind.Horizontal
        Me.pbarMaster.Properties.ProgressViewStyle = DevExpress.XtraEditors.Controls.ProgressViewStyle.Solid
        Me.pbarMaster.Properties.ShowTitle = True
        Me.pbarMaster.Size = New System.Drawing.Size(176, 18)
        Me.pbarMaster.TabIndex = 1
        Me.pbarMaster.ToolTipIconType = DevExpress.Utils.ToolTipIconType.None
        '
        'tmrMain
        '
        Me.tmrMain.Enabled = True
        Me.tmrMain.Interval = 1000
        '
        'SmartSyncControlBase
        '
        Me.Appearance.GradientMode = System.Drawing.Drawing2D.LinearGradientMode.Horizontal
        Me.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.[Default]
        Me.Appearance.TextOptions.HotkeyPrefix = DevExpress.Utils.HKeyPrefix.[Default]
        Me.Appearance.TextOptions.Trimming = DevExpress.Utils.Trimming.[Default]
        Me.Appearance.TextOptions.VAlignment = DevExpress.Utils.VertAlignment.[Default]
        Me.Appearance.TextOptions.WordWrap = DevExpress.Utils.WordWrap.[Default]
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.Controls.Add(Me.gcMain)
        Me.LookAndFeel.Style = DevExpress.LookAndFeel.LookAndFeelStyle.Skin
        Me.Name = "SmartSyncControlBase"
        Me.ProcessAutoRunInMinute = 60
        CType(Me.gcMain, System.ComponentModel.ISupportInitialize).EndInit()
        Me.gcMain.ResumeLayout(False)
        Me.gcMain.PerformLayout()
        CType(Me.txtSyncAutoRunInMinute.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.chkSyncAutoRunEnabled.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pbarMaster.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Public WithEvents gcMain As DevExpress.XtraEditors.GroupControl
    Public WithEvents tmrMain As System.Windows.Forms.Timer
    Public WithEvents lblNextProcessTime As DevExpress.XtraEditors.LabelControl
    Friend WithEvents chkSyncAutoRunEnabled As DevExpress.XtraEditors.CheckEdit
    Public WithEvents txtSyncAutoRunInMinute As DevExpress.XtraEditors.SpinEdit
    Public WithEvents Label1 As System.Windows.Forms.Label
    Public WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents imgListProcessState As System.Windows.Forms.ImageList
    Public WithEvents btnProcessState As DevExpress.XtraEditors.SimpleButton
    Public WithEvents pbarMaster As DevExpress.XtraEditors.ProgressBarControl
End Class
