<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmSetting
    Inherits System.Windows.Forms.Form

    'フォームがコンポーネントの一覧をクリーンアップするために dispose をオーバーライドします。
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Windows フォーム デザイナーで必要です。
    Private components As System.ComponentModel.IContainer

    'メモ: 以下のプロシージャは Windows フォーム デザイナーで必要です。
    'Windows フォーム デザイナーを使用して変更できます。  
    'コード エディターを使って変更しないでください。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmSetting))
        Me.btnOK = New System.Windows.Forms.Button
        Me.txtProxy = New System.Windows.Forms.TextBox
        Me.Label1 = New System.Windows.Forms.Label
        Me.chkErrDel = New System.Windows.Forms.CheckBox
        Me.txtBeep_Sec = New System.Windows.Forms.TextBox
        Me.Label2 = New System.Windows.Forms.Label
        Me.SuspendLayout()
        '
        'btnOK
        '
        Me.btnOK.Location = New System.Drawing.Point(347, 112)
        Me.btnOK.Name = "btnOK"
        Me.btnOK.Size = New System.Drawing.Size(55, 21)
        Me.btnOK.TabIndex = 3
        Me.btnOK.Text = "設定"
        Me.btnOK.UseVisualStyleBackColor = True
        '
        'txtProxy
        '
        Me.txtProxy.Location = New System.Drawing.Point(13, 87)
        Me.txtProxy.Name = "txtProxy"
        Me.txtProxy.Size = New System.Drawing.Size(389, 19)
        Me.txtProxy.TabIndex = 2
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(13, 72)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(383, 12)
        Me.Label1.TabIndex = 2
        Me.Label1.Text = "プロキシサーバ (例)localhost:8080  (例)user:pass@localhost:8080"
        '
        'chkErrDel
        '
        Me.chkErrDel.AutoSize = True
        Me.chkErrDel.Location = New System.Drawing.Point(13, 16)
        Me.chkErrDel.Name = "chkErrDel"
        Me.chkErrDel.Size = New System.Drawing.Size(372, 16)
        Me.chkErrDel.TabIndex = 0
        Me.chkErrDel.Text = "WEBページ削除時(WEBページ取得エラー時を含む)に更新通知する"
        Me.chkErrDel.UseVisualStyleBackColor = True
        '
        'txtBeep_Sec
        '
        Me.txtBeep_Sec.Location = New System.Drawing.Point(228, 41)
        Me.txtBeep_Sec.Name = "txtBeep_Sec"
        Me.txtBeep_Sec.Size = New System.Drawing.Size(56, 19)
        Me.txtBeep_Sec.TabIndex = 1
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(13, 44)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(209, 12)
        Me.Label2.TabIndex = 9
        Me.Label2.Text = "更新通知時にブザーを鳴らす時間(秒)"
        '
        'frmSetting
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(415, 144)
        Me.Controls.Add(Me.txtBeep_Sec)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.chkErrDel)
        Me.Controls.Add(Me.btnOK)
        Me.Controls.Add(Me.txtProxy)
        Me.Controls.Add(Me.Label1)
        Me.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmSetting"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents btnOK As System.Windows.Forms.Button
    Friend WithEvents txtProxy As System.Windows.Forms.TextBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents chkErrDel As System.Windows.Forms.CheckBox
    Friend WithEvents txtBeep_Sec As System.Windows.Forms.TextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
End Class
