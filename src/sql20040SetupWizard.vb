Imports System.Security.Cryptography
Imports System.Data.Sql
Imports DevExpress.XtraEditors
Imports SmartAccLibrary

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class sql20040SetupWizard
    Inherits smartScreenBase

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' Only managed components are released here, and only when called from Dispose rather than
        ' the finalizer. The components field stays Nothing when the designer added no components,
        ' so the check is needed.
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        ' The base form must release its own resources on both paths, so this runs whether or not
        ' disposing is True.
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    Friend WithEvents btnUpdateLocation As DevExpress.XtraEditors.SimpleButton

#Region "Declaration"
    Private Const STR_SmartIMSService As String = "SmartIMSService"
    Private Const STR_AcServerConnectionName As String = "i-Center"

    ''' <summary>
    ''' SqlDataSourceEnumerator has no public constructor. An instance comes only from
    ''' SqlDataSourceEnumerator.Instance, and its GetDataSources returns a DataTable.
    ''' </summary>
    Dim servers As SqlDataSourceEnumerator
    Dim tableServers As DataTable
    Dim dtCounter As DataTable

    Private FDatabaseInstanceName As String
    Private FDatabaseName As String
    Private FUserName As String
    Private FPassword As String
    Private FIntegratedSecurity As Boolean
#End Region
End Class
