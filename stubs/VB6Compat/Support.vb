' Stands in for Microsoft.VisualBasic.Compatibility.VB6.Support (the VB6 compatibility library of
' .NET Framework, not available under Mono): only the members that the HSM Editor calls.
Imports System.Reflection
Imports System.Runtime.InteropServices

Namespace Microsoft.VisualBasic.Compatibility.VB6

    Public Module Support

        Private dpiX As Single, dpiY As Single

        ''' <summary>The program's folder, without a trailing separator.</summary>
        Public Function GetPath() As String
            Return AppDomain.CurrentDomain.BaseDirectory.TrimEnd(IO.Path.DirectorySeparatorChar, IO.Path.AltDirectorySeparatorChar)
        End Function

        ''' <summary>The program's file name without its extension.</summary>
        Public Function GetEXEName() As String
            Dim asm As Assembly = Assembly.GetEntryAssembly()
            If asm Is Nothing Then Return Diagnostics.Process.GetCurrentProcess().ProcessName
            Return IO.Path.GetFileNameWithoutExtension(asm.Location)
        End Function

        Public Function CopyArray(ByVal SourceArray As Array) As Array
            If SourceArray Is Nothing Then Return Nothing
            Return CType(SourceArray.Clone(), Array)
        End Function

        Private Sub ReadDpi()
            If dpiX <> 0 Then Return
            Try
                Using g As Graphics = Graphics.FromHwnd(IntPtr.Zero)
                    dpiX = g.DpiX
                    dpiY = g.DpiY
                End Using
            Catch
                dpiX = 96
                dpiY = 96
            End Try
        End Sub

        Public Function PixelsToTwipsX(ByVal X As Double) As Double
            ReadDpi()
            Return X * 1440 / dpiX
        End Function

        Public Function PixelsToTwipsY(ByVal Y As Double) As Double
            ReadDpi()
            Return Y * 1440 / dpiY
        End Function

        Public Function TwipsToPixelsX(ByVal X As Double) As Double
            ReadDpi()
            Return X * dpiX / 1440
        End Function

        Public Function TwipsToPixelsY(ByVal Y As Double) As Double
            ReadDpi()
            Return Y * dpiY / 1440
        End Function

        ''' <summary>
        ''' The compatibility library's Format also accepts first-day-of-week and first-week-of-year
        ''' arguments; this stub takes only the expression and the style and passes them to
        ''' Strings.Format.
        ''' </summary>
        Public Function Format(ByVal Expression As Object, Optional ByVal Style As String = "") As String
            Return Strings.Format(Expression, Style)
        End Function

        Public Function FontChangeName(ByVal CurrentFont As Font, ByVal Name As String) As Font
            Return New Font(Name, CurrentFont.Size, CurrentFont.Style, CurrentFont.Unit)
        End Function

        Public Function FontChangeSize(ByVal CurrentFont As Font, ByVal Size As Single) As Font
            Return New Font(CurrentFont.FontFamily, Size, CurrentFont.Style, CurrentFont.Unit)
        End Function

        ''' <summary>The module handle of the program.</summary>
        Public Function GetHInstance() As IntPtr
            Dim asm As Assembly = If(Assembly.GetEntryAssembly(), Assembly.GetExecutingAssembly())
            Return Marshal.GetHINSTANCE(asm.GetModules()(0))
        End Function

    End Module

End Namespace
