Imports System.IO

''' <summary>
''' The sample database of the Jet stand-in, made from stubs/ETAIREIA_XYZ.sql through the sqlite3
''' shell, as the program's build makes it.
''' </summary>
Public Module SampleDatabase

    ''' <summary>Makes the sample database as ETAIREIA_XYZ.mdb in folder, with extraSql run after the
    ''' script; returns its path.</summary>
    Public Function Make(ByVal folder As String, Optional ByVal extraSql As String = "") As String
        Dim dir As String = AppDomain.CurrentDomain.BaseDirectory
        Do Until File.Exists(Path.Combine(dir, "stubs", "ETAIREIA_XYZ.sql"))
            dir = Path.GetDirectoryName(dir.TrimEnd(Path.DirectorySeparatorChar))
        Loop
        Dim db As String = Path.Combine(folder, "ETAIREIA_XYZ.mdb")
        Dim psi As New ProcessStartInfo("sqlite3", """" & db & """")
        psi.UseShellExecute = False
        psi.RedirectStandardInput = True
        Using p As Process = Process.Start(psi)
            Dim stdin As New StreamWriter(p.StandardInput.BaseStream, New System.Text.UTF8Encoding(False))
            stdin.Write(File.ReadAllText(Path.Combine(dir, "stubs", "ETAIREIA_XYZ.sql")) & extraSql)
            stdin.Close()
            p.WaitForExit()
        End Using
        Return db
    End Function

End Module
