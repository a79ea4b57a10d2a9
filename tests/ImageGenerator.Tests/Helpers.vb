Imports System.Globalization
Imports System.IO
Imports System.Reflection
Imports System.Runtime.InteropServices
Imports Microsoft.Win32

<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' The form as the program builds it, with the dialog-free paths that the command line uses and
''' the protected members the tests read.
''' </summary>
Friend Class TestForm
    Inherits LinearSpecific

    Public Sub UseFile(ByVal name As String)
        CMDAPP = 1
        NameFile = name
    End Sub

    Public ReadOnly Property SaveDialog As SaveFileDialog
        Get
            Return saveFileDialog1
        End Get
    End Property

    Public Function CMtoInches(ByVal value As String) As String
        Return ConvertCMtoInches(value)
    End Function

    Public Function InchestoCM(ByVal value As String) As String
        Return ConvertInchestoCM(value)
    End Function
End Class

Friend Module Helpers

    <DllImport("__Internal")>
    Private Function mono_runtime_set_main_args(ByVal argc As Integer, ByVal argv As String()) As Integer
    End Function

    Public ReadOnly ExePath As String = Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "ImageGenerator.exe")

    ''' <summary>
    ''' The program's settings key, read from the program itself.
    ''' </summary>
    Public ReadOnly SettingsKey As String = CStr(GetType(CommonImpementation).GetField("CompleteSubKey", BindingFlags.NonPublic Or BindingFlags.Static).GetValue(Nothing))

    ''' <summary>
    ''' The test host has arguments of its own, which CommonLoad would take for a command line and
    ''' then end the process: the window starts as from the desktop, with none, metric, and with
    ''' the settings of the last run cleared unless they are kept.
    ''' </summary>
    Public Sub PrepareStart(Optional ByVal keepSettings As Boolean = False)
        mono_runtime_set_main_args(1, {Environment.GetCommandLineArgs()(0)})
        Threading.Thread.CurrentThread.CurrentCulture = CultureInfo.InvariantCulture
        If Not keepSettings Then Registry.CurrentUser.DeleteSubKeyTree(SettingsKey, False)
    End Sub

    Public Function Start(Optional ByVal keepSettings As Boolean = False) As TestForm
        PrepareStart(keepSettings)
        Dim form As New TestForm()
        form.Show()
        Return form
    End Function

    ''' <summary>
    ''' Runs click, and hands the modal dialog that it opens to answer, which must close it.
    ''' </summary>
    Public Sub WithDialog(ByVal click As Action, ByVal answer As Action(Of Form))
        Dim before As List(Of Form) = Application.OpenForms.Cast(Of Form).ToList()
        Using timer As New Timer With {.Interval = 100}
            AddHandler timer.Tick, Sub()
                                       Dim dialog As Form = Application.OpenForms.Cast(Of Form).FirstOrDefault(Function(f) Not before.Contains(f))
                                       If dialog IsNot Nothing Then
                                           timer.Stop()
                                           answer(dialog)
                                       End If
                                   End Sub
            timer.Start()
            click()
        End Using
    End Sub

    ''' <summary>
    ''' Clicks the button of a dialog by its text, as a user does.
    ''' </summary>
    Public Sub ClickButton(ByVal parent As Control, ByVal text As String)
        For Each child As Control In parent.Controls
            If TypeOf child Is Button AndAlso child.Text.Replace("&", "") = text Then
                CType(child, Button).PerformClick()
                Return
            End If
            ClickButton(child, text)
        Next
    End Sub

    Public Function NewFolder() As String
        Dim folder As String = Path.Combine(Path.GetTempPath(), Path.GetRandomFileName())
        Directory.CreateDirectory(folder)
        Return folder
    End Function

    ''' <summary>
    ''' Runs the program with a command line, as a user does, and returns its exit code.
    ''' </summary>
    Public Function RunProgram(ByVal folder As String, ByVal commandLine As String) As Integer
        Dim info As New ProcessStartInfo("mono", """" & ExePath & """ " & commandLine) With {
            .UseShellExecute = False, .WorkingDirectory = folder, .RedirectStandardError = True}
        info.EnvironmentVariables("MONO_IOMAP") = "all"
        Using program As Process = Process.Start(info)
            ' Mono's X11 driver at times prints this line of its own while it starts.
            Dim errors As String = program.StandardError.ReadToEnd().Replace("Could not set X locale modifiers" & vbLf, "")
            program.WaitForExit()
            Assert.Equal("", errors)
            Return program.ExitCode
        End Using
    End Function

    ''' <summary>
    ''' Any image, metafiles included, as a bitmap.
    ''' </summary>
    Public Function Raster(ByVal image As Image) As Bitmap
        Dim result As New Bitmap(image.Width, image.Height)
        Using g As Graphics = Graphics.FromImage(result)
            g.Clear(Color.White)
            g.DrawImage(image, 0, 0, image.Width, image.Height)
        End Using
        Return result
    End Function

    Public Function Raster(ByVal file As String) As Bitmap
        Using image As Image = Image.FromFile(file)
            Return Raster(image)
        End Using
    End Function

    ''' <summary>
    ''' The most dark runs on one row: the bars, where a row crosses them all.
    ''' </summary>
    Public Function BarCount(ByVal image As Bitmap) As Integer
        Dim most As Integer = 0
        For y As Integer = 0 To image.Height - 1
            Dim runs As Integer = 0
            Dim wasDark As Boolean = False
            For x As Integer = 0 To image.Width - 1
                Dim dark As Boolean = image.GetPixel(x, y).GetBrightness() < 0.5
                If dark AndAlso Not wasDark Then runs += 1
                wasDark = dark
            Next
            most = Math.Max(most, runs)
        Next
        Return most
    End Function

    Public Function BarCount(ByVal file As String) As Integer
        Using image As Bitmap = Raster(file)
            Return BarCount(image)
        End Using
    End Function

    Public Function SizeOf(ByVal file As String) As Size
        Using image As Image = Image.FromFile(file)
            Return image.Size
        End Using
    End Function

    Public Function HasPixel(ByVal image As Bitmap, ByVal wanted As Color) As Boolean
        For y As Integer = 0 To image.Height - 1
            For x As Integer = 0 To image.Width - 1
                If image.GetPixel(x, y).ToArgb() = wanted.ToArgb() Then Return True
            Next
        Next
        Return False
    End Function

End Module
