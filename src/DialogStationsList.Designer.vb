<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class DialogStationsList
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
        Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel()
        Me.OK_Button = New System.Windows.Forms.Button()
        Me.Cancel_Button = New System.Windows.Forms.Button()
        Me.ContextMenuStripStationsList = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.ToolStripMenuItemDelete = New System.Windows.Forms.ToolStripMenuItem()
        Me.DataGridViewStationsList = New System.Windows.Forms.DataGridView()
        Me.ColumnStation = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColumnMemo = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.TableLayoutPanel1.SuspendLayout()
        Me.ContextMenuStripStationsList.SuspendLayout()
        CType(Me.DataGridViewStationsList, System.ComponentModel.ISupportInitialize).BeginInit()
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
        Me.TableLayoutPanel1.Location = New System.Drawing.Point(277, 311)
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
        'ContextMenuStripStationsList
        '
        Me.ContextMenuStripStationsList.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripMenuItemDelete})
        Me.ContextMenuStripStationsList.Name = "ContextMenuStrip1"
        Me.ContextMenuStripStationsList.Size = New System.Drawing.Size(108, 26)
        Me.ContextMenuStripStationsList.Text = "Edit Menu"
        '
        'ToolStripMenuItemDelete
        '
        Me.ToolStripMenuItemDelete.Name = "ToolStripMenuItemDelete"
        Me.ToolStripMenuItemDelete.Size = New System.Drawing.Size(107, 22)
        Me.ToolStripMenuItemDelete.Text = "Delete"
        '
        'DataGridViewStationsList
        '
        Me.DataGridViewStationsList.AllowUserToOrderColumns = True
        Me.DataGridViewStationsList.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DataGridViewStationsList.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.ColumnStation, Me.ColumnMemo})
        Me.DataGridViewStationsList.ContextMenuStrip = Me.ContextMenuStripStationsList
        Me.DataGridViewStationsList.Location = New System.Drawing.Point(-1, 1)
        Me.DataGridViewStationsList.Name = "DataGridViewStationsList"
        Me.DataGridViewStationsList.RowTemplate.Height = 21
        Me.DataGridViewStationsList.ScrollBars = System.Windows.Forms.ScrollBars.None
        Me.DataGridViewStationsList.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.DataGridViewStationsList.Size = New System.Drawing.Size(435, 304)
        Me.DataGridViewStationsList.TabIndex = 1
        '
        'ColumnStation
        '
        Me.ColumnStation.HeaderText = "Stration Name"
        Me.ColumnStation.MaxInputLength = 10
        Me.ColumnStation.Name = "ColumnStation"
        '
        'ColumnMemo
        '
        Me.ColumnMemo.HeaderText = "Memo"
        Me.ColumnMemo.Name = "ColumnMemo"
        Me.ColumnMemo.Width = 200
        '
        'DialogStationsList
        '
        Me.AcceptButton = Me.OK_Button
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.Cancel_Button
        Me.ClientSize = New System.Drawing.Size(435, 349)
        Me.Controls.Add(Me.DataGridViewStationsList)
        Me.Controls.Add(Me.TableLayoutPanel1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "DialogStationsList"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Dv Personal Stations List"
        Me.TableLayoutPanel1.ResumeLayout(False)
        Me.ContextMenuStripStationsList.ResumeLayout(False)
        CType(Me.DataGridViewStationsList, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents TableLayoutPanel1 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents OK_Button As System.Windows.Forms.Button
    Friend WithEvents Cancel_Button As System.Windows.Forms.Button
    Friend WithEvents ContextMenuStripStationsList As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents ToolStripMenuItemDelete As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents DataGridViewStationsList As System.Windows.Forms.DataGridView
    Friend WithEvents ColumnStation As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColumnMemo As System.Windows.Forms.DataGridViewTextBoxColumn

End Class
