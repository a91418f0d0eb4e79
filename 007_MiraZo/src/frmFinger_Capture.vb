' A borderless form that listens to a fingerprint reader, writes each reader event as a line of
' text, and shows each finished sample as a scaled picture. On Load, Init registers the form as
' the event handler of the reader held by formLogin, and StartCapture runs after it; FormClosed
' calls StopCapture. Every UI update goes through a public setter that calls Invoke on its private
' underscore counterpart, so reader callbacks can run it from any thread. Subclasses override Init
' and Process and use ExtractFeatures to turn samples into feature sets. Two buttons close the
' form with OK or Cancel.
Imports DPFP
Imports DPFP.Capture


Public Class frmFinger_Capture
    Inherits Form
    Implements DPFP.Capture.EventHandler

    ''' <summary>
    ''' Must be assigned before the form loads, because Init reads its Capturer to register this
    ''' form for reader events.
    ''' </summary>
    Public formLogin As frmLogin

#Region "Form Designer"

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'INITIALIZE THEME
        My.Forms.frmLogin.setFormBackground(Me, True)
        ' The theme comes from the default frmLogin instance, not from the formLogin field.
        My.Forms.frmLogin.applyTheme(Me.Controls)
    End Sub
#End Region

#Region "Base Init"
    Protected Overridable Sub Init()
        Try
            ' If formLogin is Nothing or the assignment throws, a message box is shown and loading
            ' continues with no handler registered, so no events arrive.
            formLogin.Capturer.EventHandler = Me

        Catch ex As Exception
            MessageBox.Show("Can't initiate capture operation!", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub
#End Region

#Region "Process and Extract Features"
    Protected Overridable Sub Process(ByVal Sample As DPFP.Sample)
        ' Disposing the converted bitmap here works because _DrawPicture keeps its own resized
        ' copy, not this one.
        Using bmp As Bitmap = ConvertSampleToBitmap(Sample)
            DrawPicture(bmp)
        End Using
    End Sub

    Protected Function ConvertSampleToBitmap(ByVal Sample As DPFP.Sample) As Bitmap
        Dim convertor As New DPFP.Capture.SampleConversion()
        Dim bitmap As Bitmap = Nothing
        ' ConvertToPicture fills the ByRef bitmap, which starts as Nothing.
        convertor.ConvertToPicture(Sample, bitmap)
        Return bitmap
    End Function

    ''' <summary>
    ''' Returns Nothing unless the extractor reports Good feedback, so callers test for Nothing to
    ''' skip poor samples; Purpose picks the kind of feature set to build.
    ''' </summary>
    Protected Function ExtractFeatures(ByVal Sample As DPFP.Sample, ByVal Purpose As DPFP.Processing.DataPurpose) As DPFP.FeatureSet
        Dim Extractor As New DPFP.Processing.FeatureExtraction()  ' Create a feature extractor
        Dim feedback As CaptureFeedback = CaptureFeedback.None
        Dim features As New DPFP.FeatureSet()
        Extractor.CreateFeatureSet(Sample, Purpose, feedback, features)
        If (feedback = CaptureFeedback.Good) Then
            Return features
        Else
            Return Nothing
        End If
    End Function
#End Region

#Region "Form Handlers"
    Protected Sub StartCapture()
    End Sub

    Protected Sub StopCapture()
    End Sub

    ''' <summary>
    ''' Init must come first so the handler is registered before capture starts.
    ''' </summary>
    Private Sub CaptureForm_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Init()
        StartCapture()
    End Sub


    Private Sub CaptureForm_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles MyBase.FormClosed
        StopCapture()
    End Sub
#End Region

#Region "EventHandler Members"
    ''' <summary>
    ''' Reports and prompts for another scan before handing the sample to Process, which subclasses
    ''' extend with feature extraction.
    ''' </summary>
    Public Sub OnComplete(ByVal Capture As Object, ByVal ReaderSerialNumber As String, ByVal Sample As Sample) Implements DPFP.Capture.EventHandler.OnComplete
        MakeReport("The fingerprint sample was captured.")
        SetPrompt("Scan the same fingerprint again.")
        Process(Sample)
    End Sub

    Public Sub OnFingerGone(ByVal Capture As Object, ByVal ReaderSerialNumber As String) Implements DPFP.Capture.EventHandler.OnFingerGone
        MakeReport("The finger was removed from the fingerprint reader.")
    End Sub

    Public Sub OnFingerTouch(ByVal Capture As Object, ByVal ReaderSerialNumber As String) Implements DPFP.Capture.EventHandler.OnFingerTouch
        MakeReport("The fingerprint reader was touched.")
    End Sub

    Public Sub OnReaderConnect(ByVal Capture As Object, ByVal ReaderSerialNumber As String) Implements DPFP.Capture.EventHandler.OnReaderConnect
        MakeReport("The fingerprint reader was connected.")
    End Sub

    Public Sub OnReaderDisconnect(ByVal Capture As Object, ByVal ReaderSerialNumber As String) Implements DPFP.Capture.EventHandler.OnReaderDisconnect
        MakeReport("The fingerprint reader was disconnected.")
    End Sub

    ''' <summary>
    ''' Any feedback other than Good is reported as poor.
    ''' </summary>
    Public Sub OnSampleQuality(ByVal Capture As Object, ByVal ReaderSerialNumber As String, ByVal CaptureFeedback As DPFP.Capture.CaptureFeedback) Implements DPFP.Capture.EventHandler.OnSampleQuality
        If CaptureFeedback = DPFP.Capture.CaptureFeedback.Good Then
            MakeReport("The quality of the fingerprint sample is good.")
        Else
            MakeReport("The quality of the fingerprint sample is poor.")
        End If
    End Sub
#End Region

#Region "Updating UI"
    Protected Sub SetStatus(ByVal status)
        ' Invoke runs the private setter on the UI thread and waits for it; the object array
        ' supplies its single argument.
        Me.Invoke(New FunctionCall(AddressOf _SetStatus), New Object() {status})
    End Sub
    Private Sub _SetStatus(ByVal status)
        Me.StatusLine.Text = status
    End Sub

    Protected Sub SetPrompt(ByVal text)
        Me.Invoke(New FunctionCall(AddressOf _SetPrompt), New Object() {text})
    End Sub
    Private Sub _SetPrompt(ByVal text)
        Me.Prompt.Text = text
    End Sub

    Protected Sub MakeReport(ByVal status)
        Me.Invoke(New FunctionCall(AddressOf _MakeReport), New Object() {status})
    End Sub
    Private Sub _MakeReport(ByVal status)
        ' Each report adds a line, so the log grows for the life of the form.
        Me.StatusText.AppendText(status + vbCrLf)
    End Sub

    Protected Sub DrawPicture(ByVal bmp)
        Me.Invoke(New FunctionCall(AddressOf _DrawPicture), New Object() {bmp})
    End Sub
    Private Sub _DrawPicture(ByVal bmp)
        ' The old image is kept so it can be disposed once the new one is shown; the copy is
        ' scaled to the box, so a 300x400 sample in a 150x200 box becomes 150x200.
        Dim oldImage As Image = Me.Picture.Image
        Me.Picture.Image = New Bitmap(bmp, Picture.Size) ' fit the image into the picture box
        If oldImage IsNot Nothing Then oldImage.Dispose()
    End Sub
#End Region

    Private Sub Button4_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Button4.Click
        ' Closing with Cancel tells the caller of ShowDialog that the user backed out.
        DialogResult = DialogResult.Cancel
        Me.Close()
    End Sub

    Private Sub Button1_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Button1.Click
        ' Closing with OK reports success to the caller of ShowDialog.
        DialogResult = DialogResult.OK

        Me.Close()
    End Sub
End Class
