Imports System.Reflection

''' <summary>
''' Starts each test class the way the program starts: en-US dates and a preferences file in the
''' user's folder (the test run gives the tests a home folder of their own).
''' </summary>
Public MustInherit Class ProgramTest
    Shared Sub New()
        Dim culture As New Globalization.CultureInfo("en-US")
        culture.DateTimeFormat.ShortDatePattern = "MM/dd/yyyy"
        Threading.Thread.CurrentThread.CurrentCulture = culture
        gPrefs.InitializePrefsFile()
    End Sub

    ''' <summary>Calls a form's private handler, as its button would.</summary>
    Protected Shared Function CallPrivate(ByVal target As Object, ByVal methodName As String, ParamArray args() As Object) As Object
        Return target.GetType.GetMethod(methodName, BindingFlags.NonPublic Or BindingFlags.Instance Or BindingFlags.Static).Invoke(target, args)
    End Function

    ''' <summary>
    ''' Answers every modal dialog the code under test shows, as a person would, until stopped.
    ''' </summary>
    Protected Shared Function AnswerDialogs(ByVal answer As Func(Of Windows.Forms.Form, Windows.Forms.DialogResult)) As Windows.Forms.Timer
        Dim answering As New Windows.Forms.Timer With {.Interval = 200}
        AddHandler answering.Tick, Sub()
                                       For Each shown As Windows.Forms.Form In Windows.Forms.Application.OpenForms.Cast(Of Windows.Forms.Form).Where(Function(f) f.Modal).ToList
                                           shown.DialogResult = answer(shown)
                                       Next
                                   End Sub
        answering.Start()
        Return answering
    End Function

    Protected Shared Function NewFolder() As String
        Dim folder As String = Path.Combine(Path.GetTempPath, Guid.NewGuid.ToString("N")) & Path.DirectorySeparatorChar
        Directory.CreateDirectory(folder)
        Return folder
    End Function
End Class
