<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmLogin
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    Friend WithEvents pnlLogin As System.Windows.Forms.Panel
    Friend WithEvents btnTimeClock As System.Windows.Forms.Button
    Friend WithEvents btnExit As System.Windows.Forms.Button
    Friend WithEvents tmrSettings As System.Windows.Forms.Timer
    Friend WithEvents lblClock As System.Windows.Forms.Label
    Friend WithEvents tmrClock As System.Windows.Forms.Timer
    Friend WithEvents tmrFocus As System.Windows.Forms.Timer
    Friend WithEvents Button29 As System.Windows.Forms.Button
    Friend WithEvents Button30 As System.Windows.Forms.Button
    Friend WithEvents Button31 As System.Windows.Forms.Button
    Friend WithEvents tmrPrintError As System.Windows.Forms.Timer
    Friend WithEvents tmrPrintServer As System.Windows.Forms.Timer
    Friend WithEvents btnLogin As System.Windows.Forms.Button
    Friend WithEvents tmrPrintLocked As System.Windows.Forms.Timer
    Friend WithEvents tmrDemo As System.Windows.Forms.Timer
    Friend WithEvents tmrSchedOrders As System.Windows.Forms.Timer
    Friend WithEvents tmrAllSched As System.Windows.Forms.Timer
    Friend WithEvents tmrPrintLockedRestart As System.Windows.Forms.Timer
    Friend WithEvents btnRestart As System.Windows.Forms.Button
    Friend WithEvents tmrAutoClockOut As System.Windows.Forms.Timer
    Friend WithEvents tmrFireKitchen As System.Windows.Forms.Timer
    Friend WithEvents tmrLoader As System.Windows.Forms.Timer
    Friend WithEvents bgwOnlineOrders As System.ComponentModel.BackgroundWorker
    Friend WithEvents tmrOnlineOrders As System.Windows.Forms.Timer
    Friend WithEvents bgwNotificationServer As System.ComponentModel.BackgroundWorker
    Friend WithEvents tmrNotificationServer As System.Windows.Forms.Timer
    Friend WithEvents lblTermNum As System.Windows.Forms.Label
    Friend WithEvents tmrConnection As System.Windows.Forms.Timer
    Friend WithEvents tmrBackup As System.Windows.Forms.Timer
    Friend WithEvents bgwBackup As System.ComponentModel.BackgroundWorker
    Friend WithEvents bgwSG As System.ComponentModel.BackgroundWorker
    Friend WithEvents tmrSG As System.Windows.Forms.Timer
    Friend WithEvents tmrSGPunch As System.Windows.Forms.Timer
    Friend WithEvents bgwSGPunch As System.ComponentModel.BackgroundWorker
    Friend WithEvents tmrSGPunchRetry As System.Windows.Forms.Timer
    Friend WithEvents bgwSGPunchRetry As System.ComponentModel.BackgroundWorker
    Friend WithEvents txtInput As System.Windows.Forms.TextBox
    Friend WithEvents txtCard As System.Windows.Forms.TextBox
    Friend WithEvents btnBackspace As System.Windows.Forms.Button
    Friend WithEvents Button23 As System.Windows.Forms.Button
    Friend WithEvents btnNumPadClear As System.Windows.Forms.Button
    Friend WithEvents Button19 As System.Windows.Forms.Button
    Friend WithEvents Button20 As System.Windows.Forms.Button
    Friend WithEvents Button21 As System.Windows.Forms.Button
    Friend WithEvents Button16 As System.Windows.Forms.Button
    Friend WithEvents Button17 As System.Windows.Forms.Button
    Friend WithEvents Button18 As System.Windows.Forms.Button
    Friend WithEvents Button13 As System.Windows.Forms.Button
    Friend WithEvents Button14 As System.Windows.Forms.Button
    Friend WithEvents Button15 As System.Windows.Forms.Button
    Friend WithEvents pnlClock As System.Windows.Forms.Panel
    Friend WithEvents btnSubmit As System.Windows.Forms.Button
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    Friend WithEvents lblDate As System.Windows.Forms.Label
    Friend WithEvents lblRestInfo As System.Windows.Forms.Label
End Class
