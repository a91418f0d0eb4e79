Partial Class frmMain
    Inherits System.Windows.Forms.Form

    Friend WithEvents btnCat9 As System.Windows.Forms.Button
    Friend WithEvents btnCat10 As System.Windows.Forms.Button
    Friend WithEvents btnCat1 As System.Windows.Forms.Button
    Friend WithEvents btnContinue As System.Windows.Forms.Button
    Friend WithEvents btnOrderFunctions As System.Windows.Forms.Button
    Friend WithEvents btnMod5 As System.Windows.Forms.Button
    Friend WithEvents btnMod4 As System.Windows.Forms.Button
    Friend WithEvents btnMod3 As System.Windows.Forms.Button
    Friend WithEvents btnMod2 As System.Windows.Forms.Button
    Friend WithEvents btnMod1 As System.Windows.Forms.Button
    Friend WithEvents btnMenuCategories As System.Windows.Forms.Button
    Friend WithEvents btnScan As System.Windows.Forms.Button
    Friend WithEvents btnNewOrder As System.Windows.Forms.Button
    Friend WithEvents btnQSForHere As System.Windows.Forms.Button
    Friend WithEvents btnQSToGo As System.Windows.Forms.Button
    Friend WithEvents btnCheckout As System.Windows.Forms.Button
    Friend WithEvents btnReset As System.Windows.Forms.Button
    Friend WithEvents btnSavePrint As System.Windows.Forms.Button
    Friend WithEvents btnSaveOrder As System.Windows.Forms.Button
    Friend WithEvents btnSendForHere As System.Windows.Forms.Button
    Friend WithEvents btnSendDT As System.Windows.Forms.Button
    Friend WithEvents btnDineIn As System.Windows.Forms.Button
    Friend WithEvents btnTakeout As System.Windows.Forms.Button
    Friend WithEvents btnDelivery As System.Windows.Forms.Button
    Friend WithEvents btnBarTab As System.Windows.Forms.Button
    Friend WithEvents btnForHere As System.Windows.Forms.Button
    Friend WithEvents btnToGo As System.Windows.Forms.Button
    Friend WithEvents btnAccounts As System.Windows.Forms.Button
    Friend WithEvents btnPendDineIn As System.Windows.Forms.Button
    Friend WithEvents btnPendTakeout As System.Windows.Forms.Button
    Friend WithEvents btnPendDelivery As System.Windows.Forms.Button
    Friend WithEvents btnPendDriveThru As System.Windows.Forms.Button
    Friend WithEvents btnPendBarTab As System.Windows.Forms.Button
    Friend WithEvents Button159 As System.Windows.Forms.Button
    Friend WithEvents Button160 As System.Windows.Forms.Button
    Friend WithEvents Button161 As System.Windows.Forms.Button
    Friend WithEvents Button162 As System.Windows.Forms.Button
    Friend WithEvents Button163 As System.Windows.Forms.Button
    Friend WithEvents Button164 As System.Windows.Forms.Button
    Friend WithEvents Button165 As System.Windows.Forms.Button
    Friend WithEvents Button166 As System.Windows.Forms.Button
    Friend WithEvents Button167 As System.Windows.Forms.Button
    Friend WithEvents Button168 As System.Windows.Forms.Button
    Friend WithEvents Button169 As System.Windows.Forms.Button
    Friend WithEvents Button170 As System.Windows.Forms.Button
    Friend WithEvents btnReprintCredit As System.Windows.Forms.Button
    Friend WithEvents btnRering As System.Windows.Forms.Button
    Friend WithEvents Button93 As System.Windows.Forms.Button

    Friend WithEvents btnVoid As System.Windows.Forms.Button
    Friend WithEvents btnReprintReceipts As System.Windows.Forms.Button
    Friend WithEvents Button89 As System.Windows.Forms.Button
End Class
