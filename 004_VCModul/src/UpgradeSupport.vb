''' <summary>
''' Holds a single DAO.DBEngine instance, created once and shared across the program.
''' </summary>
Module UpgradeSupport
    Friend DAODBEngine_definst As DAO.DBEngine = New DAO.DBEngine
End Module
