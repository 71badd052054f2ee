Imports Xunit.Abstractions

' The parts keep their state in modules, so tests run one at a time, and the tests of the running
' program (collection "Program") run before the others point that state elsewhere.
<Assembly: CollectionBehavior(DisableTestParallelization:=True)>
<Assembly: TestCollectionOrderer("NorraTro.Tests.ProgramFirst", "NorraTro.Tests")>

Public Class ProgramFirst
    Implements ITestCollectionOrderer

    Public Function OrderTestCollections(ByVal Collections As IEnumerable(Of ITestCollection)) As IEnumerable(Of ITestCollection) Implements ITestCollectionOrderer.OrderTestCollections
        Return Collections.OrderBy(Function(C) If(C.DisplayName = "Program", 0, 1))
    End Function
End Class
