<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class sql90060ReSyncMemberPoint
    Inherits SmartSyncControlBase

    'UserControl overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.btnUpdate = New DevExpress.XtraEditors.SimpleButton
        Me.gcMain.SuspendLayout()
        Me.SuspendLayout()
        '
        'gcMain
        '
        Me.gcMain.CaptionImage = My.Resources.Resources.data_refresh
        Me.gcMain.Controls.Add(Me.btnUpdate)
        Me.gcMain.Text = "ReSync Member Point"
        Me.gcMain.Controls.SetChildIndex(Me.btnUpdate, 0)
        '
        'btnUpdate
        '
        Me.btnUpdate.Location = New System.Drawing.Point(55, 75)
        Me.btnUpdate.Name = "btnUpdate"
        Me.btnUpdate.Size = New System.Drawing.Size(75, 36)
        Me.btnUpdate.TabIndex = 15
        Me.btnUpdate.Text = "Update"
        '
        'sql90060ReSyncMemberPoint
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.Name = "sql90060ReSyncMemberPoint"
        Me.gcMain.ResumeLayout(False)
        Me.gcMain.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents btnUpdate As DevExpress.XtraEditors.SimpleButton

End Class
