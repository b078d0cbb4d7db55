<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class UCFilter_TotalRpt
    Inherits System.Windows.Forms.UserControl

    'UserControl overrides dispose to clean up the component list.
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
        Me.ucStatusList = New RenteFen.UCListChecked()
        Me.ucStructure = New RenteFen.UCListChecked()
        Me.lstUserRelation = New RenteFen.UCListChecked()
        Me.lstUser = New RenteFen.UCListChecked()
        Me.lstUserRelationNot = New RenteFen.UCListChecked()
        Me.lstUserNot = New RenteFen.UCListChecked()
        Me.lstTanghihNot = New RenteFen.UCListChecked()
        Me.lstTanghih = New RenteFen.UCListChecked()
        Me.txtDateF = New System.Windows.Forms.TextBox()
        Me.txtDateFCode = New System.Windows.Forms.TextBox()
        Me.txtDateTo = New System.Windows.Forms.TextBox()
        Me.txtDateTCode = New System.Windows.Forms.TextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.chkIsSecplan = New System.Windows.Forms.CheckBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.chkIsPrinplan = New System.Windows.Forms.CheckBox()
        Me.chkIsProtocol = New System.Windows.Forms.CheckBox()
        Me.chkIsPlanDeleted = New System.Windows.Forms.CheckBox()
        Me.chkIsPlanNotDeleted = New System.Windows.Forms.CheckBox()
        Me.chkIsProtocolNOT = New System.Windows.Forms.CheckBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.lstPlan = New RenteFen.UCListChecked()
        Me.lstPlanNot = New RenteFen.UCListChecked()
        Me.lstGroupType = New RenteFen.UCListChecked()
        Me.lstGroupTypeNot = New RenteFen.UCListChecked()
        Me.lstGroup = New RenteFen.UCListChecked()
        Me.lstGroupNot = New RenteFen.UCListChecked()
        Me.SuspendLayout()
        '
        'ucStatusList
        '
        Me.ucStatusList.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.ucStatusList.BackColor = System.Drawing.Color.FromArgb(CType(CType(182, Byte), Integer), CType(CType(222, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.ucStatusList.CaptionLabal = "به استثناء"
        Me.ucStatusList.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ucStatusList.Location = New System.Drawing.Point(412, 349)
        Me.ucStatusList.Name = "ucStatusList"
        Me.ucStatusList.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.ucStatusList.Size = New System.Drawing.Size(160, 122)
        Me.ucStatusList.TabIndex = 82
        '
        'ucStructure
        '
        Me.ucStructure.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.ucStructure.BackColor = System.Drawing.Color.FromArgb(CType(CType(182, Byte), Integer), CType(CType(222, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.ucStructure.CaptionLabal = "به استثناء"
        Me.ucStructure.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ucStructure.Location = New System.Drawing.Point(252, 349)
        Me.ucStructure.Name = "ucStructure"
        Me.ucStructure.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.ucStructure.Size = New System.Drawing.Size(160, 122)
        Me.ucStructure.TabIndex = 83
        '
        'lstUserRelation
        '
        Me.lstUserRelation.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.lstUserRelation.BackColor = System.Drawing.Color.FromArgb(CType(CType(182, Byte), Integer), CType(CType(222, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.lstUserRelation.CaptionLabal = "خروجي فازهاي 2 و 3 کاربران "
        Me.lstUserRelation.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lstUserRelation.Location = New System.Drawing.Point(1, 3)
        Me.lstUserRelation.Name = "lstUserRelation"
        Me.lstUserRelation.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.lstUserRelation.Size = New System.Drawing.Size(191, 175)
        Me.lstUserRelation.TabIndex = 76
        '
        'lstUser
        '
        Me.lstUser.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.lstUser.BackColor = System.Drawing.Color.FromArgb(CType(CType(182, Byte), Integer), CType(CType(222, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.lstUser.CaptionLabal = "خروجي کد گذاري کاربران"
        Me.lstUser.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lstUser.Location = New System.Drawing.Point(195, 3)
        Me.lstUser.Name = "lstUser"
        Me.lstUser.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.lstUser.Size = New System.Drawing.Size(191, 175)
        Me.lstUser.TabIndex = 77
        '
        'lstUserRelationNot
        '
        Me.lstUserRelationNot.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.lstUserRelationNot.BackColor = System.Drawing.Color.FromArgb(CType(CType(182, Byte), Integer), CType(CType(222, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.lstUserRelationNot.CaptionLabal = "به استثناء"
        Me.lstUserRelationNot.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lstUserRelationNot.Location = New System.Drawing.Point(1, 174)
        Me.lstUserRelationNot.Name = "lstUserRelationNot"
        Me.lstUserRelationNot.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.lstUserRelationNot.Size = New System.Drawing.Size(191, 84)
        Me.lstUserRelationNot.TabIndex = 78
        '
        'lstUserNot
        '
        Me.lstUserNot.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.lstUserNot.BackColor = System.Drawing.Color.FromArgb(CType(CType(182, Byte), Integer), CType(CType(222, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.lstUserNot.CaptionLabal = "به استثناء"
        Me.lstUserNot.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lstUserNot.Location = New System.Drawing.Point(195, 174)
        Me.lstUserNot.Name = "lstUserNot"
        Me.lstUserNot.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.lstUserNot.Size = New System.Drawing.Size(191, 84)
        Me.lstUserNot.TabIndex = 79
        '
        'lstTanghihNot
        '
        Me.lstTanghihNot.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.lstTanghihNot.BackColor = System.Drawing.Color.FromArgb(CType(CType(182, Byte), Integer), CType(CType(222, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.lstTanghihNot.CaptionLabal = "به استثناء"
        Me.lstTanghihNot.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lstTanghihNot.Location = New System.Drawing.Point(389, 174)
        Me.lstTanghihNot.Name = "lstTanghihNot"
        Me.lstTanghihNot.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.lstTanghihNot.Size = New System.Drawing.Size(181, 84)
        Me.lstTanghihNot.TabIndex = 80
        '
        'lstTanghih
        '
        Me.lstTanghih.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.lstTanghih.BackColor = System.Drawing.Color.FromArgb(CType(CType(182, Byte), Integer), CType(CType(222, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.lstTanghih.CaptionLabal = "عمليات تنقيحي"
        Me.lstTanghih.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lstTanghih.Location = New System.Drawing.Point(389, 3)
        Me.lstTanghih.Name = "lstTanghih"
        Me.lstTanghih.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.lstTanghih.Size = New System.Drawing.Size(181, 171)
        Me.lstTanghih.TabIndex = 81
        '
        'txtDateF
        '
        Me.txtDateF.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtDateF.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtDateF.Location = New System.Drawing.Point(903, 345)
        Me.txtDateF.Name = "txtDateF"
        Me.txtDateF.Size = New System.Drawing.Size(78, 22)
        Me.txtDateF.TabIndex = 90
        '
        'txtDateFCode
        '
        Me.txtDateFCode.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtDateFCode.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtDateFCode.Location = New System.Drawing.Point(903, 370)
        Me.txtDateFCode.Name = "txtDateFCode"
        Me.txtDateFCode.Size = New System.Drawing.Size(78, 22)
        Me.txtDateFCode.TabIndex = 91
        '
        'txtDateTo
        '
        Me.txtDateTo.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtDateTo.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtDateTo.Location = New System.Drawing.Point(814, 345)
        Me.txtDateTo.Name = "txtDateTo"
        Me.txtDateTo.Size = New System.Drawing.Size(79, 22)
        Me.txtDateTo.TabIndex = 86
        '
        'txtDateTCode
        '
        Me.txtDateTCode.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtDateTCode.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtDateTCode.Location = New System.Drawing.Point(814, 370)
        Me.txtDateTCode.Name = "txtDateTCode"
        Me.txtDateTCode.Size = New System.Drawing.Size(79, 22)
        Me.txtDateTCode.TabIndex = 87
        '
        'Label2
        '
        Me.Label2.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.Location = New System.Drawing.Point(982, 349)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(75, 14)
        Me.Label2.TabIndex = 92
        Me.Label2.Text = "تاريخ تصويب از"
        '
        'chkIsSecplan
        '
        Me.chkIsSecplan.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.chkIsSecplan.AutoSize = True
        Me.chkIsSecplan.Checked = True
        Me.chkIsSecplan.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkIsSecplan.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.chkIsSecplan.Location = New System.Drawing.Point(699, 371)
        Me.chkIsSecplan.Name = "chkIsSecplan"
        Me.chkIsSecplan.Size = New System.Drawing.Size(114, 17)
        Me.chkIsSecplan.TabIndex = 99
        Me.chkIsSecplan.Text = "کد موضوعي فرعي"
        Me.chkIsSecplan.UseVisualStyleBackColor = True
        '
        'Label6
        '
        Me.Label6.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label6.AutoSize = True
        Me.Label6.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.Location = New System.Drawing.Point(982, 371)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(87, 14)
        Me.Label6.TabIndex = 95
        Me.Label6.Text = "تاريخ کدگذاري از"
        '
        'chkIsPrinplan
        '
        Me.chkIsPrinplan.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.chkIsPrinplan.AutoSize = True
        Me.chkIsPrinplan.Checked = True
        Me.chkIsPrinplan.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkIsPrinplan.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.chkIsPrinplan.Location = New System.Drawing.Point(700, 347)
        Me.chkIsPrinplan.Name = "chkIsPrinplan"
        Me.chkIsPrinplan.Size = New System.Drawing.Size(113, 17)
        Me.chkIsPrinplan.TabIndex = 98
        Me.chkIsPrinplan.Text = "کد موضوعي اصلي"
        Me.chkIsPrinplan.UseVisualStyleBackColor = True
        '
        'chkIsProtocol
        '
        Me.chkIsProtocol.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.chkIsProtocol.AutoSize = True
        Me.chkIsProtocol.Checked = True
        Me.chkIsProtocol.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkIsProtocol.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.chkIsProtocol.Location = New System.Drawing.Point(950, 402)
        Me.chkIsProtocol.Name = "chkIsProtocol"
        Me.chkIsProtocol.Size = New System.Drawing.Size(107, 17)
        Me.chkIsProtocol.TabIndex = 103
        Me.chkIsProtocol.Text = "نمايش موافقتنامه"
        Me.chkIsProtocol.UseVisualStyleBackColor = True
        '
        'chkIsPlanDeleted
        '
        Me.chkIsPlanDeleted.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.chkIsPlanDeleted.AutoSize = True
        Me.chkIsPlanDeleted.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.chkIsPlanDeleted.Location = New System.Drawing.Point(763, 418)
        Me.chkIsPlanDeleted.Name = "chkIsPlanDeleted"
        Me.chkIsPlanDeleted.Size = New System.Drawing.Size(142, 17)
        Me.chkIsPlanDeleted.TabIndex = 102
        Me.chkIsPlanDeleted.Text = "نمايش کدهاي حذف شده"
        Me.chkIsPlanDeleted.UseVisualStyleBackColor = True
        '
        'chkIsPlanNotDeleted
        '
        Me.chkIsPlanNotDeleted.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.chkIsPlanNotDeleted.AutoSize = True
        Me.chkIsPlanNotDeleted.Checked = True
        Me.chkIsPlanNotDeleted.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkIsPlanNotDeleted.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.chkIsPlanNotDeleted.Location = New System.Drawing.Point(759, 403)
        Me.chkIsPlanNotDeleted.Name = "chkIsPlanNotDeleted"
        Me.chkIsPlanNotDeleted.Size = New System.Drawing.Size(146, 17)
        Me.chkIsPlanNotDeleted.TabIndex = 101
        Me.chkIsPlanNotDeleted.Text = "نمايش کدهاي حذف نشده"
        Me.chkIsPlanNotDeleted.UseVisualStyleBackColor = True
        '
        'chkIsProtocolNOT
        '
        Me.chkIsProtocolNOT.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.chkIsProtocolNOT.AutoSize = True
        Me.chkIsProtocolNOT.Checked = True
        Me.chkIsProtocolNOT.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkIsProtocolNOT.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.chkIsProtocolNOT.Location = New System.Drawing.Point(921, 418)
        Me.chkIsProtocolNOT.Name = "chkIsProtocolNOT"
        Me.chkIsProtocolNOT.Size = New System.Drawing.Size(136, 17)
        Me.chkIsProtocolNOT.TabIndex = 100
        Me.chkIsProtocolNOT.Text = "نمايش غير از موافقتنامه"
        Me.chkIsProtocolNOT.UseVisualStyleBackColor = True
        '
        'Label3
        '
        Me.Label3.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.Location = New System.Drawing.Point(891, 346)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(14, 14)
        Me.Label3.TabIndex = 96
        Me.Label3.Text = "تا"
        '
        'Label5
        '
        Me.Label5.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label5.AutoSize = True
        Me.Label5.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.Location = New System.Drawing.Point(891, 371)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(14, 14)
        Me.Label5.TabIndex = 97
        Me.Label5.Text = "تا"
        '
        'lstPlan
        '
        Me.lstPlan.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.lstPlan.BackColor = System.Drawing.Color.FromArgb(CType(CType(182, Byte), Integer), CType(CType(222, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.lstPlan.CaptionLabal = "کدهاي موضوعي"
        Me.lstPlan.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lstPlan.Location = New System.Drawing.Point(896, 3)
        Me.lstPlan.Name = "lstPlan"
        Me.lstPlan.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.lstPlan.Size = New System.Drawing.Size(191, 171)
        Me.lstPlan.TabIndex = 81
        '
        'lstPlanNot
        '
        Me.lstPlanNot.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.lstPlanNot.BackColor = System.Drawing.Color.FromArgb(CType(CType(182, Byte), Integer), CType(CType(222, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.lstPlanNot.CaptionLabal = "به استثناء"
        Me.lstPlanNot.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lstPlanNot.Location = New System.Drawing.Point(896, 174)
        Me.lstPlanNot.Name = "lstPlanNot"
        Me.lstPlanNot.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.lstPlanNot.Size = New System.Drawing.Size(191, 84)
        Me.lstPlanNot.TabIndex = 80
        '
        'lstGroupType
        '
        Me.lstGroupType.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.lstGroupType.BackColor = System.Drawing.Color.FromArgb(CType(CType(182, Byte), Integer), CType(CType(222, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.lstGroupType.CaptionLabal = "انواع گروهها"
        Me.lstGroupType.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lstGroupType.Location = New System.Drawing.Point(702, 3)
        Me.lstGroupType.Name = "lstGroupType"
        Me.lstGroupType.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.lstGroupType.Size = New System.Drawing.Size(191, 171)
        Me.lstGroupType.TabIndex = 81
        '
        'lstGroupTypeNot
        '
        Me.lstGroupTypeNot.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.lstGroupTypeNot.BackColor = System.Drawing.Color.FromArgb(CType(CType(182, Byte), Integer), CType(CType(222, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.lstGroupTypeNot.CaptionLabal = "به استثناء"
        Me.lstGroupTypeNot.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lstGroupTypeNot.Location = New System.Drawing.Point(702, 174)
        Me.lstGroupTypeNot.Name = "lstGroupTypeNot"
        Me.lstGroupTypeNot.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.lstGroupTypeNot.Size = New System.Drawing.Size(191, 84)
        Me.lstGroupTypeNot.TabIndex = 80
        '
        'lstGroup
        '
        Me.lstGroup.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.lstGroup.BackColor = System.Drawing.Color.FromArgb(CType(CType(182, Byte), Integer), CType(CType(222, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.lstGroup.CaptionLabal = "گروهها"
        Me.lstGroup.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lstGroup.Location = New System.Drawing.Point(575, 2)
        Me.lstGroup.Name = "lstGroup"
        Me.lstGroup.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.lstGroup.Size = New System.Drawing.Size(129, 171)
        Me.lstGroup.TabIndex = 81
        '
        'lstGroupNot
        '
        Me.lstGroupNot.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.lstGroupNot.BackColor = System.Drawing.Color.FromArgb(CType(CType(182, Byte), Integer), CType(CType(222, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.lstGroupNot.CaptionLabal = "به استثناء"
        Me.lstGroupNot.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lstGroupNot.Location = New System.Drawing.Point(575, 173)
        Me.lstGroupNot.Name = "lstGroupNot"
        Me.lstGroupNot.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.lstGroupNot.Size = New System.Drawing.Size(129, 84)
        Me.lstGroupNot.TabIndex = 80
        '
        'UCFilter_TotalRpt
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(212, Byte), Integer), CType(CType(222, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.Controls.Add(Me.txtDateF)
        Me.Controls.Add(Me.txtDateFCode)
        Me.Controls.Add(Me.txtDateTo)
        Me.Controls.Add(Me.txtDateTCode)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.chkIsSecplan)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.chkIsPrinplan)
        Me.Controls.Add(Me.chkIsProtocol)
        Me.Controls.Add(Me.chkIsPlanDeleted)
        Me.Controls.Add(Me.chkIsPlanNotDeleted)
        Me.Controls.Add(Me.chkIsProtocolNOT)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.ucStatusList)
        Me.Controls.Add(Me.ucStructure)
        Me.Controls.Add(Me.lstUserRelation)
        Me.Controls.Add(Me.lstUser)
        Me.Controls.Add(Me.lstUserRelationNot)
        Me.Controls.Add(Me.lstUserNot)
        Me.Controls.Add(Me.lstGroupNot)
        Me.Controls.Add(Me.lstGroupTypeNot)
        Me.Controls.Add(Me.lstPlanNot)
        Me.Controls.Add(Me.lstTanghihNot)
        Me.Controls.Add(Me.lstGroup)
        Me.Controls.Add(Me.lstGroupType)
        Me.Controls.Add(Me.lstPlan)
        Me.Controls.Add(Me.lstTanghih)
        Me.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.Name = "UCFilter_TotalRpt"
        Me.Size = New System.Drawing.Size(1090, 520)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents ucStatusList As RenteFen.UCListChecked
    Friend WithEvents ucStructure As RenteFen.UCListChecked
    Friend WithEvents lstUserRelation As RenteFen.UCListChecked
    Friend WithEvents lstUser As RenteFen.UCListChecked
    Friend WithEvents lstUserRelationNot As RenteFen.UCListChecked
    Friend WithEvents lstUserNot As RenteFen.UCListChecked
    Friend WithEvents lstTanghihNot As RenteFen.UCListChecked
    Friend WithEvents lstTanghih As RenteFen.UCListChecked
    Friend WithEvents txtDateF As System.Windows.Forms.TextBox
    Friend WithEvents txtDateFCode As System.Windows.Forms.TextBox
    Friend WithEvents txtDateTo As System.Windows.Forms.TextBox
    Friend WithEvents txtDateTCode As System.Windows.Forms.TextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents chkIsSecplan As System.Windows.Forms.CheckBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents chkIsPrinplan As System.Windows.Forms.CheckBox
    Friend WithEvents chkIsProtocol As System.Windows.Forms.CheckBox
    Friend WithEvents chkIsPlanDeleted As System.Windows.Forms.CheckBox
    Friend WithEvents chkIsPlanNotDeleted As System.Windows.Forms.CheckBox
    Friend WithEvents chkIsProtocolNOT As System.Windows.Forms.CheckBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents lstPlan As RenteFen.UCListChecked
    Friend WithEvents lstPlanNot As RenteFen.UCListChecked
    Friend WithEvents lstGroupType As RenteFen.UCListChecked
    Friend WithEvents lstGroupTypeNot As RenteFen.UCListChecked
    Friend WithEvents lstGroup As RenteFen.UCListChecked
    Friend WithEvents lstGroupNot As RenteFen.UCListChecked

End Class
