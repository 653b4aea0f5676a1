Imports System.Reflection

<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' A fresh temp folder for each test, and the reflection calls that reach the forms' private
''' members the way the program's own events do.
''' </summary>
Public MustInherit Class TempFolderTest
    Implements IDisposable

    Protected ReadOnly Folder As String = Directory.CreateDirectory(Path.Combine(Path.GetTempPath(), Path.GetRandomFileName())).FullName

    Public Sub Dispose() Implements IDisposable.Dispose
        Directory.Delete(Folder, True)
    End Sub

    Protected Function WriteFile(Name As String, ParamArray Lines As String()) As String
        Dim FullName As String = Path.Combine(Folder, Name)
        Directory.CreateDirectory(Path.GetDirectoryName(FullName))
        File.WriteAllLines(FullName, Lines)
        Return FullName
    End Function

    Protected Shared Function CallPrivate(Target As Object, Name As String, ParamArray Args As Object()) As Object
        Return Target.GetType().GetMethod(Name, BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(Target, Args)
    End Function

    ''' <summary>Raises a control's event through its protected On... method, so Handles clauses run.</summary>
    Protected Shared Sub Raise(Control As Control, OnMethod As String, Args As EventArgs)
        Dim Method As MethodInfo = Control.GetType().GetMethod(OnMethod, BindingFlags.NonPublic Or BindingFlags.Instance, Nothing, {Args.GetType()}, Nothing)
        Method.Invoke(Control, {Args})
    End Sub
End Class
