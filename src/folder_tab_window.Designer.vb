<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class folder_tab_window
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing Then
                If Not (components Is Nothing) Then
                    components.Dispose()
                End If
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.folder_TabControl = New System.Windows.Forms.TabControl
        Me.SuspendLayout()
        '
        'folder_TabControl
        '
        Me.folder_TabControl.Dock = System.Windows.Forms.DockStyle.Fill
        Me.folder_TabControl.Location = New System.Drawing.Point(0, 0)
        Me.folder_TabControl.Name = "folder_TabControl"
        Me.folder_TabControl.SelectedIndex = 0
        Me.folder_TabControl.Size = New System.Drawing.Size(460, 445)
        Me.folder_TabControl.TabIndex = 0
        '
        'folder_tab_window
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(8.0!, 16.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(460, 445)
        Me.Controls.Add(Me.folder_TabControl)
        Me.Name = "folder_tab_window"
        Me.Text = "Pick Folder"
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents folder_TabControl As System.Windows.Forms.TabControl
End Class
