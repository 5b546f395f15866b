<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class usc_DisplaySettings
    Inherits System.Windows.Forms.UserControl

    'UserControl overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()>
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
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
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(usc_DisplaySettings))
        Me.sht_設定 = New GrapeCity.Win.ElTabelleSheet.Sheet()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        CType(Me.sht_設定, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'sht_設定
        '
        Me.sht_設定.Data = CType(resources.GetObject("sht_設定.Data"), GrapeCity.Win.ElTabelleSheet.SheetData)
        Me.sht_設定.Dock = System.Windows.Forms.DockStyle.Fill
        Me.sht_設定.Location = New System.Drawing.Point(0, 0)
        Me.sht_設定.Name = "sht_設定"
        Me.sht_設定.Size = New System.Drawing.Size(253, 180)
        Me.sht_設定.TabIndex = 183
        '
        'usc_DisplaySettings
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.sht_設定)
        Me.Name = "usc_DisplaySettings"
        Me.Size = New System.Drawing.Size(253, 180)
        CType(Me.sht_設定, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents sht_設定 As GrapeCity.Win.ElTabelleSheet.Sheet
    Friend WithEvents ToolTip1 As ToolTip
End Class
