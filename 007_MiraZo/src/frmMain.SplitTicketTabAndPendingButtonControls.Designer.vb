Partial Class frmMain
    Inherits System.Windows.Forms.Form

    Friend WithEvents btnEditTicket2 As System.Windows.Forms.Button
    Friend WithEvents btnPrint2 As System.Windows.Forms.Button
    Friend WithEvents btnSettle2 As System.Windows.Forms.Button
    Friend WithEvents btnTransfer2 As System.Windows.Forms.Button
    Friend WithEvents btnGrat2 As System.Windows.Forms.Button
    Friend WithEvents btnUnsplit As System.Windows.Forms.Button
    Friend WithEvents btnSplit As System.Windows.Forms.Button
    Friend WithEvents btnPrintAllTickets As System.Windows.Forms.Button
    Friend WithEvents btnTicket1 As System.Windows.Forms.Button
    Friend WithEvents btnPicked1 As System.Windows.Forms.Button
    Friend WithEvents Button104 As System.Windows.Forms.Button
    Friend WithEvents Button86 As System.Windows.Forms.Button
    Friend WithEvents btnBottom1 As System.Windows.Forms.Button
    Friend WithEvents btnDown1 As System.Windows.Forms.Button
    Friend WithEvents btnUp1 As System.Windows.Forms.Button
    Friend WithEvents btnTop1 As System.Windows.Forms.Button
    Friend WithEvents btnTax1 As System.Windows.Forms.Button
    Friend WithEvents btnEditTicket1 As System.Windows.Forms.Button
    Friend WithEvents btnPrint1 As System.Windows.Forms.Button
    Friend WithEvents btnSettle1 As System.Windows.Forms.Button
    Friend WithEvents btnTransfer1 As System.Windows.Forms.Button
    Friend WithEvents btnGrat1 As System.Windows.Forms.Button
    Friend WithEvents btnAllTabs As System.Windows.Forms.Button
    Friend WithEvents Button154 As System.Windows.Forms.Button
    Friend WithEvents Button155 As System.Windows.Forms.Button
    Friend WithEvents btnRename As System.Windows.Forms.Button
    Friend WithEvents btnCombine As System.Windows.Forms.Button
    Friend WithEvents btnTransferTab As System.Windows.Forms.Button
    Friend WithEvents btnSplitTab As System.Windows.Forms.Button
    Friend WithEvents Button188 As System.Windows.Forms.Button
    Friend WithEvents Button189 As System.Windows.Forms.Button
    Friend WithEvents btnEdit2 As System.Windows.Forms.Button
    Friend WithEvents Button216 As System.Windows.Forms.Button
    Friend WithEvents Button217 As System.Windows.Forms.Button
    Friend WithEvents btnEditDine As System.Windows.Forms.Button
    Friend WithEvents btnCancelDine As System.Windows.Forms.Button
    Friend WithEvents btnCheckDine As System.Windows.Forms.Button
    Friend WithEvents Button204 As System.Windows.Forms.Button
    Friend WithEvents Button215 As System.Windows.Forms.Button
    Friend WithEvents btnEditTakeout As System.Windows.Forms.Button
    Friend WithEvents btnCancel As System.Windows.Forms.Button
    Friend WithEvents btnPayOut As System.Windows.Forms.Button
    Friend WithEvents btnKitchenAll As System.Windows.Forms.Button
    Friend WithEvents btnKitchenSend As System.Windows.Forms.Button
    Friend WithEvents btnOutDeliveryOrders As System.Windows.Forms.Button
    Friend WithEvents btnPendingDeliveryOrders As System.Windows.Forms.Button
    Friend WithEvents btnMapIt As System.Windows.Forms.Button
    Friend WithEvents Button62 As System.Windows.Forms.Button
    Friend WithEvents Button63 As System.Windows.Forms.Button
    Friend WithEvents btnDriverOut As System.Windows.Forms.Button

End Class
