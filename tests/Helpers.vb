Imports System.Reflection

' Each form lives on the thread that made it, so no two tests may run at once.
<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

Public Module Helpers

    Public Function Invoke(ByVal target As Object, ByVal name As String, ByVal ParamArray args() As Object) As Object
        Return target.GetType().GetMethod(name, BindingFlags.Instance Or BindingFlags.NonPublic).Invoke(target, args)
    End Function

    Public Sub PumpUntil(ByVal done As Func(Of Boolean))
        Dim deadline As Date = Now.AddSeconds(60)
        While Not done()
            Assert.True(Now < deadline, "timed out")
            Application.DoEvents()
            Threading.Thread.Sleep(1)
        End While
    End Sub

End Module
