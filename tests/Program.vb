<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' Drives the program's forms through their default instances, as the running program joins them.
''' </summary>
Module Program
    Public Function MainForm() As frmMain
        Dim f As frmMain = Global.Annunciator.My.MyProject.Forms.frmMain
        If Not f.Visible Then f.Show()
        Return f
    End Function

    Public Function OpenForm(Of T As Form)() As T
        Application.DoEvents()
        Return Application.OpenForms.OfType(Of T)().LastOrDefault(Function(frm) Not frm.IsDisposed)
    End Function

    ''' <summary>
    ''' Pumps the message loop until the condition holds or the seconds run out.
    ''' </summary>
    Public Function Pump(ByVal bCondition As Func(Of Boolean), Optional ByVal iSeconds As Integer = 20) As Boolean
        Dim tEnd As Date = Now.AddSeconds(iSeconds)
        Do Until bCondition()
            If Now > tEnd Then Return False
            Application.DoEvents()
            Threading.Thread.Sleep(20)
        Loop
        Return True
    End Function

    Public Function TempPath(ByVal strName As String) As String
        Dim strFolder As String = IO.Path.Combine(IO.Path.GetTempPath(), "annunciator-tests")
        IO.Directory.CreateDirectory(strFolder)
        Return IO.Path.Combine(strFolder, strName)
    End Function

    ''' <summary>
    ''' A PCM WAV file with a 16-byte fmt chunk and 8-bit samples.
    ''' </summary>
    Public Function WaveFile(ByVal strName As String, ByVal iChannels As Integer, ByVal iRate As Integer, ByVal bytSamples() As Byte) As String
        Dim s As New IO.MemoryStream()
        Dim w As New IO.BinaryWriter(s)
        w.Write(Text.Encoding.ASCII.GetBytes("RIFF"))
        w.Write(36 + bytSamples.Length)
        w.Write(Text.Encoding.ASCII.GetBytes("WAVEfmt "))
        w.Write(16)
        w.Write(CShort(1))
        w.Write(CShort(iChannels))
        w.Write(iRate)
        w.Write(iRate * iChannels)
        w.Write(CShort(iChannels))
        w.Write(CShort(8))
        w.Write(Text.Encoding.ASCII.GetBytes("data"))
        w.Write(bytSamples.Length)
        w.Write(bytSamples)
        IO.File.WriteAllBytes(TempPath(strName), s.ToArray())
        Return TempPath(strName)
    End Function

    Public Function Samples(ByVal iCount As Integer) As Byte()
        Return Enumerable.Range(0, iCount).Select(Function(i) CByte(i Mod 200 + 20)).ToArray()
    End Function

    ''' <summary>
    ''' A new image in the main window, as File > New gives it, with the voices tab selected.
    ''' </summary>
    Public Function NewImage() As frmMain
        Dim f As frmMain = MainForm()
        f.mnuNew.PerformClick()
        f.tabMain.SelectedTab = f.tabVoice
        Return f
    End Function
End Module
