' Stand-in for the kernel32 CreateMutex that TALDELIX's Module1 declared (Windows only): a named
' System.Threading.Mutex, kept open in a handle table for the life of the process, as Windows keeps
' a handle that is never closed.
Imports System.Collections.Generic
Imports System.Threading

Public Module Kernel32
    Private ReadOnly mutexes As New List(Of Mutex)

    ''' <summary>
    ''' Returns a nonzero handle. lpMutexAttributes is ignored.
    ''' </summary>
    Public Function CreateMutex(ByVal lpMutexAttributes As Integer, ByVal bInitialOwner As Integer, ByVal lpName As String) As Integer
        mutexes.Add(New Mutex(bInitialOwner <> 0, lpName))
        Return mutexes.Count
    End Function
End Module
