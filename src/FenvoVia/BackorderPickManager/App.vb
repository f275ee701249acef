Namespace FenvoVia.BackorderPickManager
Public Class App
    ''' <summary>
    ''' The program's settings, loaded on first use from the settings file in the program's folder.
    ''' </summary>
    Public Shared ReadOnly Configuration As Settings = Settings.Load()

    Public Class Settings
        Private Shared ReadOnly FilePath As String = Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "BackorderManager.settings.xml")

        ''' <summary>
        ''' Names the IMS Core store; by default the sample store beside the program.
        ''' </summary>
        Public CoreEndPointName As String = "SampleCore"
        Public SavedUserID As String = ""

        ''' <summary>
        ''' Defaults when there is no settings file yet.
        ''' </summary>
        Friend Shared Function Load() As Settings
            If Not File.Exists(FilePath) Then Return New Settings
            Using reader As Stream = File.OpenRead(FilePath)
                Return CType(New XmlSerializer(GetType(Settings)).Deserialize(reader), Settings)
            End Using
        End Function

        Public Sub Write()
            Using writer As Stream = File.Create(FilePath)
                Call New XmlSerializer(GetType(Settings)).Serialize(writer, Me)
            End Using
        End Sub
    End Class
End Class
End Namespace
