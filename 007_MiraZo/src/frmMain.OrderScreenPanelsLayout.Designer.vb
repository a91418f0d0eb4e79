Partial Public Class frmMain
    Inherits System.Windows.Forms.Form

    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponentPart2()
        Dim DataGridViewCellStyle11 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle12 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle13 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle14 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.dgvCart.TabIndex = 6
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ForeColor = System.Drawing.Color.DarkRed
        Me.Label1.Location = New System.Drawing.Point(6, 2)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(91, 24)
        Me.Label1.TabIndex = 7
        Me.Label1.Text = "Subtotal:"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.ForeColor = System.Drawing.Color.DarkRed
        Me.Label2.Location = New System.Drawing.Point(46, 26)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(51, 24)
        Me.Label2.TabIndex = 8
        Me.Label2.Text = "Tax:"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.ForeColor = System.Drawing.Color.DarkRed
        Me.Label3.Location = New System.Drawing.Point(35, 50)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(62, 24)
        Me.Label3.TabIndex = 9
        Me.Label3.Text = "Total:"
        '
        'lblSubtotal
        '
        Me.lblSubtotal.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblSubtotal.ForeColor = System.Drawing.Color.DarkRed
        Me.lblSubtotal.Location = New System.Drawing.Point(100, 2)
        Me.lblSubtotal.Name = "lblSubtotal"
        Me.lblSubtotal.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.lblSubtotal.Size = New System.Drawing.Size(121, 24)
        Me.lblSubtotal.TabIndex = 10
        Me.lblSubtotal.Text = "$0.00"
        '
        'lblTaxTotal
        '
        Me.lblTaxTotal.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTaxTotal.ForeColor = System.Drawing.Color.DarkRed
        Me.lblTaxTotal.Location = New System.Drawing.Point(100, 26)
        Me.lblTaxTotal.Name = "lblTaxTotal"
        Me.lblTaxTotal.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.lblTaxTotal.Size = New System.Drawing.Size(121, 24)
        Me.lblTaxTotal.TabIndex = 11
        Me.lblTaxTotal.Text = "$0.00"
        '
        'lblTotal
        '
        Me.lblTotal.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTotal.ForeColor = System.Drawing.Color.DarkRed
        Me.lblTotal.Location = New System.Drawing.Point(100, 50)
        Me.lblTotal.Name = "lblTotal"
        Me.lblTotal.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.lblTotal.Size = New System.Drawing.Size(121, 24)
        Me.lblTotal.TabIndex = 12
        Me.lblTotal.Text = "$0.00"
        '
        'pnlOrder
        '
        Me.pnlOrder.Controls.Add(Me.txtQty)
        Me.pnlOrder.Controls.Add(Me.pnlOrderFuncs)
        Me.pnlOrder.Controls.Add(Me.txtBarTabName)
        Me.pnlOrder.Controls.Add(Me.txtLine)
        Me.pnlOrder.Controls.Add(Me.txtPrices)
        Me.pnlOrder.Controls.Add(Me.txtOrderNum)
        Me.pnlOrder.Controls.Add(Me.pnlTotal)
        Me.pnlOrder.Controls.Add(Me.txtTableTIps)
        Me.pnlOrder.Controls.Add(Me.btnCheckout)
        Me.pnlOrder.Controls.Add(Me.btnReset)
        Me.pnlOrder.Controls.Add(Me.btnFastCash)
        Me.pnlOrder.Controls.Add(Me.btnFastCredit)
        Me.pnlOrder.Controls.Add(Me.pnlOrderFooter)
        Me.pnlOrder.Controls.Add(Me.pnlOptions)
        Me.pnlOrder.Controls.Add(Me.pnlMenu)
        Me.pnlOrder.Location = New System.Drawing.Point(3, 96)
        Me.pnlOrder.Name = "pnlOrder"
        Me.pnlOrder.Size = New System.Drawing.Size(1018, 669)
        Me.pnlOrder.TabIndex = 1
        Me.pnlOrder.Visible = False
        '
        'txtQty
        '
        Me.txtQty.Location = New System.Drawing.Point(670, 503)
        Me.txtQty.Name = "txtQty"
        Me.txtQty.Size = New System.Drawing.Size(100, 20)
        Me.txtQty.TabIndex = 81
        Me.txtQty.Visible = False
        '
        'pnlOrderFuncs
        '
        Me.pnlOrderFuncs.Controls.Add(Me.btnCustomItem)
        Me.pnlOrderFuncs.Controls.Add(Me.btnCustomOption)
        Me.pnlOrderFuncs.Controls.Add(Me.btnAuthCard)
        Me.pnlOrderFuncs.Controls.Add(Me.btnGiftcardSell)
        Me.pnlOrderFuncs.Controls.Add(Me.btnVipCard)
        Me.pnlOrderFuncs.Controls.Add(Me.btnGiftcardCustom)
        Me.pnlOrderFuncs.Controls.Add(Me.btnTaxExempt)
        Me.pnlOrderFuncs.Controls.Add(Me.btnSchedule)
        Me.pnlOrderFuncs.Controls.Add(Me.btnInfo)
        Me.pnlOrderFuncs.Controls.Add(Me.btnChangeMethod)
        Me.pnlOrderFuncs.Controls.Add(Me.btnShowAllItems)
        Me.pnlOrderFuncs.Location = New System.Drawing.Point(90, 118)
        Me.pnlOrderFuncs.Name = "pnlOrderFuncs"
        Me.pnlOrderFuncs.Size = New System.Drawing.Size(90, 505)
        Me.pnlOrderFuncs.TabIndex = 37
        Me.pnlOrderFuncs.Visible = False
        '
        'txtBarTabName
        '
        Me.txtBarTabName.Location = New System.Drawing.Point(670, 492)
        Me.txtBarTabName.Name = "txtBarTabName"
        Me.txtBarTabName.Size = New System.Drawing.Size(100, 20)
        Me.txtBarTabName.TabIndex = 13
        Me.txtBarTabName.Visible = False
        '
        'txtLine
        '
        Me.txtLine.Location = New System.Drawing.Point(670, 525)
        Me.txtLine.Name = "txtLine"
        Me.txtLine.Size = New System.Drawing.Size(100, 20)
        Me.txtLine.TabIndex = 27
        Me.txtLine.Visible = False
        '
        'txtPrices
        '
        Me.txtPrices.Location = New System.Drawing.Point(663, 529)
        Me.txtPrices.Name = "txtPrices"
        Me.txtPrices.Size = New System.Drawing.Size(100, 20)
        Me.txtPrices.TabIndex = 80
        Me.txtPrices.Visible = False
        '
        'txtOrderNum
        '
        Me.txtOrderNum.Location = New System.Drawing.Point(670, 520)
        Me.txtOrderNum.Name = "txtOrderNum"
        Me.txtOrderNum.Size = New System.Drawing.Size(100, 20)
        Me.txtOrderNum.TabIndex = 44
        Me.txtOrderNum.Visible = False
        '
        'pnlTotal
        '
        Me.pnlTotal.Controls.Add(Me.lblSubtotal)
        Me.pnlTotal.Controls.Add(Me.Label1)
        Me.pnlTotal.Controls.Add(Me.Label2)
        Me.pnlTotal.Controls.Add(Me.lblTotal)
        Me.pnlTotal.Controls.Add(Me.lblTaxTotal)
        Me.pnlTotal.Controls.Add(Me.Label3)
        Me.pnlTotal.Location = New System.Drawing.Point(796, 491)
        Me.pnlTotal.Name = "pnlTotal"
        Me.pnlTotal.Size = New System.Drawing.Size(220, 79)
        Me.pnlTotal.TabIndex = 71
        '
        'txtTableTIps
        '
        Me.txtTableTIps.Location = New System.Drawing.Point(668, 551)
        Me.txtTableTIps.Name = "txtTableTIps"
        Me.txtTableTIps.Size = New System.Drawing.Size(100, 20)
        Me.txtTableTIps.TabIndex = 67
        Me.txtTableTIps.Visible = False
        '
        'pnlOrderFooter
        '
        Me.pnlOrderFooter.Controls.Add(Me.btnMod12)
        Me.pnlOrderFooter.Controls.Add(Me.btnMod10)
        Me.pnlOrderFooter.Controls.Add(Me.btnMod11)
        Me.pnlOrderFooter.Controls.Add(Me.btnMod6)
        Me.pnlOrderFooter.Controls.Add(Me.btnMod7)
        Me.pnlOrderFooter.Controls.Add(Me.btnMod8)
        Me.pnlOrderFooter.Controls.Add(Me.btnMod9)
        Me.pnlOrderFooter.Controls.Add(Me.grpCustomer)
        Me.pnlOrderFooter.Controls.Add(Me.btnOrderFunctions)
        Me.pnlOrderFooter.Controls.Add(Me.btnMod5)
        Me.pnlOrderFooter.Controls.Add(Me.btnMod4)
        Me.pnlOrderFooter.Controls.Add(Me.btnMod3)
        Me.pnlOrderFooter.Controls.Add(Me.btnMod2)
        Me.pnlOrderFooter.Controls.Add(Me.btnMod1)
        Me.pnlOrderFooter.Controls.Add(Me.btnMenuCategories)
        Me.pnlOrderFooter.Controls.Add(Me.btnScan)
        Me.pnlOrderFooter.Controls.Add(Me.btnNewOrder)
        Me.pnlOrderFooter.Controls.Add(Me.GroupBox9)
        Me.pnlOrderFooter.Controls.Add(Me.pnlQS)
        Me.pnlOrderFooter.Location = New System.Drawing.Point(0, 579)
        Me.pnlOrderFooter.Name = "pnlOrderFooter"
        Me.pnlOrderFooter.Size = New System.Drawing.Size(782, 90)
        Me.pnlOrderFooter.TabIndex = 40
        '
        'grpCustomer
        '
        Me.grpCustomer.Controls.Add(Me.Panel1)
        Me.grpCustomer.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.grpCustomer.Location = New System.Drawing.Point(540, 0)
        Me.grpCustomer.Name = "grpCustomer"
        Me.grpCustomer.Size = New System.Drawing.Size(236, 90)
        Me.grpCustomer.TabIndex = 29
        Me.grpCustomer.TabStop = False
        Me.grpCustomer.Text = "Customer Info"
        '
        'GroupBox9
        '
        Me.GroupBox9.Controls.Add(Me.lblOrderInfo)
        Me.GroupBox9.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox9.Location = New System.Drawing.Point(270, 45)
        Me.GroupBox9.Name = "GroupBox9"
        Me.GroupBox9.Size = New System.Drawing.Size(270, 44)
        Me.GroupBox9.TabIndex = 30
        Me.GroupBox9.TabStop = False
        Me.GroupBox9.Text = "Order Info"
        '
        'lblOrderInfo
        '
        Me.lblOrderInfo.AutoSize = True
        Me.lblOrderInfo.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblOrderInfo.ForeColor = System.Drawing.Color.DarkRed
        Me.lblOrderInfo.Location = New System.Drawing.Point(6, 21)
        Me.lblOrderInfo.Name = "lblOrderInfo"
        Me.lblOrderInfo.Size = New System.Drawing.Size(89, 13)
        Me.lblOrderInfo.TabIndex = 21
        Me.lblOrderInfo.Text = "Method: Table"
        '
        'pnlQS
        '
        Me.pnlQS.Controls.Add(Me.GroupBox11)
        Me.pnlQS.Controls.Add(Me.btnQSToGo)
        Me.pnlQS.Controls.Add(Me.btnQSForHere)
        Me.pnlQS.Location = New System.Drawing.Point(270, 45)
        Me.pnlQS.Name = "pnlQS"
        Me.pnlQS.Size = New System.Drawing.Size(270, 44)
        Me.pnlQS.TabIndex = 31
        Me.pnlQS.Visible = False
        '
        'GroupBox11
        '
        Me.GroupBox11.Controls.Add(Me.lblMethod2)
        Me.GroupBox11.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox11.Location = New System.Drawing.Point(90, 0)
        Me.GroupBox11.Name = "GroupBox11"
        Me.GroupBox11.Size = New System.Drawing.Size(90, 44)
        Me.GroupBox11.TabIndex = 31
        Me.GroupBox11.TabStop = False
        Me.GroupBox11.Text = "Order Info"
        '
        'lblMethod2
        '
        Me.lblMethod2.AutoSize = True
        Me.lblMethod2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblMethod2.ForeColor = System.Drawing.Color.DarkRed
        Me.lblMethod2.Location = New System.Drawing.Point(6, 20)
        Me.lblMethod2.Name = "lblMethod2"
        Me.lblMethod2.Size = New System.Drawing.Size(89, 13)
        Me.lblMethod2.TabIndex = 21
        Me.lblMethod2.Text = "Method: Table"
        '
        'pnlOptions
        '
        Me.pnlOptions.Controls.Add(Me.btnOptions54)
        Me.pnlOptions.Controls.Add(Me.btnOptions48)
        Me.pnlOptions.Controls.Add(Me.btnOptions42)
        Me.pnlOptions.Controls.Add(Me.btnOptions53)
        Me.pnlOptions.Controls.Add(Me.btnOptions47)
        Me.pnlOptions.Controls.Add(Me.btnOptions41)
        Me.pnlOptions.Controls.Add(Me.btnOptions52)
        Me.pnlOptions.Controls.Add(Me.btnOptions46)
        Me.pnlOptions.Controls.Add(Me.btnOptions40)
        Me.pnlOptions.Controls.Add(Me.btnOptions51)
        Me.pnlOptions.Controls.Add(Me.btnOptions45)
        Me.pnlOptions.Controls.Add(Me.btnOptions39)
        Me.pnlOptions.Controls.Add(Me.btnOptions50)
        Me.pnlOptions.Controls.Add(Me.btnOptions44)
        Me.pnlOptions.Controls.Add(Me.btnOptions38)
        Me.pnlOptions.Controls.Add(Me.btnOptions49)
        Me.pnlOptions.Controls.Add(Me.btnOptions43)
        Me.pnlOptions.Controls.Add(Me.btnOptions37)
        Me.pnlOptions.Controls.Add(Me.btnOptions36)
        Me.pnlOptions.Controls.Add(Me.btnOptions30)
        Me.pnlOptions.Controls.Add(Me.btnOptions24)
        Me.pnlOptions.Controls.Add(Me.btnOptions18)
        Me.pnlOptions.Controls.Add(Me.btnOptions12)
        Me.pnlOptions.Controls.Add(Me.btnOptions6)
        Me.pnlOptions.Controls.Add(Me.btnOptions35)
        Me.pnlOptions.Controls.Add(Me.btnOptions29)
        Me.pnlOptions.Controls.Add(Me.btnOptions23)
        Me.pnlOptions.Controls.Add(Me.btnOptions17)
        Me.pnlOptions.Controls.Add(Me.btnOptions11)
        Me.pnlOptions.Controls.Add(Me.btnOptions5)
        Me.pnlOptions.Controls.Add(Me.btnOptions34)
        Me.pnlOptions.Controls.Add(Me.btnOptions28)
        Me.pnlOptions.Controls.Add(Me.btnOptions22)
        Me.pnlOptions.Controls.Add(Me.btnOptions16)
        Me.pnlOptions.Controls.Add(Me.btnOptions10)
        Me.pnlOptions.Controls.Add(Me.btnOptions4)
        Me.pnlOptions.Controls.Add(Me.btnOptions33)
        Me.pnlOptions.Controls.Add(Me.btnOptions27)
        Me.pnlOptions.Controls.Add(Me.btnOptions21)
        Me.pnlOptions.Controls.Add(Me.btnOptions15)
        Me.pnlOptions.Controls.Add(Me.btnOptions9)
        Me.pnlOptions.Controls.Add(Me.btnOptions3)
        Me.pnlOptions.Controls.Add(Me.btnOptions32)
        Me.pnlOptions.Controls.Add(Me.btnOptions26)
        Me.pnlOptions.Controls.Add(Me.btnOptions20)
        Me.pnlOptions.Controls.Add(Me.btnOptions14)
        Me.pnlOptions.Controls.Add(Me.btnOptions8)
        Me.pnlOptions.Controls.Add(Me.btnOptions2)
        Me.pnlOptions.Controls.Add(Me.btnOptions31)
        Me.pnlOptions.Controls.Add(Me.btnOptions25)
        Me.pnlOptions.Controls.Add(Me.btnOptions19)
        Me.pnlOptions.Controls.Add(Me.btnOptions13)
        Me.pnlOptions.Controls.Add(Me.btnOptions7)
        Me.pnlOptions.Controls.Add(Me.btnOptions1)
        Me.pnlOptions.Controls.Add(Me.btnDone)
        Me.pnlOptions.Controls.Add(Me.pnlOptionBtns)
        Me.pnlOptions.Location = New System.Drawing.Point(0, 0)
        Me.pnlOptions.Name = "pnlOptions"
        Me.pnlOptions.Size = New System.Drawing.Size(654, 576)
        Me.pnlOptions.TabIndex = 41
        Me.pnlOptions.Visible = False
        '
        'pnlOptionBtns
        '
        Me.pnlOptionBtns.Controls.Add(Me.btnSizeType16)
        Me.pnlOptionBtns.Controls.Add(Me.btnSizeType1)
        Me.pnlOptionBtns.Controls.Add(Me.btnSizeType15)
        Me.pnlOptionBtns.Controls.Add(Me.btnSizeType9)
        Me.pnlOptionBtns.Controls.Add(Me.btnSizeType14)
        Me.pnlOptionBtns.Controls.Add(Me.btnSizeType2)
        Me.pnlOptionBtns.Controls.Add(Me.btnSizeType8)
        Me.pnlOptionBtns.Controls.Add(Me.btnSizeType3)
        Me.pnlOptionBtns.Controls.Add(Me.btnSizeType7)
        Me.pnlOptionBtns.Controls.Add(Me.btnSizeType4)
        Me.pnlOptionBtns.Controls.Add(Me.btnSizeType6)
        Me.pnlOptionBtns.Controls.Add(Me.btnSizeType5)
        Me.pnlOptionBtns.Controls.Add(Me.btnSizeType10)
        Me.pnlOptionBtns.Controls.Add(Me.btnSizeType11)
        Me.pnlOptionBtns.Controls.Add(Me.btnSizeType12)
        Me.pnlOptionBtns.Controls.Add(Me.btnSizeType13)
        Me.pnlOptionBtns.Location = New System.Drawing.Point(0, 0)
        Me.pnlOptionBtns.Name = "pnlOptionBtns"
        Me.pnlOptionBtns.Size = New System.Drawing.Size(575, 143)
        Me.pnlOptionBtns.TabIndex = 91
        '
        'pnlMenu
        '
        Me.pnlMenu.Controls.Add(Me.pnlCat)
        Me.pnlMenu.Controls.Add(Me.pnlItems)
        Me.pnlMenu.Location = New System.Drawing.Point(0, 0)
        Me.pnlMenu.Name = "pnlMenu"
        Me.pnlMenu.Size = New System.Drawing.Size(654, 576)
        Me.pnlMenu.TabIndex = 39
        '
        'pnlCat
        '
        Me.pnlCat.Controls.Add(Me.btnCat15)
        Me.pnlCat.Controls.Add(Me.btnCat16)
        Me.pnlCat.Controls.Add(Me.btnCat13)
        Me.pnlCat.Controls.Add(Me.btnCat8)
        Me.pnlCat.Controls.Add(Me.btnCat14)
        Me.pnlCat.Controls.Add(Me.btnCat11)
        Me.pnlCat.Controls.Add(Me.btnCat12)
        Me.pnlCat.Controls.Add(Me.btnCat2)
        Me.pnlCat.Controls.Add(Me.btnCat3)
        Me.pnlCat.Controls.Add(Me.btnCat4)
        Me.pnlCat.Controls.Add(Me.btnCat5)
        Me.pnlCat.Controls.Add(Me.btnCat6)
        Me.pnlCat.Controls.Add(Me.btnCat7)
        Me.pnlCat.Controls.Add(Me.btnCat9)
        Me.pnlCat.Controls.Add(Me.btnCat10)
        Me.pnlCat.Controls.Add(Me.btnCat1)
        Me.pnlCat.Location = New System.Drawing.Point(0, 0)
        Me.pnlCat.Name = "pnlCat"
        Me.pnlCat.Size = New System.Drawing.Size(143, 576)
        Me.pnlCat.TabIndex = 0
        '
        'pnlItems
        '
        Me.pnlItems.Controls.Add(Me.pnlSubItemPages)
        Me.pnlItems.Controls.Add(Me.btnMenu55)
        Me.pnlItems.Controls.Add(Me.btnMenu56)
        Me.pnlItems.Controls.Add(Me.btnMenu53)
        Me.pnlItems.Controls.Add(Me.btnMenu54)
        Me.pnlItems.Controls.Add(Me.btnMenu51)
        Me.pnlItems.Controls.Add(Me.btnMenu52)
        Me.pnlItems.Controls.Add(Me.btnMenu49)
        Me.pnlItems.Controls.Add(Me.btnMenu50)
        Me.pnlItems.Controls.Add(Me.btnMenu47)
        Me.pnlItems.Controls.Add(Me.btnMenu48)
        Me.pnlItems.Controls.Add(Me.btnMenu45)
        Me.pnlItems.Controls.Add(Me.btnMenu46)
        Me.pnlItems.Controls.Add(Me.btnMenu43)
        Me.pnlItems.Controls.Add(Me.btnMenu44)
        Me.pnlItems.Controls.Add(Me.btnMenu41)
        Me.pnlItems.Controls.Add(Me.btnMenu42)
        Me.pnlItems.Controls.Add(Me.btnMenu39)
        Me.pnlItems.Controls.Add(Me.btnMenu40)
        Me.pnlItems.Controls.Add(Me.btnMenu38)
        Me.pnlItems.Controls.Add(Me.btnMenu37)
        Me.pnlItems.Controls.Add(Me.btnMenu36)
        Me.pnlItems.Controls.Add(Me.btnMenu34)
        Me.pnlItems.Controls.Add(Me.btnMenu35)
        Me.pnlItems.Controls.Add(Me.btnMenu33)
        Me.pnlItems.Controls.Add(Me.btnMenu32)
        Me.pnlItems.Controls.Add(Me.btnMenu29)
        Me.pnlItems.Controls.Add(Me.btnMenu30)
        Me.pnlItems.Controls.Add(Me.btnMenu28)
        Me.pnlItems.Controls.Add(Me.btnMenu27)
        Me.pnlItems.Controls.Add(Me.btnMenu24)
        Me.pnlItems.Controls.Add(Me.btnMenu25)
        Me.pnlItems.Controls.Add(Me.btnMenu23)
        Me.pnlItems.Controls.Add(Me.btnMenu22)
        Me.pnlItems.Controls.Add(Me.btnMenu19)
        Me.pnlItems.Controls.Add(Me.btnMenu20)
        Me.pnlItems.Controls.Add(Me.btnMenu18)
        Me.pnlItems.Controls.Add(Me.btnMenu17)
        Me.pnlItems.Controls.Add(Me.btnMenu14)
        Me.pnlItems.Controls.Add(Me.btnMenu15)
        Me.pnlItems.Controls.Add(Me.btnMenu13)
        Me.pnlItems.Controls.Add(Me.btnMenu12)
        Me.pnlItems.Controls.Add(Me.btnMenu9)
        Me.pnlItems.Controls.Add(Me.btnMenu10)
        Me.pnlItems.Controls.Add(Me.btnMenu8)
        Me.pnlItems.Controls.Add(Me.btnMenu7)
        Me.pnlItems.Controls.Add(Me.btnMenu31)
        Me.pnlItems.Controls.Add(Me.btnMenu26)
        Me.pnlItems.Controls.Add(Me.btnMenu21)
        Me.pnlItems.Controls.Add(Me.btnMenu16)
        Me.pnlItems.Controls.Add(Me.btnMenu11)
        Me.pnlItems.Controls.Add(Me.btnMenu6)
        Me.pnlItems.Controls.Add(Me.btnMenu4)
        Me.pnlItems.Controls.Add(Me.btnMenu5)
        Me.pnlItems.Controls.Add(Me.btnMenu3)
        Me.pnlItems.Controls.Add(Me.btnMenu1)
        Me.pnlItems.Controls.Add(Me.btnMenu2)
        Me.pnlItems.Location = New System.Drawing.Point(150, 0)
        Me.pnlItems.Name = "pnlItems"
        Me.pnlItems.Size = New System.Drawing.Size(504, 576)
        Me.pnlItems.TabIndex = 1
        '
        'pnlSubItemPages
        '
        Me.pnlSubItemPages.Controls.Add(Me.btnPage2)
        Me.pnlSubItemPages.Controls.Add(Me.btnPage4)
        Me.pnlSubItemPages.Controls.Add(Me.btnPage5)
        Me.pnlSubItemPages.Controls.Add(Me.btnPage3)
        Me.pnlSubItemPages.Controls.Add(Me.btnPage1)
        Me.pnlSubItemPages.Location = New System.Drawing.Point(0, 0)
        Me.pnlSubItemPages.Name = "pnlSubItemPages"
        Me.pnlSubItemPages.Size = New System.Drawing.Size(504, 71)
        Me.pnlSubItemPages.TabIndex = 37
        Me.pnlSubItemPages.Visible = False
        '
        'pnlCart
        '
        Me.pnlCart.Controls.Add(Me.btnFinish)
        Me.pnlCart.Controls.Add(Me.btnSelectNone)
        Me.pnlCart.Controls.Add(Me.btnSelectAll)
        Me.pnlCart.Controls.Add(Me.btnSelectMultiple)
        Me.pnlCart.Controls.Add(Me.Button1)
        Me.pnlCart.Controls.Add(Me.Button3)
        Me.pnlCart.Controls.Add(Me.Button4)
        Me.pnlCart.Controls.Add(Me.Button5)
        Me.pnlCart.Controls.Add(Me.dgvCart)
        Me.pnlCart.Controls.Add(Me.pnlItemBtns)
        Me.pnlCart.Controls.Add(Me.pnlSeats)
        Me.pnlCart.Controls.Add(Me.btnTicketMinus)
        Me.pnlCart.Controls.Add(Me.btnShowSeat)
        Me.pnlCart.Controls.Add(Me.btnSeatPlus)
        Me.pnlCart.Controls.Add(Me.btnSeatMinus)
        Me.pnlCart.Controls.Add(Me.btnTicketShow)
        Me.pnlCart.Controls.Add(Me.btnTicketPlus)
        Me.pnlCart.Controls.Add(Me.btnLine)
        Me.pnlCart.Location = New System.Drawing.Point(660, 3)
        Me.pnlCart.Name = "pnlCart"
        Me.pnlCart.Size = New System.Drawing.Size(361, 762)
        Me.pnlCart.TabIndex = 43
        '
        'pnlItemBtns
        '
        Me.pnlItemBtns.Controls.Add(Me.btnSetPrice)
        Me.pnlItemBtns.Controls.Add(Me.btnRemoveItems)
        Me.pnlItemBtns.Controls.Add(Me.btnQuantity)
        Me.pnlItemBtns.Controls.Add(Me.btnRepeatItems)
        Me.pnlItemBtns.Controls.Add(Me.btnCompItems)
        Me.pnlItemBtns.Location = New System.Drawing.Point(0, 619)
        Me.pnlItemBtns.Name = "pnlItemBtns"
        Me.pnlItemBtns.Size = New System.Drawing.Size(361, 71)
        Me.pnlItemBtns.TabIndex = 81
        '
        'pnlSeats
        '
        Me.pnlSeats.Controls.Add(Me.btnSeat1)
        Me.pnlSeats.Controls.Add(Me.btnSeat2)
        Me.pnlSeats.Controls.Add(Me.btnSeatNext)
        Me.pnlSeats.Controls.Add(Me.btnSeat3)
        Me.pnlSeats.Controls.Add(Me.btnSeat7)
        Me.pnlSeats.Controls.Add(Me.btnSeat6)
        Me.pnlSeats.Controls.Add(Me.btnSeat8)
        Me.pnlSeats.Controls.Add(Me.btnSeat5)
        Me.pnlSeats.Controls.Add(Me.btnSeatBack)
        Me.pnlSeats.Controls.Add(Me.btnSeat4)
        Me.pnlSeats.Controls.Add(Me.GroupBox5)
        Me.pnlSeats.Controls.Add(Me.GroupBox4)
        Me.pnlSeats.Location = New System.Drawing.Point(0, 0)
        Me.pnlSeats.Name = "pnlSeats"
        Me.pnlSeats.Size = New System.Drawing.Size(361, 75)
        Me.pnlSeats.TabIndex = 34
        Me.pnlSeats.Visible = False
        '
        'GroupBox5
        '
        Me.GroupBox5.Controls.Add(Me.Button253)
        Me.GroupBox5.Controls.Add(Me.btnTIcket)
        Me.GroupBox5.Controls.Add(Me.Button254)
        Me.GroupBox5.Controls.Add(Me.Button255)
        Me.GroupBox5.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox5.ForeColor = System.Drawing.Color.Maroon
        Me.GroupBox5.Location = New System.Drawing.Point(136, 10)
        Me.GroupBox5.Name = "GroupBox5"
        Me.GroupBox5.Size = New System.Drawing.Size(113, 105)
        Me.GroupBox5.TabIndex = 26
        Me.GroupBox5.TabStop = False
        Me.GroupBox5.Text = "Ticket"
        Me.GroupBox5.Visible = False
        '
        'GroupBox4
        '
        Me.GroupBox4.Controls.Add(Me.Button250)
        Me.GroupBox4.Controls.Add(Me.btnSeat)
        Me.GroupBox4.Controls.Add(Me.Button251)
        Me.GroupBox4.Controls.Add(Me.Button252)
        Me.GroupBox4.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox4.ForeColor = System.Drawing.Color.Maroon
        Me.GroupBox4.Location = New System.Drawing.Point(102, 16)
        Me.GroupBox4.Name = "GroupBox4"
        Me.GroupBox4.Size = New System.Drawing.Size(113, 105)
        Me.GroupBox4.TabIndex = 25
        Me.GroupBox4.TabStop = False
        Me.GroupBox4.Text = "Seat"
        Me.GroupBox4.Visible = False
        '
        'pnlOrderType
        '
        Me.pnlOrderType.Controls.Add(Me.pnlNewOrderButtons)
        Me.pnlOrderType.Controls.Add(Me.pnlSections)
        Me.pnlOrderType.Controls.Add(Me.pnlDiagram)
        Me.pnlOrderType.Location = New System.Drawing.Point(3, 96)
        Me.pnlOrderType.Name = "pnlOrderType"
        Me.pnlOrderType.Size = New System.Drawing.Size(1018, 669)
        Me.pnlOrderType.TabIndex = 20
        Me.pnlOrderType.Tag = "diagramBG"
        '
        'pnlNewOrderButtons
        '
        Me.pnlNewOrderButtons.BackColor = System.Drawing.Color.Transparent
        Me.pnlNewOrderButtons.Controls.Add(Me.btnDineIn)
        Me.pnlNewOrderButtons.Controls.Add(Me.btnTakeout)
        Me.pnlNewOrderButtons.Controls.Add(Me.btnDelivery)
        Me.pnlNewOrderButtons.Controls.Add(Me.btnBarTab)
        Me.pnlNewOrderButtons.Controls.Add(Me.btnForHere)
        Me.pnlNewOrderButtons.Controls.Add(Me.btnToGo)
        Me.pnlNewOrderButtons.Location = New System.Drawing.Point(158, 573)
        Me.pnlNewOrderButtons.Margin = New System.Windows.Forms.Padding(0)
        Me.pnlNewOrderButtons.Name = "pnlNewOrderButtons"
        Me.pnlNewOrderButtons.Size = New System.Drawing.Size(704, 92)
        Me.pnlNewOrderButtons.TabIndex = 6
        '
        'pnlSections
        '
        Me.pnlSections.BackColor = System.Drawing.Color.Transparent
        Me.pnlSections.Location = New System.Drawing.Point(3, 3)
        Me.pnlSections.Name = "pnlSections"
        Me.pnlSections.Size = New System.Drawing.Size(117, 570)
        Me.pnlSections.TabIndex = 5
        '
        'pnlDiagram
        '
        Me.pnlDiagram.BackColor = System.Drawing.Color.Transparent
        Me.pnlDiagram.Location = New System.Drawing.Point(120, 3)
        Me.pnlDiagram.Name = "pnlDiagram"
        Me.pnlDiagram.Size = New System.Drawing.Size(898, 570)
        Me.pnlDiagram.TabIndex = 4
        '
        'pnlPendingOrders
        '
        Me.pnlPendingOrders.Controls.Add(Me.pnlPendingButtons)
        Me.pnlPendingOrders.Controls.Add(Me.FlowLayoutPanel14)
        Me.pnlPendingOrders.Controls.Add(Me.Label73)
        Me.pnlPendingOrders.Controls.Add(Me.Label12)
        Me.pnlPendingOrders.Location = New System.Drawing.Point(3, 96)
        Me.pnlPendingOrders.Name = "pnlPendingOrders"
        Me.pnlPendingOrders.Size = New System.Drawing.Size(1018, 669)
        Me.pnlPendingOrders.TabIndex = 21
        Me.pnlPendingOrders.Visible = False
        '
        'pnlPendingButtons
        '
        Me.pnlPendingButtons.Controls.Add(Me.btnPendDineIn)
        Me.pnlPendingButtons.Controls.Add(Me.btnPendTakeout)
        Me.pnlPendingButtons.Controls.Add(Me.btnPendDriveThru)
        Me.pnlPendingButtons.Controls.Add(Me.btnPendDelivery)
        Me.pnlPendingButtons.Controls.Add(Me.btnPendBarTab)
        Me.pnlPendingButtons.Controls.Add(Me.btnAccounts)
        Me.pnlPendingButtons.Location = New System.Drawing.Point(158, 75)
        Me.pnlPendingButtons.Margin = New System.Windows.Forms.Padding(0)
        Me.pnlPendingButtons.Name = "pnlPendingButtons"
        Me.pnlPendingButtons.Size = New System.Drawing.Size(585, 92)
        Me.pnlPendingButtons.TabIndex = 16
        '
        'FlowLayoutPanel14
        '
        Me.FlowLayoutPanel14.Controls.Add(Me.txtLookup)
        Me.FlowLayoutPanel14.Controls.Add(Me.Button159)
        Me.FlowLayoutPanel14.Controls.Add(Me.Button160)
        Me.FlowLayoutPanel14.Controls.Add(Me.Button161)
        Me.FlowLayoutPanel14.Controls.Add(Me.Button162)
        Me.FlowLayoutPanel14.Controls.Add(Me.Button163)
        Me.FlowLayoutPanel14.Controls.Add(Me.Button164)
        Me.FlowLayoutPanel14.Controls.Add(Me.Button165)
        Me.FlowLayoutPanel14.Controls.Add(Me.Button166)
        Me.FlowLayoutPanel14.Controls.Add(Me.Button167)
        Me.FlowLayoutPanel14.Controls.Add(Me.Button168)
        Me.FlowLayoutPanel14.Controls.Add(Me.Button169)
        Me.FlowLayoutPanel14.Controls.Add(Me.Button170)
        Me.FlowLayoutPanel14.Location = New System.Drawing.Point(400, 318)
        Me.FlowLayoutPanel14.Name = "FlowLayoutPanel14"
        Me.FlowLayoutPanel14.Size = New System.Drawing.Size(218, 322)
        Me.FlowLayoutPanel14.TabIndex = 15
        '
        'txtLookup
        '
        Me.txtLookup.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtLookup.Location = New System.Drawing.Point(1, 1)
        Me.txtLookup.Margin = New System.Windows.Forms.Padding(1)
        Me.txtLookup.Name = "txtLookup"
        Me.txtLookup.Size = New System.Drawing.Size(210, 31)
        Me.txtLookup.TabIndex = 0
        Me.txtLookup.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label73
        '
        Me.Label73.Font = New System.Drawing.Font("Microsoft Sans Serif", 21.75!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Underline), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label73.ForeColor = System.Drawing.Color.FromArgb(CType(CType(18, Byte), Integer), CType(CType(125, Byte), Integer), CType(CType(221, Byte), Integer))
        Me.Label73.Location = New System.Drawing.Point(0, 270)
        Me.Label73.Name = "Label73"
        Me.Label73.Size = New System.Drawing.Size(1018, 45)
        Me.Label73.TabIndex = 11
        Me.Label73.Text = "Settle Order By Number"
        Me.Label73.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label12
        '
        Me.Label12.Font = New System.Drawing.Font("Microsoft Sans Serif", 21.75!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Underline), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label12.ForeColor = System.Drawing.Color.FromArgb(CType(CType(18, Byte), Integer), CType(CType(125, Byte), Integer), CType(CType(221, Byte), Integer))
        Me.Label12.Location = New System.Drawing.Point(0, 0)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(1018, 45)
        Me.Label12.TabIndex = 10
        Me.Label12.Text = "Pending Orders"
        Me.Label12.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblLogged
        '
        Me.lblLogged.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblLogged.Location = New System.Drawing.Point(475, 51)
        Me.lblLogged.Name = "lblLogged"
        Me.lblLogged.Size = New System.Drawing.Size(73, 44)
        Me.lblLogged.TabIndex = 22
        Me.lblLogged.Text = "Hello, BelriVik Developer"
        Me.lblLogged.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'pnlCPanel
        '
        Me.pnlCPanel.Controls.Add(Me.pnlTransaction)
        Me.pnlCPanel.Controls.Add(Me.pnlView)
        Me.pnlCPanel.Controls.Add(Me.pnlRefund)
        Me.pnlCPanel.Controls.Add(Me.pnlTips)
        Me.pnlCPanel.Controls.Add(Me.pnlCreditRefund)
        Me.pnlCPanel.Controls.Add(Me.pnlButtons)
        Me.pnlCPanel.Location = New System.Drawing.Point(3, 96)
        Me.pnlCPanel.Name = "pnlCPanel"
        Me.pnlCPanel.Size = New System.Drawing.Size(1018, 669)
        Me.pnlCPanel.TabIndex = 23
        Me.pnlCPanel.Visible = False
        '
        'pnlTransaction
        '
        Me.pnlTransaction.Controls.Add(Me.lblTicket)
        Me.pnlTransaction.Controls.Add(Me.Label15)
        Me.pnlTransaction.Controls.Add(Me.lblOrderID)
        Me.pnlTransaction.Controls.Add(Me.Label13)
        Me.pnlTransaction.Controls.Add(Me.lblEBT)
        Me.pnlTransaction.Controls.Add(Me.lblGiftCert)
        Me.pnlTransaction.Controls.Add(Me.Label119)
        Me.pnlTransaction.Controls.Add(Me.Label120)
        Me.pnlTransaction.Controls.Add(Me.btnReprintCredit)
        Me.pnlTransaction.Controls.Add(Me.Label88)
        Me.pnlTransaction.Controls.Add(Me.dgvCredit)
        Me.pnlTransaction.Controls.Add(Me.btnRering)
        Me.pnlTransaction.Controls.Add(Me.lblMethod)
        Me.pnlTransaction.Controls.Add(Me.Label39)
        Me.pnlTransaction.Controls.Add(Me.lblStatus)
        Me.pnlTransaction.Controls.Add(Me.lblTerminal)
        Me.pnlTransaction.Controls.Add(Me.lblEmployee)
        Me.pnlTransaction.Controls.Add(Me.Label37)
        Me.pnlTransaction.Controls.Add(Me.Label36)
        Me.pnlTransaction.Controls.Add(Me.Label35)
        Me.pnlTransaction.Controls.Add(Me.Button93)
        Me.pnlTransaction.Controls.Add(Me.btnVoid)
        Me.pnlTransaction.Controls.Add(Me.btnReprintReceipts)
        Me.pnlTransaction.Controls.Add(Me.lblTime)
        Me.pnlTransaction.Controls.Add(Me.lblDate)
        Me.pnlTransaction.Controls.Add(Me.Label34)
        Me.pnlTransaction.Controls.Add(Me.Label30)
        Me.pnlTransaction.Controls.Add(Me.lblCustomerAdd2)
        Me.pnlTransaction.Controls.Add(Me.lblGiftcard)
        Me.pnlTransaction.Controls.Add(Me.lblCheck)
        Me.pnlTransaction.Controls.Add(Me.lblCredit)
        Me.pnlTransaction.Controls.Add(Me.lblCash)
        Me.pnlTransaction.Controls.Add(Me.lblGrandTotal)
        Me.pnlTransaction.Controls.Add(Me.Label33)
        Me.pnlTransaction.Controls.Add(Me.Label32)
        Me.pnlTransaction.Controls.Add(Me.Label31)
        Me.pnlTransaction.Controls.Add(Me.lbl)
        Me.pnlTransaction.Controls.Add(Me.Label29)
        Me.pnlTransaction.Controls.Add(Me.lblPhone)
        Me.pnlTransaction.Controls.Add(Me.Label27)
        Me.pnlTransaction.Controls.Add(Me.lblCustomerAdd)
        Me.pnlTransaction.Controls.Add(Me.lblCustomerName)
        Me.pnlTransaction.Controls.Add(Me.lblInvoiceID)
        Me.pnlTransaction.Controls.Add(Me.Label26)
        Me.pnlTransaction.Controls.Add(Me.Label23)
        Me.pnlTransaction.Controls.Add(Me.Label21)
        Me.pnlTransaction.Controls.Add(Me.Button89)
        Me.pnlTransaction.Controls.Add(Me.Button90)
        Me.pnlTransaction.Controls.Add(Me.dgvTrans)
        Me.pnlTransaction.Controls.Add(Me.Label19)
        Me.pnlTransaction.Location = New System.Drawing.Point(0, 0)
        Me.pnlTransaction.Name = "pnlTransaction"
        Me.pnlTransaction.Size = New System.Drawing.Size(1018, 669)
        Me.pnlTransaction.TabIndex = 6
        '
        'lblTicket
        '
        Me.lblTicket.AutoSize = True
        Me.lblTicket.Font = New System.Drawing.Font("Microsoft Sans Serif", 20.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTicket.Location = New System.Drawing.Point(870, 176)
        Me.lblTicket.Name = "lblTicket"
        Me.lblTicket.Size = New System.Drawing.Size(144, 31)
        Me.lblTicket.TabIndex = 63
        Me.lblTicket.Text = "Invoice ID:"
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.Font = New System.Drawing.Font("Microsoft Sans Serif", 20.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label15.Location = New System.Drawing.Point(697, 176)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(103, 31)
        Me.Label15.TabIndex = 62
        Me.Label15.Text = "Ticket:"
        '
        'lblOrderID
        '
        Me.lblOrderID.AutoSize = True
        Me.lblOrderID.Font = New System.Drawing.Font("Microsoft Sans Serif", 20.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblOrderID.Location = New System.Drawing.Point(869, 144)
        Me.lblOrderID.Name = "lblOrderID"
        Me.lblOrderID.Size = New System.Drawing.Size(144, 31)
        Me.lblOrderID.TabIndex = 61
        Me.lblOrderID.Text = "Invoice ID:"
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.Font = New System.Drawing.Font("Microsoft Sans Serif", 20.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label13.Location = New System.Drawing.Point(696, 144)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(135, 31)
        Me.Label13.TabIndex = 60
        Me.Label13.Text = "Order ID:"
        '
        'lblEBT
        '
        Me.lblEBT.AutoSize = True
        Me.lblEBT.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblEBT.Location = New System.Drawing.Point(579, 442)
        Me.lblEBT.Name = "lblEBT"
        Me.lblEBT.Size = New System.Drawing.Size(84, 20)
        Me.lblEBT.TabIndex = 59
        Me.lblEBT.Text = "Invoice ID:"
        '
        'lblGiftCert
        '
        Me.lblGiftCert.AutoSize = True
        Me.lblGiftCert.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblGiftCert.Location = New System.Drawing.Point(579, 420)
        Me.lblGiftCert.Name = "lblGiftCert"
        Me.lblGiftCert.Size = New System.Drawing.Size(84, 20)
        Me.lblGiftCert.TabIndex = 58
        Me.lblGiftCert.Text = "Invoice ID:"
        '
        'Label119
        '
        Me.Label119.AutoSize = True
        Me.Label119.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label119.Location = New System.Drawing.Point(347, 442)
        Me.Label119.Name = "Label119"
        Me.Label119.Size = New System.Drawing.Size(109, 20)
        Me.Label119.TabIndex = 57
        Me.Label119.Text = "EBT Tender:"
        '
        'Label120
        '
        Me.Label120.AutoSize = True
        Me.Label120.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label120.Location = New System.Drawing.Point(347, 420)
        Me.Label120.Name = "Label120"
        Me.Label120.Size = New System.Drawing.Size(193, 20)
        Me.Label120.TabIndex = 56
        Me.Label120.Text = "Gift Certificate Tender:"
        '
        'Label88
        '
        Me.Label88.Font = New System.Drawing.Font("Microsoft Sans Serif", 20.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label88.Location = New System.Drawing.Point(744, 287)
        Me.Label88.Name = "Label88"
        Me.Label88.Size = New System.Drawing.Size(257, 31)
        Me.Label88.TabIndex = 54
        Me.Label88.Text = "Credit Trans:"
        Me.Label88.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'dgvCredit
        '
        Me.dgvCredit.AllowUserToAddRows = False
        Me.dgvCredit.AllowUserToDeleteRows = False
        Me.dgvCredit.AllowUserToResizeColumns = False
        Me.dgvCredit.AllowUserToResizeRows = False
        DataGridViewCellStyle11.BackColor = System.Drawing.Color.White
        DataGridViewCellStyle11.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle11.ForeColor = System.Drawing.Color.Black
        DataGridViewCellStyle11.SelectionBackColor = System.Drawing.Color.Cyan
        DataGridViewCellStyle11.SelectionForeColor = System.Drawing.Color.Black
        Me.dgvCredit.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle11
        Me.dgvCredit.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.Fill
        Me.dgvCredit.BackgroundColor = System.Drawing.Color.White
        Me.dgvCredit.ColumnHeadersBorderStyle = System.Windows.Forms.DataGridViewHeaderBorderStyle.[Single]
        DataGridViewCellStyle12.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle12.BackColor = System.Drawing.Color.Bisque
        DataGridViewCellStyle12.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle12.ForeColor = System.Drawing.Color.Black
        DataGridViewCellStyle12.SelectionBackColor = System.Drawing.Color.Black
        DataGridViewCellStyle12.SelectionForeColor = System.Drawing.Color.White
        DataGridViewCellStyle12.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgvCredit.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle12
        Me.dgvCredit.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        DataGridViewCellStyle13.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle13.BackColor = System.Drawing.Color.White
        DataGridViewCellStyle13.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle13.ForeColor = System.Drawing.Color.Black
        DataGridViewCellStyle13.SelectionBackColor = System.Drawing.Color.Cyan
        DataGridViewCellStyle13.SelectionForeColor = System.Drawing.Color.Black
        DataGridViewCellStyle13.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.dgvCredit.DefaultCellStyle = DataGridViewCellStyle13
        Me.dgvCredit.EnableHeadersVisualStyles = False
        Me.dgvCredit.GridColor = System.Drawing.Color.Black
        Me.dgvCredit.Location = New System.Drawing.Point(744, 318)
        Me.dgvCredit.MultiSelect = False
        Me.dgvCredit.Name = "dgvCredit"
        Me.dgvCredit.ReadOnly = True
        DataGridViewCellStyle14.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle14.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle14.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle14.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle14.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle14.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle14.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgvCredit.RowHeadersDefaultCellStyle = DataGridViewCellStyle14
        Me.dgvCredit.RowHeadersVisible = False
        Me.dgvCredit.ScrollBars = System.Windows.Forms.ScrollBars.None
        Me.dgvCredit.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dgvCredit.ShowCellErrors = False
        Me.dgvCredit.Size = New System.Drawing.Size(256, 159)
        Me.dgvCredit.TabIndex = 53
        '
        'lblMethod
        '
        Me.lblMethod.AutoSize = True
        Me.lblMethod.Font = New System.Drawing.Font("Microsoft Sans Serif", 20.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblMethod.Location = New System.Drawing.Point(849, 72)
        Me.lblMethod.Name = "lblMethod"
        Me.lblMethod.Size = New System.Drawing.Size(112, 31)
        Me.lblMethod.TabIndex = 51
        Me.lblMethod.Text = "Method:"
        '
        'Label39
        '
        Me.Label39.AutoSize = True
        Me.Label39.Font = New System.Drawing.Font("Microsoft Sans Serif", 20.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label39.Location = New System.Drawing.Point(691, 72)
        Me.Label39.Name = "Label39"
        Me.Label39.Size = New System.Drawing.Size(119, 31)
        Me.Label39.TabIndex = 50
        Me.Label39.Text = "Method:"
        '
        'lblStatus
        '
        Me.lblStatus.AutoSize = True
        Me.lblStatus.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblStatus.Location = New System.Drawing.Point(466, 548)
        Me.lblStatus.Name = "lblStatus"
        Me.lblStatus.Size = New System.Drawing.Size(84, 20)
        Me.lblStatus.TabIndex = 49
        Me.lblStatus.Text = "Invoice ID:"
        '
        'lblTerminal
        '
        Me.lblTerminal.AutoSize = True
        Me.lblTerminal.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTerminal.Location = New System.Drawing.Point(489, 514)
        Me.lblTerminal.Name = "lblTerminal"
        Me.lblTerminal.Size = New System.Drawing.Size(84, 20)
        Me.lblTerminal.TabIndex = 48
        Me.lblTerminal.Text = "Invoice ID:"
        '
        'lblEmployee
        '
        Me.lblEmployee.AutoSize = True
        Me.lblEmployee.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblEmployee.Location = New System.Drawing.Point(504, 480)
        Me.lblEmployee.Name = "lblEmployee"
        Me.lblEmployee.Size = New System.Drawing.Size(84, 20)
        Me.lblEmployee.TabIndex = 47
        Me.lblEmployee.Text = "Invoice ID:"
        '
        'Label37
        '
        Me.Label37.AutoSize = True
        Me.Label37.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label37.Location = New System.Drawing.Point(348, 548)
        Me.Label37.Name = "Label37"
        Me.Label37.Size = New System.Drawing.Size(67, 20)
        Me.Label37.TabIndex = 46
        Me.Label37.Text = "Status:"
        '
        'Label36
        '
        Me.Label36.AutoSize = True
    End Sub

End Class
