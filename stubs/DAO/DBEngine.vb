' Replaces the DAO database engine (DAO.DBEngine of the Microsoft DAO 3.6 Object Library). The
' program only creates it (UpgradeSupport.vb) and opens no database through it.
Namespace DAO

    Public Class DBEngine
    End Class
End Namespace
