Namespace My

Partial Friend Class MyApplication
    Inherits Microsoft.VisualBasic.ApplicationServices.ApplicationBase
End Class
End Namespace
