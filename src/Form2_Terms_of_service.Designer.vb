<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Form2_Terms_of_service
    Inherits System.Windows.Forms.Form

    'フォームがコンポーネントの一覧をクリーンアップするため dispose をオーバーライドします。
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
        Me.txt_terms = New System.Windows.Forms.TextBox()
        Me.SuspendLayout()
        '
        'txt_terms
        '
        Me.txt_terms.BackColor = System.Drawing.SystemColors.ButtonHighlight
        Me.txt_terms.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txt_terms.Font = New System.Drawing.Font("Arial", 9.0!)
        Me.txt_terms.Location = New System.Drawing.Point(0, 0)
        Me.txt_terms.Multiline = True
        Me.txt_terms.Name = "txt_terms"
        Me.txt_terms.ReadOnly = True
        Me.txt_terms.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.txt_terms.Size = New System.Drawing.Size(464, 241)
        Me.txt_terms.TabIndex = 0
        Me.txt_terms.TabStop = False
        Me.txt_terms.Text = "Terms of Use" & vbCrLf & vbCrLf &
    "1. This program writes NC programs for thread milling from the data of the selected thread mill. " &
    "Check every program it writes, by simulation or a dry run, before machining." & vbCrLf & vbCrLf &
    "2. The cutting conditions are reference values. Adjust them to the machine, the holding of the tool " &
    "and the work." & vbCrLf & vbCrLf &
    "3. We are not responsible for any disadvantage or damage caused by the use of this program " &
    "or of the NC programs that it writes." & vbCrLf & vbCrLf &
    "4. By using this program you agree to these terms."
        '
        'Form2_Terms_of_service
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 15.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(464, 241)
        Me.Controls.Add(Me.txt_terms)
        Me.Font = New System.Drawing.Font("Arial", 9.0!)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "Form2_Terms_of_service"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Terms of Use"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents txt_terms As TextBox
End Class
