' Stands in for DevExpress: utility types, look-and-feel, skins and the shared enums.
' Appearance, skin and look-and-feel settings are kept as plain values; only a few
' appearance options (font, colours) are applied to the controls that carry them.
Imports System.ComponentModel
Imports System.Drawing
Imports System.Windows.Forms

Namespace DevExpress.Utils
    Public Enum DefaultBoolean
        [Default]
        [True]
        [False]
    End Enum
    Public Enum EditorShowMode
        [Default]
    End Enum
    Public Enum FormatType
        None
    End Enum
    Public Enum GroupElementLocation
        [Default]
    End Enum
    Public Enum HKeyPrefix
        [Default]
    End Enum
    Public Enum HorzAlignment
        [Default]
        Near
    End Enum
    Public Enum Locations
        [Default]
    End Enum
    Public Enum ToolTipIconType
        None
        Hand
        Information
        WindLogo
        WindowsXP
    End Enum
    Public Enum Trimming
        [Default]
    End Enum
    Public Enum VertAlignment
        [Default]
    End Enum
    Public Enum WordWrap
        [Default]
    End Enum

    ''' <summary>A keyboard shortcut of an editor button.</summary>
    Public Class KeyShortcut
        Friend ReadOnly Key As Keys
        Public Sub New(key As Keys)
            Me.Key = key
        End Sub
    End Class

    Public Class TextOptions
        Public Property HAlignment As HorzAlignment
        Public Property HotkeyPrefix As HKeyPrefix
        Public Property Trimming As Trimming
        Public Property VAlignment As VertAlignment
        Public Property WordWrap As WordWrap
    End Class

    Public Class AppearanceOptions
        Public Property UseBackColor As Boolean
        Public Property UseFont As Boolean
        Public Property UseForeColor As Boolean
    End Class

    Public Class AppearanceObject
        Public Property BackColor As Color
        Public Property ForeColor As Color
        Public Property Font As Font
        Public Property GradientMode As Drawing2D.LinearGradientMode
        Public Property ImageAlign As ContentAlignment
        Public ReadOnly Property Options As New AppearanceOptions
        Public ReadOnly Property TextOptions As New TextOptions

        ''' <summary>Puts the font and colours whose Use* option is on onto a control.</summary>
        Friend Sub ApplyTo(c As Control)
            If Options.UseFont AndAlso Font IsNot Nothing Then c.Font = Font
            If Options.UseForeColor Then c.ForeColor = ForeColor
            If Options.UseBackColor Then c.BackColor = BackColor
        End Sub
    End Class

    Public Class SerializableAppearanceObject
        Inherits AppearanceObject
    End Class

    ''' <summary>Shows the ToolTip/ToolTipTitle pairs of the editors through one WinForms ToolTip.</summary>
    Friend Module Tips
        Private Tip As ToolTip
        Sub Apply(c As Control, text As String, title As String)
            If Tip Is Nothing Then Tip = New ToolTip
            Tip.SetToolTip(c, If(String.IsNullOrEmpty(title), text, title & Environment.NewLine & text))
        End Sub
    End Module
End Namespace

Namespace DevExpress.Utils.Drawing
    Public Enum ProgressAnimationMode
        [Default]
    End Enum
End Namespace

Namespace DevExpress.Data
    Public Enum CacheRowValuesMode
        CacheAll
    End Enum
    Public Enum ColumnSortOrder
        None
    End Enum
    Public Enum UnboundColumnType
        Bound
    End Enum
End Namespace

Namespace DevExpress.LookAndFeel
    Public Enum LookAndFeelStyle
        Skin
        WindowsXP
    End Enum

    Public Class UserLookAndFeel
        Public Property SkinName As String
        Public Property Style As LookAndFeelStyle
    End Class

    Public NotInheritable Class LookAndFeelHelper
        ''' <summary>Skins are not drawn by the stand-in, so there is nothing to refresh.</summary>
        Public Shared Sub ForceDefaultLookAndFeelChanged()
        End Sub
    End Class
End Namespace

Namespace DevExpress.Skins
    Public NotInheritable Class SkinManager
        ''' <summary>Forms keep the system frame; skins are not drawn.</summary>
        Public Shared Sub EnableFormSkins()
        End Sub
    End Class
End Namespace

Namespace DevExpress.UserSkins
    Public NotInheritable Class BonusSkins
        ''' <summary>No skin library to register: skin names are accepted and not drawn.</summary>
        Public Shared Sub Register()
        End Sub
    End Class
    Public NotInheritable Class OfficeSkins
        ''' <summary>No skin library to register: skin names are accepted and not drawn.</summary>
        Public Shared Sub Register()
        End Sub
    End Class
End Namespace
