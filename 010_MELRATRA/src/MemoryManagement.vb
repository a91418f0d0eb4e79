''' <summary>
''' Gives back memory the program no longer uses: a full collection after pending finalizers.
''' </summary>
Public Class MemoryManagement

    Public Shared Sub FlushMemory()
        GC.Collect()
        GC.WaitForPendingFinalizers()
        GC.Collect()
    End Sub

End Class
