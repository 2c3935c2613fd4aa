Imports Cyvonia.Core.Common

Public Class PoolsManagerTests
    Inherits ConfiguredTest

    <Fact>
    Public Sub CheckOutMovesAnIdleObjectToBusyAndCheckInBringsItBack()
        Dim pool As New PoolsManager
        ' CheckOut on an empty idle pool returns Nothing; CheckIn moves an object from busy to
        ' idle, and CheckOut moves it back.
        Assert.Null(pool.CheckOut())
        pool.AddToBusyPool("a")
        pool.CheckIn("a")
        Assert.Equal(1, pool.IdlePoolCount)
        Assert.Equal("a", pool.CheckOut())
        Assert.Equal(0, pool.IdlePoolCount)
        Assert.Equal(1, pool.BusyPoolCount)
    End Sub
End Class
