''' <summary>
''' The program's own folder under the machine's common application data folder, made when missing.
''' </summary>
Public Class CommonApplicationData

    Private ReadOnly m_strPath As String = IO.Path.Combine(Environment.GetFolderPath(Environment.SpecialFolder.CommonApplicationData), "IEBUrlBuilder")

    Public Sub New()
        IO.Directory.CreateDirectory(m_strPath)
    End Sub

    Public ReadOnly Property ApplicationFolderPath() As String
        Get
            Return m_strPath
        End Get
    End Property

End Class
