''' <summary>
''' Startup form that shows the splash screen, sets the thread's UI and formatting culture to en-US,
''' opens MainForm, and then uses a timer to close both the splash screen and itself once MainForm
''' has full opacity.
''' </summary>
Public Class StartForm

    Private Sub StartForm_Load(sender As System.Object, e As System.EventArgs) Handles Me.Load

        'Display the splash screen
        '----------------------------------------------------------------------------------------------------
        CryptoLicenseSetup = New LogicNP.CryptoLicensing.CryptoLicense("LICENSE_VALIDATION_KEY")
        SplashForm.TopMost = True
        SplashForm.Show()
        ' Lets the splash screen paint before the remaining startup work runs.
        Application.DoEvents()

        ' Set the current culture
        '----------------------------------------------------------------------------------------------------
        System.Threading.Thread.CurrentThread.CurrentUICulture = New System.Globalization.CultureInfo("en-US")
        System.Threading.Thread.CurrentThread.CurrentCulture = New System.Globalization.CultureInfo("en-US")

        Timer1.Enabled = True

        MainForm.Show()

    End Sub

    Dim i As Integer

    Private Sub Timer1_Tick(sender As System.Object, e As System.EventArgs) Handles Timer1.Tick

        i = i + 1

        ' After the first tick i is always at least 1, so MainForm's opacity alone decides when
        ' both forms close.
        If MainForm.Opacity = 1 And i >= 1 Then

            SplashForm.Close()
            Me.Close()

        End If

    End Sub

End Class
