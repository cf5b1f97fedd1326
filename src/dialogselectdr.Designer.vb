<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class DialogSelectDr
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
        Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel()
        Me.OK_Button = New System.Windows.Forms.Button()
        Me.Cancel_Button = New System.Windows.Forms.Button()
        Me.GroupBoxSelectName = New System.Windows.Forms.GroupBox()
        Me.RadioButtonPersonalStation = New System.Windows.Forms.RadioButton()
        Me.RadioButtonAreaCq = New System.Windows.Forms.RadioButton()
        Me.RadioButtonYamakakeCq = New System.Windows.Forms.RadioButton()
        Me.TableLayoutPanel1.SuspendLayout()
        Me.GroupBoxSelectName.SuspendLayout()
        Me.SuspendLayout()
        '
        'TableLayoutPanel1
        '
        Me.TableLayoutPanel1.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TableLayoutPanel1.ColumnCount = 2
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel1.Controls.Add(Me.OK_Button, 0, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.Cancel_Button, 1, 0)
        Me.TableLayoutPanel1.Location = New System.Drawing.Point(88, 205)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        Me.TableLayoutPanel1.RowCount = 1
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel1.Size = New System.Drawing.Size(146, 27)
        Me.TableLayoutPanel1.TabIndex = 0
        '
        'OK_Button
        '
        Me.OK_Button.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.OK_Button.Location = New System.Drawing.Point(3, 3)
        Me.OK_Button.Name = "OK_Button"
        Me.OK_Button.Size = New System.Drawing.Size(67, 21)
        Me.OK_Button.TabIndex = 0
        Me.OK_Button.Text = "OK"
        '
        'Cancel_Button
        '
        Me.Cancel_Button.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.Cancel_Button.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Cancel_Button.Location = New System.Drawing.Point(76, 3)
        Me.Cancel_Button.Name = "Cancel_Button"
        Me.Cancel_Button.Size = New System.Drawing.Size(67, 21)
        Me.Cancel_Button.TabIndex = 1
        Me.Cancel_Button.Text = "キャンセル"
        '
        'GroupBoxSelectName
        '
        Me.GroupBoxSelectName.Controls.Add(Me.RadioButtonPersonalStation)
        Me.GroupBoxSelectName.Controls.Add(Me.RadioButtonAreaCq)
        Me.GroupBoxSelectName.Controls.Add(Me.RadioButtonYamakakeCq)
        Me.GroupBoxSelectName.Font = New System.Drawing.Font("MS UI Gothic", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.GroupBoxSelectName.Location = New System.Drawing.Point(36, 35)
        Me.GroupBoxSelectName.Name = "GroupBoxSelectName"
        Me.GroupBoxSelectName.Size = New System.Drawing.Size(178, 148)
        Me.GroupBoxSelectName.TabIndex = 1
        Me.GroupBoxSelectName.TabStop = False
        Me.GroupBoxSelectName.Text = "Select [TO]"
        '
        'RadioButtonPersonalStation
        '
        Me.RadioButtonPersonalStation.AutoSize = True
        Me.RadioButtonPersonalStation.Location = New System.Drawing.Point(30, 96)
        Me.RadioButtonPersonalStation.Name = "RadioButtonPersonalStation"
        Me.RadioButtonPersonalStation.Size = New System.Drawing.Size(138, 20)
        Me.RadioButtonPersonalStation.TabIndex = 3
        Me.RadioButtonPersonalStation.TabStop = True
        Me.RadioButtonPersonalStation.Text = "Personal Station"
        Me.RadioButtonPersonalStation.UseVisualStyleBackColor = True
        '
        'RadioButtonAreaCq
        '
        Me.RadioButtonAreaCq.AutoSize = True
        Me.RadioButtonAreaCq.Location = New System.Drawing.Point(30, 60)
        Me.RadioButtonAreaCq.Name = "RadioButtonAreaCq"
        Me.RadioButtonAreaCq.Size = New System.Drawing.Size(85, 20)
        Me.RadioButtonAreaCq.TabIndex = 2
        Me.RadioButtonAreaCq.TabStop = True
        Me.RadioButtonAreaCq.Text = "Area CQ"
        Me.RadioButtonAreaCq.UseVisualStyleBackColor = True
        '
        'RadioButtonYamakakeCq
        '
        Me.RadioButtonYamakakeCq.AutoSize = True
        Me.RadioButtonYamakakeCq.Checked = True
        Me.RadioButtonYamakakeCq.Location = New System.Drawing.Point(30, 29)
        Me.RadioButtonYamakakeCq.Name = "RadioButtonYamakakeCq"
        Me.RadioButtonYamakakeCq.Size = New System.Drawing.Size(120, 20)
        Me.RadioButtonYamakakeCq.TabIndex = 1
        Me.RadioButtonYamakakeCq.TabStop = True
        Me.RadioButtonYamakakeCq.Text = "Yamakake CQ"
        Me.RadioButtonYamakakeCq.UseVisualStyleBackColor = True
        '
        'DialogSelectDr
        '
        Me.AcceptButton = Me.OK_Button
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.Cancel_Button
        Me.ClientSize = New System.Drawing.Size(246, 243)
        Me.Controls.Add(Me.GroupBoxSelectName)
        Me.Controls.Add(Me.TableLayoutPanel1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "DialogSelectDr"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Select To"
        Me.TableLayoutPanel1.ResumeLayout(False)
        Me.GroupBoxSelectName.ResumeLayout(False)
        Me.GroupBoxSelectName.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents TableLayoutPanel1 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents OK_Button As System.Windows.Forms.Button
    Friend WithEvents Cancel_Button As System.Windows.Forms.Button
    Friend WithEvents GroupBoxSelectName As System.Windows.Forms.GroupBox
    Friend WithEvents RadioButtonPersonalStation As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButtonAreaCq As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButtonYamakakeCq As System.Windows.Forms.RadioButton

End Class
