' Exposes the wizard's database combo box as properties: one gets or sets its text, one replaces
' its item list, and one selects a name from that list.
Partial Public Class sql20040SetupWizard
    Inherits smartScreenBase

#Region "Public Properties"

    Public Property Database() As String
        Get
            Return cbDatabase.Text
        End Get
        Set(ByVal value As String)
            cbDatabase.Text = value
        End Set
    End Property

    Public WriteOnly Property Databases() As String()
        Set(ByVal value As String())
            ' Clearing first makes each assignment replace the list instead of appending to it.
            cbDatabase.Properties.Items.Clear()
            cbDatabase.Properties.Items.AddRange(value)
        End Set
    End Property

    Public WriteOnly Property DefaultDatabase() As String

        Set(ByVal value As String)
            If value <> "" Then
                ' Only names already in the list are found, so Databases should be set before
                ' this; IndexOf returns -1 for an absent name.
                cbDatabase.SelectedIndex = cbDatabase.Properties.Items.IndexOf(value)
            End If
        End Set
    End Property

#End Region

End Class
