' Stand-in for Windows Installer's automation object (ProgId "WindowsInstaller.Installer"), which
' these machines lack. Only the members OptoutMSI calls: OpenPackage and the session's Property.
' It reads the package for real by handing on to msitools: `msiinfo export <package> Property`.
Imports System.Collections.Generic
Imports System.Diagnostics
Imports System.Runtime.InteropServices
Imports System.Text

<ProgId("WindowsInstaller.Installer")>
Public Class Installer

    ''' <summary>Opens a package; the options (such as 1, ignore the machine's state) change nothing here.</summary>
    Public Function OpenPackage(ByVal packagePath As Object, ByVal options As Integer) As Session
        Return New Session(CStr(packagePath))
    End Function

End Class

Public Class Session

    Private ReadOnly _properties As New Dictionary(Of String, String)

    Friend Sub New(ByVal packagePath As String)
        Dim start As New ProcessStartInfo("msiinfo", "export """ & packagePath & """ Property")
        start.UseShellExecute = False
        start.RedirectStandardOutput = True
        start.RedirectStandardError = True
        start.StandardOutputEncoding = Encoding.UTF8

        Using msiinfo As Process = Process.Start(start)
            Dim table As String = msiinfo.StandardOutput.ReadToEnd()
            Dim errors As String = msiinfo.StandardError.ReadToEnd()
            msiinfo.WaitForExit()
            If msiinfo.ExitCode <> 0 Then
                Throw New COMException("OpenPackage failed: " & packagePath & ": " & errors.Trim())
            End If

            ' Three header lines (column names, column types, table name and key), then name<TAB>value rows.
            Dim rows As String() = table.Split(New String() {vbCrLf, vbLf}, StringSplitOptions.None)
            For index As Integer = 3 To rows.Length - 1
                Dim cells As String() = rows(index).Split(New Char() {ControlChars.Tab}, 2)
                If cells.Length = 2 Then _properties(cells(0)) = cells(1)
            Next
        End Using
    End Sub

    ''' <summary>The property's value from the package's Property table; "" where it has no such row.</summary>
    Public ReadOnly Property [Property](ByVal name As String) As String
        Get
            Dim value As String = Nothing
            If _properties.TryGetValue(name, value) Then Return value
            Return ""
        End Get
    End Property

End Class
