<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmGetSyusyokuMaster
    Inherits System.Windows.Forms.Form

    'フォームがコンポーネントの一覧をクリーンアップするために dispose をオーバーライドします。
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Windows フォーム デザイナーで必要です。
    Private components As System.ComponentModel.IContainer

    'メモ: 以下のプロシージャは Windows フォーム デザイナーで必要です。
    'Windows フォーム デザイナーを使用して変更できます。  
    'コード エディターを使って変更しないでください。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Me.lbMSG = New System.Windows.Forms.Label()
        Me.cmdClose = New System.Windows.Forms.Button()
        Me.Timer1 = New System.Windows.Forms.Timer(Me.components)
        Me.lbCount = New System.Windows.Forms.Label()
        Me.SuspendLayout()
        '
        'lbMSG
        '
        Me.lbMSG.Location = New System.Drawing.Point(12, 18)
        Me.lbMSG.Name = "lbMSG"
        Me.lbMSG.Size = New System.Drawing.Size(351, 44)
        Me.lbMSG.TabIndex = 0
        Me.lbMSG.Text = "*"
        '
        'cmdClose
        '
        Me.cmdClose.Location = New System.Drawing.Point(289, 65)
        Me.cmdClose.Name = "cmdClose"
        Me.cmdClose.Size = New System.Drawing.Size(73, 29)
        Me.cmdClose.TabIndex = 1
        Me.cmdClose.Text = "Button1"
        Me.cmdClose.UseVisualStyleBackColor = True
        Me.cmdClose.Visible = False
        '
        'Timer1
        '
        '
        'lbCount
        '
        Me.lbCount.Location = New System.Drawing.Point(112, 73)
        Me.lbCount.Name = "lbCount"
        Me.lbCount.Size = New System.Drawing.Size(130, 20)
        Me.lbCount.TabIndex = 2
        Me.lbCount.Text = "*"
        '
        'frmGetSyusyokuMaster
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(375, 101)
        Me.Controls.Add(Me.lbCount)
        Me.Controls.Add(Me.cmdClose)
        Me.Controls.Add(Me.lbMSG)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmGetSyusyokuMaster"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "修飾語マスタ取得"
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents lbMSG As System.Windows.Forms.Label
    Friend WithEvents cmdClose As System.Windows.Forms.Button
    Friend WithEvents Timer1 As System.Windows.Forms.Timer
    Friend WithEvents lbCount As System.Windows.Forms.Label
End Class
