<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmTaskReferToList
    Inherits RenteFen.frmNORVEVIACommon

    'Form overrides dispose to clean up the component list.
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

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Me.txtCNT = New System.Windows.Forms.TextBox
        Me.txtsearch = New System.Windows.Forms.TextBox
        Me.Label1 = New System.Windows.Forms.Label
        Me.btnEditViewRefer = New System.Windows.Forms.Button
        Me.btnNewReferTo = New System.Windows.Forms.Button
        Me.btnExit = New System.Windows.Forms.Button
        Me.dgv1 = New System.Windows.Forms.DataGridView
        Me.colId = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.colidrefer = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.colf_aipuserid_reg = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.colf_lwplanid = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.colf_lwplanletterid = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.colf_aipuserid_rec = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.colf_aipuserid_sender = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.colplnC = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.colusC = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.colurC = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.colcaption = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.coldate1 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.colno1 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.colregdatetime = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.colregtime = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.coluuC = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.colet1 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.colet2 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.colet3 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.colvt = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.colac = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.colat1 = New System.Windows.Forms.DataGridViewTextBoxColumn
        CType(Me.dgv1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'txtCNT
        '
        Me.txtCNT.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.txtCNT.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.txtCNT.Location = New System.Drawing.Point(1, 7)
        Me.txtCNT.Name = "txtCNT"
        Me.txtCNT.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtCNT.Size = New System.Drawing.Size(69, 23)
        Me.txtCNT.TabIndex = 34
        Me.txtCNT.TabStop = False
        '
        'txtsearch
        '
        Me.txtsearch.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtsearch.Location = New System.Drawing.Point(71, 7)
        Me.txtsearch.Name = "txtsearch"
        Me.txtsearch.Size = New System.Drawing.Size(1107, 22)
        Me.txtsearch.TabIndex = 28
        '
        'Label1
        '
        Me.Label1.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(1184, 10)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(45, 14)
        Me.Label1.TabIndex = 33
        Me.Label1.Text = "جستجو"
        '
        'btnEditViewRefer
        '
        Me.btnEditViewRefer.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnEditViewRefer.BackColor = System.Drawing.Color.FromArgb(CType(CType(182, Byte), Integer), CType(CType(202, Byte), Integer), CType(CType(225, Byte), Integer))
        Me.btnEditViewRefer.Location = New System.Drawing.Point(1081, 651)
        Me.btnEditViewRefer.Name = "btnEditViewRefer"
        Me.btnEditViewRefer.Size = New System.Drawing.Size(75, 26)
        Me.btnEditViewRefer.TabIndex = 31
        Me.btnEditViewRefer.Text = "مشاهده"
        Me.btnEditViewRefer.UseVisualStyleBackColor = False
        '
        'btnNewReferTo
        '
        Me.btnNewReferTo.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnNewReferTo.BackColor = System.Drawing.Color.FromArgb(CType(CType(182, Byte), Integer), CType(CType(202, Byte), Integer), CType(CType(225, Byte), Integer))
        Me.btnNewReferTo.Location = New System.Drawing.Point(1161, 651)
        Me.btnNewReferTo.Name = "btnNewReferTo"
        Me.btnNewReferTo.Size = New System.Drawing.Size(75, 26)
        Me.btnNewReferTo.TabIndex = 29
        Me.btnNewReferTo.Text = "ارجاع به"
        Me.btnNewReferTo.UseVisualStyleBackColor = False
        '
        'btnExit
        '
        Me.btnExit.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnExit.BackColor = System.Drawing.Color.FromArgb(CType(CType(182, Byte), Integer), CType(CType(202, Byte), Integer), CType(CType(225, Byte), Integer))
        Me.btnExit.Location = New System.Drawing.Point(1000, 651)
        Me.btnExit.Name = "btnExit"
        Me.btnExit.Size = New System.Drawing.Size(75, 26)
        Me.btnExit.TabIndex = 30
        Me.btnExit.Text = "خروج"
        Me.btnExit.UseVisualStyleBackColor = False
        '
        'dgv1
        '
        DataGridViewCellStyle1.BackColor = System.Drawing.Color.FromArgb(CType(CType(52, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.dgv1.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle1
        Me.dgv1.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.dgv1.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgv1.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.colId, Me.colidrefer, Me.colf_aipuserid_reg, Me.colf_lwplanid, Me.colf_lwplanletterid, Me.colf_aipuserid_rec, Me.colf_aipuserid_sender, Me.colplnC, Me.colusC, Me.colurC, Me.colcaption, Me.coldate1, Me.colno1, Me.colregdatetime, Me.colregtime, Me.coluuC, Me.colet1, Me.colet2, Me.colet3, Me.colvt, Me.colac, Me.colat1})
        Me.dgv1.Location = New System.Drawing.Point(1, 40)
        Me.dgv1.Name = "dgv1"
        Me.dgv1.RowTemplate.Height = 30
        Me.dgv1.RowTemplate.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgv1.Size = New System.Drawing.Size(1234, 606)
        Me.dgv1.TabIndex = 32
        '
        'colId
        '
        Me.colId.DataPropertyName = "li"
        Me.colId.HeaderText = "شماره سيستمي"
        Me.colId.Name = "colId"
        '
        'colidrefer
        '
        Me.colidrefer.DataPropertyName = "id"
        Me.colidrefer.HeaderText = "referid"
        Me.colidrefer.Name = "colidrefer"
        Me.colidrefer.Visible = False
        '
        'colf_aipuserid_reg
        '
        Me.colf_aipuserid_reg.DataPropertyName = "f_aipuserid_reg"
        Me.colf_aipuserid_reg.HeaderText = "f_aipuserid_reg"
        Me.colf_aipuserid_reg.Name = "colf_aipuserid_reg"
        Me.colf_aipuserid_reg.Visible = False
        '
        'colf_lwplanid
        '
        Me.colf_lwplanid.DataPropertyName = "f_lwplanid"
        Me.colf_lwplanid.HeaderText = "f_lwplanid"
        Me.colf_lwplanid.Name = "colf_lwplanid"
        Me.colf_lwplanid.Visible = False
        '
        'colf_lwplanletterid
        '
        Me.colf_lwplanletterid.DataPropertyName = "f_lwplanletterid"
        Me.colf_lwplanletterid.HeaderText = "f_lwplanletterid"
        Me.colf_lwplanletterid.Name = "colf_lwplanletterid"
        Me.colf_lwplanletterid.Visible = False
        '
        'colf_aipuserid_rec
        '
        Me.colf_aipuserid_rec.DataPropertyName = "f_aipuserid_rec"
        Me.colf_aipuserid_rec.HeaderText = "f_aipuserid_rec"
        Me.colf_aipuserid_rec.Name = "colf_aipuserid_rec"
        Me.colf_aipuserid_rec.Visible = False
        '
        'colf_aipuserid_sender
        '
        Me.colf_aipuserid_sender.DataPropertyName = "f_aipuserid_sender"
        Me.colf_aipuserid_sender.HeaderText = "f_aipuserid_sender"
        Me.colf_aipuserid_sender.Name = "colf_aipuserid_sender"
        Me.colf_aipuserid_sender.Visible = False
        '
        'colplnC
        '
        Me.colplnC.DataPropertyName = "plnC"
        Me.colplnC.HeaderText = "کد موضوعي"
        Me.colplnC.Name = "colplnC"
        '
        'colusC
        '
        Me.colusC.DataPropertyName = "usC"
        Me.colusC.HeaderText = "فرستنده"
        Me.colusC.Name = "colusC"
        Me.colusC.ReadOnly = True
        Me.colusC.Width = 150
        '
        'colurC
        '
        Me.colurC.DataPropertyName = "urC"
        Me.colurC.HeaderText = "گيرنده"
        Me.colurC.Name = "colurC"
        Me.colurC.Width = 150
        '
        'colcaption
        '
        Me.colcaption.DataPropertyName = "lc"
        Me.colcaption.HeaderText = "عنوان نامه"
        Me.colcaption.Name = "colcaption"
        Me.colcaption.Width = 150
        '
        'coldate1
        '
        Me.coldate1.DataPropertyName = "ld"
        Me.coldate1.HeaderText = "تاريخ نامه"
        Me.coldate1.Name = "coldate1"
        '
        'colno1
        '
        Me.colno1.DataPropertyName = "no1"
        Me.colno1.HeaderText = "شماره نامه"
        Me.colno1.Name = "colno1"
        '
        'colregdatetime
        '
        Me.colregdatetime.DataPropertyName = "rd"
        Me.colregdatetime.HeaderText = "تاريخ ثبت"
        Me.colregdatetime.Name = "colregdatetime"
        '
        'colregtime
        '
        Me.colregtime.DataPropertyName = "rt"
        Me.colregtime.HeaderText = "زمان ثبت"
        Me.colregtime.Name = "colregtime"
        '
        'coluuC
        '
        Me.coluuC.DataPropertyName = "uuC"
        Me.coluuC.HeaderText = "ثبت کننده"
        Me.coluuC.Name = "coluuC"
        '
        'colet1
        '
        Me.colet1.DataPropertyName = "et1"
        Me.colet1.HeaderText = "مهلت اول"
        Me.colet1.Name = "colet1"
        '
        'colet2
        '
        Me.colet2.DataPropertyName = "et2"
        Me.colet2.HeaderText = "مهلت دوم"
        Me.colet2.Name = "colet2"
        '
        'colet3
        '
        Me.colet3.DataPropertyName = "et3"
        Me.colet3.HeaderText = "مهلت سوم"
        Me.colet3.Name = "colet3"
        '
        'colvt
        '
        Me.colvt.DataPropertyName = "vt"
        Me.colvt.HeaderText = "زمان مشاهده"
        Me.colvt.Name = "colvt"
        '
        'colac
        '
        Me.colac.DataPropertyName = "ac"
        Me.colac.HeaderText = "عنوان اقدام"
        Me.colac.Name = "colac"
        '
        'colat1
        '
        Me.colat1.DataPropertyName = "at1"
        Me.colat1.HeaderText = "زمان اقدام"
        Me.colat1.Name = "colat1"
        '
        'frmTaskReferToList
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 14.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(162, Byte), Integer), CType(CType(222, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.ClientSize = New System.Drawing.Size(1238, 680)
        Me.Controls.Add(Me.txtCNT)
        Me.Controls.Add(Me.txtsearch)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.btnEditViewRefer)
        Me.Controls.Add(Me.btnNewReferTo)
        Me.Controls.Add(Me.btnExit)
        Me.Controls.Add(Me.dgv1)
        Me.Name = "frmTaskReferToList"
        Me.Text = "کارپوشه من"
        CType(Me.dgv1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents txtCNT As System.Windows.Forms.TextBox
    Friend WithEvents txtsearch As System.Windows.Forms.TextBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents btnEditViewRefer As System.Windows.Forms.Button
    Friend WithEvents btnNewReferTo As System.Windows.Forms.Button
    Friend WithEvents btnExit As System.Windows.Forms.Button
    Friend WithEvents dgv1 As System.Windows.Forms.DataGridView
    Friend WithEvents colId As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colidrefer As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colf_aipuserid_reg As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colf_lwplanid As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colf_lwplanletterid As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colf_aipuserid_rec As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colf_aipuserid_sender As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colplnC As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colusC As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colurC As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colcaption As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents coldate1 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colno1 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colregdatetime As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colregtime As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents coluuC As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colet1 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colet2 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colet3 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colvt As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colac As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colat1 As System.Windows.Forms.DataGridViewTextBoxColumn
End Class
