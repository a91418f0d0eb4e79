Partial Class frmMain
    Inherits System.Windows.Forms.Form

    Friend WithEvents btnMenu29 As System.Windows.Forms.Button
    Friend WithEvents btnMenu30 As System.Windows.Forms.Button
    Friend WithEvents btnMenu28 As System.Windows.Forms.Button
    Friend WithEvents btnMenu27 As System.Windows.Forms.Button
    Friend WithEvents btnMenu24 As System.Windows.Forms.Button
    Friend WithEvents btnMenu25 As System.Windows.Forms.Button
    Friend WithEvents btnMenu23 As System.Windows.Forms.Button
    Friend WithEvents btnMenu22 As System.Windows.Forms.Button
    Friend WithEvents btnMenu19 As System.Windows.Forms.Button
    Friend WithEvents btnMenu20 As System.Windows.Forms.Button
    Friend WithEvents btnMenu18 As System.Windows.Forms.Button
    Friend WithEvents btnMenu17 As System.Windows.Forms.Button
    Friend WithEvents btnMenu14 As System.Windows.Forms.Button
    Friend WithEvents btnMenu15 As System.Windows.Forms.Button
    Friend WithEvents btnMenu13 As System.Windows.Forms.Button
    Friend WithEvents btnMenu12 As System.Windows.Forms.Button
    Friend WithEvents btnMenu9 As System.Windows.Forms.Button
    Friend WithEvents btnMenu10 As System.Windows.Forms.Button
    Friend WithEvents btnMenu8 As System.Windows.Forms.Button
    Friend WithEvents btnMenu7 As System.Windows.Forms.Button
    Friend WithEvents btnMenu31 As System.Windows.Forms.Button
    Friend WithEvents btnMenu26 As System.Windows.Forms.Button
    Friend WithEvents btnMenu21 As System.Windows.Forms.Button
    Friend WithEvents btnMenu16 As System.Windows.Forms.Button
    Friend WithEvents btnMenu11 As System.Windows.Forms.Button
    Friend WithEvents btnMenu6 As System.Windows.Forms.Button
    Friend WithEvents btnMenu4 As System.Windows.Forms.Button
    Friend WithEvents btnMenu5 As System.Windows.Forms.Button
    Friend WithEvents btnMenu3 As System.Windows.Forms.Button
    Friend WithEvents btnMenu2 As System.Windows.Forms.Button
    Friend WithEvents btnMenu1 As System.Windows.Forms.Button
    Friend WithEvents btnCat13 As System.Windows.Forms.Button
    Friend WithEvents btnCat8 As System.Windows.Forms.Button
    Friend WithEvents btnCat14 As System.Windows.Forms.Button
    Friend WithEvents btnCat11 As System.Windows.Forms.Button
    Friend WithEvents btnCat12 As System.Windows.Forms.Button
    Friend WithEvents btnCat2 As System.Windows.Forms.Button
    Friend WithEvents btnCat3 As System.Windows.Forms.Button
    Friend WithEvents btnCat4 As System.Windows.Forms.Button
    Friend WithEvents btnCat5 As System.Windows.Forms.Button
    Friend WithEvents btnCat6 As System.Windows.Forms.Button
    Friend WithEvents btnCat7 As System.Windows.Forms.Button
End Class
