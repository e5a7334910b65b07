Partial Class foundation

    Public Shared logo() As String

    Public Shared page_header() As String

    Public Shared page_header_acces_eng() As String

    Public Shared page_header_acces_spa() As String

    Public Shared page_footer() As String

    Public Shared menu_closed() As String

    Public Shared menu_opened() As String

    Public Shared menu_back() As String

    Public Shared menu_ring() As String

End Class
