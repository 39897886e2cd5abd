' Stands in for the maker's shared library "Obredex" (ObredexCommon.Islemler): the shared values the start fills.
Namespace ObredexCommon
    Public NotInheritable Class Islemler
        Public Shared Command As New SqlClient.SqlCommand
        Public Shared ApplicationName As String = ""
        Public Shared LayoutPath As String = ""
        Public Shared KulKod As String = ""
        Public Shared KulAdi As String = ""
        Public Shared SirketName As String = ""
        Public Shared MasterName As String = ""

        Public NotInheritable Class Path
            Public Shared FuarDocumentPath As String = ""
        End Class

        Public NotInheritable Class KulInfo
            Public Shared KULKISITKOD As String = ""
        End Class
    End Class

End Namespace
