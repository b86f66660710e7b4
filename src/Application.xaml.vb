''' <summary>
''' Declares the application class without adding any members or handlers.
''' </summary>
Class Application

End Class
