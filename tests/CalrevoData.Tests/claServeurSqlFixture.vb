''' <summary>
''' The SQL Server stand-in (tests/Commun/claServeurSqlTest.vb), started once for the tests of the class.
''' </summary>
Public Class claServeurSqlFixture
    Inherits claServeurSqlTest

End Class
