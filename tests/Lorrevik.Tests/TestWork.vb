Imports System.Reflection

<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' What every test shares: a scratch working folder (under Mono the program's C:\... paths are
''' file names in the current folder) and the form, made as the program makes it.
''' </summary>
Public Module TestWork

    ''' <summary>Makes a new empty working folder, moves into it and builds FormPrincipal.</summary>
    Public Function NewForm() As FormPrincipal
        Dim folder = Path.Combine(Path.GetTempPath(), "lorrevik-test-" & Guid.NewGuid().ToString("N"))
        Directory.CreateDirectory(folder)
        Environment.CurrentDirectory = folder
        Return New FormPrincipal()
    End Function

    ''' <summary>Raises a control's event (Click, DoubleClick ...) as a user's action would.</summary>
    Public Sub Raise(control As Control, Optional what As String = "Click")
        GetType(Control).GetMethod("On" & what, BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(control, {EventArgs.Empty})
    End Sub

    ''' <summary>Calls a private member of the form by name.</summary>
    Public Function CallPrivate(form As FormPrincipal, name As String, ParamArray args() As Object) As Object
        Return GetType(FormPrincipal).GetMethod(name, BindingFlags.NonPublic Or BindingFlags.Public Or BindingFlags.Instance).Invoke(form, args)
    End Function

    ''' <summary>The day's log of one log type (Z, B, K ...), as HISTORIC names it.</summary>
    Public Function DayLog(tipus As String) As String
        Dim name = "C:\Belvotia\Lorrevik\" & tipus & "\logday\" & Now.Year & "\" & Now.ToString("yyyyMMdd") & ".dll"
        Return If(File.Exists(name), File.ReadAllText(name), "")
    End Function

    ''' <summary>What the command interpreter stand-in (stubs/) was asked to run.</summary>
    Public Function StubLog() As String
        Return If(File.Exists("stubs.log"), File.ReadAllText("stubs.log"), "")
    End Function

End Module
