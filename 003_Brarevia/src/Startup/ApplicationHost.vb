Namespace Startup

Partial Friend Class ApplicationHost
    Inherits Microsoft.VisualBasic.ApplicationServices.ApplicationBase
End Class
End Namespace
