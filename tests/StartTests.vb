Imports System.IO
Imports System.Reflection
Imports System.Resources
Imports Xunit

Public Class StartTests
    <Fact>
    Public Sub StartupUriPageIsCompiledIntoTheProgram()
        ' Loads the built executable from the test's output folder, so the test needs that file
        ' beside the test assembly.
        Dim program As Assembly = Assembly.LoadFrom(Path.Combine(AppContext.BaseDirectory, "SelnovelApplicationsEinfachExif.exe"))
        Dim pages As New List(Of String)
        ' XAML pages are stored as BAML entries inside this "g.resources" manifest stream.
        Using reader As New ResourceReader(program.GetManifestResourceStream("SelnovelApplicationsEinfachExif.g.resources"))
            For Each entry As DictionaryEntry In reader
                pages.Add(CStr(entry.Key))
            Next
        End Using
        ' Passes only if a key exactly equals this lowercase name.
        Assert.Contains("mainwindow.baml", pages)
    End Sub
End Class
