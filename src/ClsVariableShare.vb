''' <summary>
''' Holds the shared path of the XML configuration database file.
''' </summary>
Public Class ClsVariableShare
    Public Shared XmlConfigDbPath As String = "C:\INSIGHT DATA\MyPCU\Config\ConfigDB.xml"
End Class
