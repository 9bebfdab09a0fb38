Imports CalreVo.Kernel
Imports Xunit

Public Class claNavigationTests

    ''' <summary>
    ''' A record deleted from a detail form leaves the navigation, wherever it stands in the list;
    ''' once the last one is deleted, there is no current key.
    ''' </summary>
    <Fact>
    Public Sub Suppression_Retire_La_Cle_De_La_Navigation()
        Dim l_Navigation As New claNavigation
        l_Navigation.Reset(3)
        l_Navigation.Add(10)
        l_Navigation.Add(20)
        l_Navigation.Add(30)

        l_Navigation.RemoveKey(20)
        Assert.Equal(New Object() {10, 30}, l_Navigation.Navigation.ToArray())

        l_Navigation.Reset(1)
        l_Navigation.Add(40)
        Assert.False(l_Navigation.RemoveCurrentKey())
        Assert.Equal(-1, l_Navigation.GetCurrentKey(False))
    End Sub

End Class
