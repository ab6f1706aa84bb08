' Replacement for the kernel32 functions the program Declare'd (GetSystemDirectory, SetDllDirectory,
' Sleep), which cannot be called under Mono. The "system directory" is the program's own data
' folder: $VELRIVIA_SYSTEM_DIR when set, else the "system" folder beside VelriVia.exe.
Imports System.IO
Imports System.Text

Namespace WindowsHost

    Public Module Kernel32

        Private Function SystemDirectory() As String
            Dim dir As String = Environment.GetEnvironmentVariable("VELRIVIA_SYSTEM_DIR")
            If String.IsNullOrEmpty(dir) Then dir = Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "system")
            Return dir.TrimEnd(Path.DirectorySeparatorChar, "\"c)
        End Function

        ''' <summary>Fills Buffer with the folder and returns its length, or the size needed when Size is too small.</summary>
        Public Function GetSystemDirectory(ByVal Buffer As StringBuilder, ByVal Size As Integer) As Long
            Dim dir As String = SystemDirectory()
            If dir.Length >= Size Then Return dir.Length + 1
            Buffer.Length = 0
            Buffer.Append(dir)
            Return dir.Length
        End Function

        ''' <summary>The String-buffer form: the folder comes back in lpBuffer.</summary>
        Public Function GetSystemDirectory(ByRef lpBuffer As String, ByVal nSize As Long) As Long
            Dim buffer As New StringBuilder
            Dim length As Long = GetSystemDirectory(buffer, CInt(nSize))
            If length <= buffer.Length Then lpBuffer = buffer.ToString
            Return length
        End Function

        ''' <summary>Mono finds no native DLLs through it; answers success.</summary>
        Public Function SetDllDirectory(ByVal Buffer As StringBuilder, ByVal Size As Integer) As Long
            Return 1
        End Function

        Public Sub Sleep(ByVal dwMilliseconds As Long)
            System.Threading.Thread.Sleep(CInt(dwMilliseconds))
        End Sub

    End Module

End Namespace
