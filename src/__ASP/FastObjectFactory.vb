Namespace __ASP
Friend Class FastObjectFactory_app_web_erxlinking_aspx_be2a3df9
    ''' <summary>
    ''' Private constructor, so the class is used only through its shared factory method.
    ''' </summary>
    Private Sub New()
    End Sub

    ''' <summary>
    ''' Returns a new page instance as Object, so callers must cast it.
    ''' </summary>
    Public Shared Function Create_ASP_pharmacy_erxlinking_aspx() As Object
        Return New ASP.pharmacy_erxlinking_aspx
    End Function
End Class
End Namespace
