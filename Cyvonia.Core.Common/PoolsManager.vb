' Keeps objects in two lists, idle and busy, and moves them between these: CheckOut takes a random
' idle object and marks it busy, CheckIn moves an object from busy back to idle, and AddToBusyPool
' registers an object as busy directly. The methods that change the lists hold Monitor locks on
' the lists they touch, so a move between the two lists happens as one step. The count properties
' read the lists without locking. Any failure is rethrown as a BMException of type LikelyBug,
' carrying the original message and source.
Option Strict On
Option Explicit On 

'+-------------------------------------------------------------------------+
'|    PoolsManager                                                         |
'+-------------------------------------------------------------------------+
Public Class PoolsManager
    Inherits System.ComponentModel.Component

    ''' <summary>
    ''' Objects ready to be handed out; CheckOut draws from here and CheckIn returns objects here.
    ''' </summary>
    Dim IdlePool As New ArrayList
    Dim BusyPool As New ArrayList

    ''' <summary>
    ''' Picks which idle object CheckOut returns, so repeated checkouts are spread over the pool.
    ''' </summary>
    Dim Randomizer As New Random

    Public ReadOnly Property IdlePoolCount() As Int32
        Get
            Return IdlePool.Count
        End Get
    End Property
    Public ReadOnly Property BusyPoolCount() As Int32
        Get
            Return BusyPool.Count
        End Get
    End Property

    Public ReadOnly Property BothPoolsCount() As Int32
        Get
            Return IdlePool.Count + BusyPool.Count
        End Get
    End Property

    Public Sub CheckIn(ByVal obj As Object)
        Dim localIdlePool As ArrayList = ArrayList.Synchronized(IdlePool)
        Dim localBusyPool As ArrayList = ArrayList.Synchronized(BusyPool)

        Try
            System.Threading.Monitor.Enter(IdlePool)
            System.Threading.Monitor.Enter(BusyPool)

            ' Remove does nothing if obj is not in the busy list, so the object is still added to
            ' idle, and a repeated CheckIn adds it twice.
            localBusyPool.Remove(obj)
            localIdlePool.Add(obj)
        Catch ex As Exception
            Throw New BMException(BMException.exType.LikelyBug, ex.Message, ex.Source, "", "", 0, "", "")
        Finally
            System.Threading.Monitor.Exit(IdlePool)
            System.Threading.Monitor.Exit(BusyPool)
        End Try
    End Sub

    Public Function CheckOut() As Object
        Try
            System.Threading.Monitor.Enter(IdlePool)
            System.Threading.Monitor.Enter(BusyPool)
            ' An empty idle pool yields Nothing rather than waiting or creating an object, so
            ' callers must test the result.
            If IdlePool.Count = 0 Then
                Return Nothing
            Else
                Dim I As Int32 = Randomizer.Next(IdlePool.Count)
                Dim Obj As Object = IdlePool(I)
                IdlePool.RemoveAt(I)
                BusyPool.Add(Obj)
                Return Obj
            End If
        Catch ex As Exception
            Throw New BMException(BMException.exType.LikelyBug, ex.Message, ex.Source, "", "", 0, "", "")
        Finally
            System.Threading.Monitor.Exit(BusyPool)
            System.Threading.Monitor.Exit(IdlePool)
        End Try
    End Function

    ''' <summary>
    ''' Only the busy list changes here, so only its lock is taken; the object can later move to
    ''' idle through CheckIn.
    ''' </summary>
    Public Sub AddToBusyPool(ByVal obj As Object)
        Try
            System.Threading.Monitor.Enter(BusyPool)
            BusyPool.Add(obj)
        Catch ex As Exception
            Throw New BMException(BMException.exType.LikelyBug, ex.Message, ex.Source, "", "", 0, "", "")
        Finally
            System.Threading.Monitor.Exit(BusyPool)
        End Try
    End Sub

End Class
