Namespace Cylaza.Mediware.CAS.Core
    ''' <summary>Criteria handed to a Retrieve; the hospital screen asks for every row.</summary>
    Public Class Criteria
    End Class
End Namespace
