Imports System.ComponentModel 
Imports DevExpress.XtraGrid
Imports DevExpress.XtraGrid.Columns
Imports DevExpress.XtraEditors.Controls
Imports DevExpress.XtraEditors
Imports DevExpress.XtraEditors.DXErrorProvider
Imports RemObjects.DataAbstract
Imports RemObjects.DataAbstract.Linq
Imports RemObjects.SDK

Imports SmartIMSSQLClientSocket.SmartIMSLibrary
''' <summary>
''' Common base for screens. Only the parameterless constructor sets the application icon.
''' </summary>
Public Class smartScreenBase

    Private FSmartObjectID As String

    Public Property SmartObjectID As String
        Get
            Return FSmartObjectID
        End Get
        Set(value As String)
            FSmartObjectID = value
        End Set
    End Property

    Public Sub New()

        ' This call is required by the Windows Form Designer.
        InitializeComponent()


        ' Add any initialization after the InitializeComponent() call.
        Me.Icon = My.Resources.mideTixSQL_64
    End Sub 

    Public Sub New(strObjectID As String, strCaption As String)

        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        FSmartObjectID = strObjectID
        ' A null or empty caption keeps the designer's caption.
        If String.IsNullOrEmpty(strCaption) = False Then
            Me.Text = strCaption
        End If
        
    End Sub

    
End Class
