' Shared set-up for the tests: the program's own start, as Main_Load runs it behind the licence
' check, with the build output folder as the install folder and a scratch folder as the user files
' folder. The tests share the program's module state, so they run one at a time.
<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

Public Module TestSupport
    Public Sub StartBehindLicenceCheck()
        InstallDir = AppDomain.CurrentDomain.BaseDirectory.TrimEnd("/"c, "\"c)
        Dim work As String = System.IO.Path.Combine(System.IO.Path.GetTempPath(), "belvanex_tests_" & Guid.NewGuid().ToString("N"))
        System.IO.Directory.CreateDirectory(work)
        ChDir(work)
        UserDir = work
        BELVANEX_cpp_exe = InstallDir & "\Comp_cpp.exe"
        CurrentOutputFile = "output.dat"
        CurrentReportFile = "report.dat"
        GlobalErrors.Clear()
        Init()
        HardCodedDefaultInputs()
        CopyUserInput(CurrentInputs, DefaultInputs)
    End Sub

    ''' <summary>The Main window the module code refers to (the My.Forms default instance).</summary>
    Public Function MainWindow() As Main
        Return WindowsApplication1.My.MyProject.Forms.Main
    End Function

    ''' <summary>Calls a form's event handler (e.g. a button's Click handler) the way the event does.</summary>
    Public Sub Raise(target As Object, handler As String, Optional e As EventArgs = Nothing)
        Dim m = target.GetType().GetMethod(handler, Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Public)
        m.Invoke(target, If(m.GetParameters().Length = 0, Nothing, New Object() {target, If(e, EventArgs.Empty)}))
    End Sub

    ''' <summary>What a repaint of the control shows, as after the window was covered or minimized.</summary>
    Public Function Repainted(c As System.Windows.Forms.Control) As System.Drawing.Bitmap
        Dim shown As New System.Drawing.Bitmap(c.Width, c.Height)
        c.DrawToBitmap(shown, New System.Drawing.Rectangle(0, 0, c.Width, c.Height))
        Return shown
    End Function

    ''' <summary>Reads the shipped default database, as File > Open does.</summary>
    Public Sub OpenShippedDatabase()
        StartBehindLicenceCheck()
        System.IO.File.Copy(InstallDir & "/BELVANEX_Default.udb", CurDir() & "/BELVANEX_Default.udb")
        CurrentUnifiedDBFile = CurDir() & "/BELVANEX_Default.udb"
        IO_UnifiedDatabaseFile(CurrentUnifiedDBFile, 1)
    End Sub
End Module

Public Module Lookups
    Public Function FindLading(name As String) As Integer
        For i As Integer = 1 To NumLading
            If Lading(i).Name = name Then Return i
        Next
        Return 0
    End Function

    Public Function FindInsulation(name As String) As Integer
        For i As Integer = 1 To NumInsulation
            If Insulation(i).Name = name Then Return i
        Next
        Return 0
    End Function
End Module
