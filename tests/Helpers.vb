Imports System.Reflection
Imports FenvaTra.DTalker

' There is one engine per process.
<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

' Reaches the program's controls by name and a form's DTtts, and pumps messages.
Module Helpers
    Public Function Find(Of T As Control)(ByVal parent As Control, ByVal name As String) As T
        Return CType(parent.Controls.Find(name, True)(0), T)
    End Function

    Public Sub Click(ByVal parent As Control, ByVal name As String)
        Find(Of Button)(parent, name).PerformClick()
    End Sub

    Public Function DtOf(ByVal form As Form) As DTtts
        Return CType(form.GetType().GetField("_dt", BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(form), DTtts)
    End Function

    ' Pumps messages until the condition holds or ten seconds have passed, and returns it.
    Public Function PumpUntil(ByVal condition As Func(Of Boolean)) As Boolean
        Dim watch = Stopwatch.StartNew()
        While Not condition() AndAlso watch.ElapsedMilliseconds < 10000
            Application.DoEvents()
            Threading.Thread.Sleep(5)
        End While
        Return condition()
    End Function
End Module
