Imports System.Diagnostics
Imports System.IO
Imports System.Threading

''' <summary>
''' Tests that use it share the "Desktop" collection, so that one program at a time is on the screen.
''' Runs a Windows Forms program of the project as users start it, on the Xvfb display that
''' .ci/run starts (DISPLAY), and reads its screen back through xdotool, ImageMagick and tesseract.
''' </summary>
Public Class Desktop
    Implements IDisposable

    Public ReadOnly Process As Process

    Public Sub New(ByVal Exe As String, ParamArray Args As String())
        Dim Info As New ProcessStartInfo("mono", """" & Exe & """ " & String.Join(" ", Args.Select(Function(a) """" & a & """"))) With {
            .UseShellExecute = False, .WorkingDirectory = Path.GetDirectoryName(Exe)}
        Process = Process.Start(Info)
    End Sub

    Public Shared Function Run(ByVal Command As String, ByVal Args As String) As String
        Dim Info As New ProcessStartInfo(Command, Args) With {.UseShellExecute = False, .RedirectStandardOutput = True}
        Using p As Process = Process.Start(Info)
            Dim Output As String = p.StandardOutput.ReadToEnd
            p.WaitForExit()
            Return Output
        End Using
    End Function

    ''' <summary>Waits for a window of this name; False when none came within the time.</summary>
    Public Function WaitForWindow(ByVal Name As String, Optional ByVal Seconds As Integer = 60) As Boolean
        For i As Integer = 1 To Seconds * 2
            If Run("xdotool", "search --name """ & Name & """").Trim <> "" Then Return True
            If Process.HasExited Then Return False
            Thread.Sleep(500)
        Next
        Return False
    End Function

    ''' <summary>
    ''' The text of a window (the whole screen by default), less its first Left pixels, as tesseract
    ''' reads a screenshot of it enlarged.
    ''' </summary>
    Public Shared Function ScreenText(Optional ByVal Window As String = "root", Optional ByVal Left As Integer = 0) As String
        Dim Shot As String = Path.Combine(Path.GetTempPath, "screen-" & Window & ".png")
        Run("import", "-window " & Window & " -crop +" & Left & "+0 +repage -resize 300% " & Shot)
        Return Run("tesseract", Shot & " - --psm 6")
    End Function

    Public Sub Key(ByVal Name As String)
        Run("xdotool", "key " & Name)
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        If Not Process.HasExited Then Process.Kill()
        Process.Dispose()
    End Sub
End Class
