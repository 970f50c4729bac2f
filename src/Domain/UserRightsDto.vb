Namespace Cylaza.Mediware.CAS.Domain

    Public Class UserRightsDto
        ''' <summary>
        ''' This is True only when the user has a rights row for the screen that grants add.
        ''' </summary>
        Public Property Add As Boolean
    End Class

End Namespace
