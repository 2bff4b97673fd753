''' <summary>
''' Holds one DAO database engine instance shared across the program.
''' </summary>
Module UpgradeSupport
    Friend DAODBEngine_definst As New DAO.DBEngine
End Module
