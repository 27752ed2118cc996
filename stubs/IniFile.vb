' Stand-in for MadMilkman.Ini (not served by any registry): the IniFile members that the program
' calls, handed on to the served package PeanutButter.INI.
Namespace MadMilkman.Ini

    Public Class IniFile
        Private ReadOnly _file As New PeanutButter.INI.INIFile()

        Public Sub Load(ByVal filePath As String)
            If Not System.IO.File.Exists(filePath) Then Throw New System.IO.FileNotFoundException("INI file not found.", filePath)
            _file.Load(filePath)
        End Sub

        Public ReadOnly Property Sections(ByVal name As String) As IniSection
            Get
                If Not _file.HasSection(name) Then Throw New KeyNotFoundException("No section " & name)
                Return New IniSection(_file(name))
            End Get
        End Property
    End Class

    Public Class IniSection
        Private ReadOnly _keys As IDictionary(Of String, String)

        Friend Sub New(ByVal keys As IDictionary(Of String, String))
            _keys = keys
        End Sub

        Public ReadOnly Property Keys(ByVal name As String) As IniKey
            Get
                Return New IniKey(_keys(name))
            End Get
        End Property
    End Class

    Public Class IniKey
        Public ReadOnly Property Value As String

        Friend Sub New(ByVal value As String)
            Me.Value = value
        End Sub
    End Class

End Namespace
