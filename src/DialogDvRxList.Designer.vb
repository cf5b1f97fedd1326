<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class DialogDvRxList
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
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel()
        Me.Select_Button = New System.Windows.Forms.Button()
        Me.Close_Button = New System.Windows.Forms.Button()
        Me.DataGridViewDvRxList = New System.Windows.Forms.DataGridView()
        Me.ButtonClearList = New System.Windows.Forms.Button()
        Me.ColumnUr = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColumnCaller = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColumnCallerMemo = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColumnRpt = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColumnMsg = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColumnDate = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.TableLayoutPanel1.SuspendLayout()
        CType(Me.DataGridViewDvRxList, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'TableLayoutPanel1
        '
        Me.TableLayoutPanel1.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TableLayoutPanel1.ColumnCount = 2
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel1.Controls.Add(Me.Select_Button, 0, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.Close_Button, 1, 0)
        Me.TableLayoutPanel1.Location = New System.Drawing.Point(636, 316)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        Me.TableLayoutPanel1.RowCount = 1
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel1.Size = New System.Drawing.Size(146, 27)
        Me.TableLayoutPanel1.TabIndex = 0
        '
        'Select_Button
        '
        Me.Select_Button.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.Select_Button.Location = New System.Drawing.Point(3, 3)
        Me.Select_Button.Name = "Select_Button"
        Me.Select_Button.Size = New System.Drawing.Size(67, 21)
        Me.Select_Button.TabIndex = 0
        Me.Select_Button.Text = "Select"
        '
        'Close_Button
        '
        Me.Close_Button.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.Close_Button.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Close_Button.Location = New System.Drawing.Point(76, 3)
        Me.Close_Button.Name = "Close_Button"
        Me.Close_Button.Size = New System.Drawing.Size(67, 21)
        Me.Close_Button.TabIndex = 1
        Me.Close_Button.Text = "Close"
        '
        'DataGridViewDvRxList
        '
        Me.DataGridViewDvRxList.AllowUserToAddRows = False
        Me.DataGridViewDvRxList.AllowUserToDeleteRows = False
        Me.DataGridViewDvRxList.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DataGridViewDvRxList.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.ColumnUr, Me.ColumnCaller, Me.ColumnCallerMemo, Me.ColumnRpt, Me.ColumnMsg, Me.ColumnDate})
        Me.DataGridViewDvRxList.Location = New System.Drawing.Point(-1, -2)
        Me.DataGridViewDvRxList.MultiSelect = False
        Me.DataGridViewDvRxList.Name = "DataGridViewDvRxList"
        Me.DataGridViewDvRxList.ReadOnly = True
        Me.DataGridViewDvRxList.RowTemplate.Height = 21
        Me.DataGridViewDvRxList.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.DataGridViewDvRxList.Size = New System.Drawing.Size(793, 299)
        Me.DataGridViewDvRxList.TabIndex = 1
        '
        'ButtonClearList
        '
        Me.ButtonClearList.Location = New System.Drawing.Point(12, 319)
        Me.ButtonClearList.Name = "ButtonClearList"
        Me.ButtonClearList.Size = New System.Drawing.Size(79, 18)
        Me.ButtonClearList.TabIndex = 2
        Me.ButtonClearList.Text = "Clear List"
        Me.ButtonClearList.UseVisualStyleBackColor = True
        '
        'ColumnUr
        '
        Me.ColumnUr.HeaderText = "UR"
        Me.ColumnUr.Name = "ColumnUr"
        Me.ColumnUr.ReadOnly = True
        Me.ColumnUr.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'ColumnCaller
        '
        DataGridViewCellStyle1.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(128, Byte), Integer))
        DataGridViewCellStyle1.SelectionBackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer))
        DataGridViewCellStyle1.SelectionForeColor = System.Drawing.Color.Black
        Me.ColumnCaller.DefaultCellStyle = DataGridViewCellStyle1
        Me.ColumnCaller.HeaderText = "CALLER"
        Me.ColumnCaller.Name = "ColumnCaller"
        Me.ColumnCaller.ReadOnly = True
        '
        'ColumnCallerMemo
        '
        Me.ColumnCallerMemo.HeaderText = "CALLERMEMO"
        Me.ColumnCallerMemo.Name = "ColumnCallerMemo"
        Me.ColumnCallerMemo.ReadOnly = True
        Me.ColumnCallerMemo.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'ColumnRpt
        '
        Me.ColumnRpt.HeaderText = "RPT"
        Me.ColumnRpt.Name = "ColumnRpt"
        Me.ColumnRpt.ReadOnly = True
        Me.ColumnRpt.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'ColumnMsg
        '
        Me.ColumnMsg.HeaderText = "MESSAGE"
        Me.ColumnMsg.Name = "ColumnMsg"
        Me.ColumnMsg.ReadOnly = True
        Me.ColumnMsg.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.ColumnMsg.Width = 200
        '
        'ColumnDate
        '
        Me.ColumnDate.HeaderText = "DATE"
        Me.ColumnDate.Name = "ColumnDate"
        Me.ColumnDate.ReadOnly = True
        Me.ColumnDate.Width = 150
        '
        'DialogDvRxList
        '
        Me.AcceptButton = Me.Select_Button
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.Close_Button
        Me.ClientSize = New System.Drawing.Size(794, 354)
        Me.Controls.Add(Me.ButtonClearList)
        Me.Controls.Add(Me.DataGridViewDvRxList)
        Me.Controls.Add(Me.TableLayoutPanel1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "DialogDvRxList"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "DvRxList"
        Me.TableLayoutPanel1.ResumeLayout(False)
        CType(Me.DataGridViewDvRxList, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents TableLayoutPanel1 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents Select_Button As System.Windows.Forms.Button
    Friend WithEvents Close_Button As System.Windows.Forms.Button
    Friend WithEvents DataGridViewDvRxList As System.Windows.Forms.DataGridView
    Friend WithEvents ButtonClearList As System.Windows.Forms.Button
    Friend WithEvents ColumnUr As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColumnCaller As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColumnCallerMemo As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColumnRpt As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColumnMsg As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColumnDate As System.Windows.Forms.DataGridViewTextBoxColumn
End Class
