' Builds a fingerprint template for one employee on top of the capture form. Each finished sample
' is drawn, turned into enrollment features and added to an Enrollment object until its status is
' Ready or Failed. On Ready it raises OnTemplate, serializes the template into the bytes field and
' starts an STA thread running Enroll, which inserts the bytes with a timestamp, the constructor's
' employee ID and formMain's managerID. On Failed the enroller is cleared and OnTemplate receives
' Nothing.
Imports DPFP
Imports DPFP.Capture
Imports DPFP.Processing
Imports DPFP.Verification
Imports System.Data.SqlClient

Public Class frmFinger_Enroll
    Inherits frmFinger_Capture

    Public Event OnTemplate(ByVal template As Object)

    ''' <summary>
    ''' Created fresh in Init, so each form load starts a new enrollment.
    ''' </summary>
    Private Enroller As Enrollment   ' Enroller
    Public formMain As frmMain

#Region "Form Handlers"
    Protected Overrides Sub Init()
        MyBase.Init()
        MyBase.Text = "Fingerprint Enrollment"
        Enroller = New DPFP.Processing.Enrollment()      ' Create an enrollment.
        UpdateStatus()
    End Sub
#End Region

    Protected Overrides Sub Process(ByVal Sample As DPFP.Sample)

        ' The base draws the picture before features are extracted.
        MyBase.Process(Sample)

        ' Process the sample and create a feature set for the enrollment purpose.
        Dim features As DPFP.FeatureSet = ExtractFeatures(Sample, DPFP.Processing.DataPurpose.Enrollment)
        
        ' Check quality of the sample and add to enroller if it's good
        If (Not features Is Nothing) Then
            Try
                MakeReport("The fingerprint feature set was created.")
                Enroller.AddFeatures(features)        ' Add feature set to template.
            Finally
                ' In the Finally the sample count is refreshed even if AddFeatures throws; that
                ' exception still propagates after the status check.
                UpdateStatus()

                ' Check if template has been created.
                Select Case Enroller.TemplateStatus
                    Case DPFP.Processing.Enrollment.Status.Ready     ' Template is ready
                        RaiseEvent OnTemplate(Enroller.Template)
                        SetPrompt("Click Done.")
                        StopCapture()
                        ' The bytes must be filled before the thread starts, because Enroll reads
                        ' this field.
                        Enroller.Template.Serialize(bytes)

                        Dim thread As New Threading.Thread(AddressOf Enroll)
                        thread.SetApartmentState(Threading.ApartmentState.STA)
                        thread.Start()

                    Case DPFP.Processing.Enrollment.Status.Failed    ' Template creation was failed.
                        ' Clearing resets the collected features so enrollment starts over with
                        ' the full count needed.
                        Enroller.Clear()
                        StopCapture()
                        RaiseEvent OnTemplate(Nothing)
                        StartCapture()
                End Select
            End Try
        End If
    End Sub

    ''' <summary>
    ''' Written on the capture path and read by the Enroll thread.
    ''' </summary>
    Private bytes() As Byte = Nothing

    Private mEmployeeID As Integer

    Public Function Enroll() As Object
        ' A 14-digit text stamp, year first with a 24-hour clock, stored as the date parameter.
        Dim now As String = Format(DateAndTime.Now, "yyyyMMddHHmmss")

        Dim sql As String = "INSERT INTO employees_finger (template, date, employee_id, manager_id) VALUES (@template, @date, @employee_id, @manager_id)"

        Dim conn As New SqlConnection(MELRATRA.Security.returnConnStr(""))
        Try
            conn.Open()
            Dim cmd As New SqlCommand(sql, conn)

            cmd.Parameters.AddWithValue("@template", bytes)
            cmd.Parameters.AddWithValue("@date", now)
            cmd.Parameters.AddWithValue("@employee_id", mEmployeeID)
            cmd.Parameters.AddWithValue("@manager_id", formMain.managerID)

            cmd.ExecuteNonQuery()
            conn.Close()
        Catch ex As Exception
            ' Failures are logged with the SQL text and not rethrown; the Finally disposes the
            ' connection either way.
            Call ErrorLog.AppEventLog(ex, sql)
        Finally
            conn.Dispose()
        End Try
    End Function

    ''' <summary>
    ''' FeaturesNeeded drops as samples are added, so the status counts down to zero.
    ''' </summary>
    Protected Sub UpdateStatus()
        ' Show number of samples needed.
        SetStatus(String.Format("Fingerprint samples needed: {0}", Enroller.FeaturesNeeded))
    End Sub

    Public Sub New(ByVal employeeID As Integer)
        MyBase.New()
        ' Kept for Enroll, which stores it as employee_id.
        mEmployeeID = employeeID
    End Sub

    Private Sub InitializeComponent()
        Me.SuspendLayout()
        '
        'frmFinger_Enroll
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.BackColor = System.Drawing.Color.Yellow
        Me.BackgroundImage = Global.MiraZo.My.Resources.Resources.password2
        Me.ClientSize = New System.Drawing.Size(400, 300)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.Name = "frmFinger_Enroll"
        Me.TopMost = True
        Me.TransparencyKey = System.Drawing.Color.Yellow
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
End Class
