''' <summary>
''' Holds a start and end version and checks whether a given version falls between them.
''' </summary>
Class QQVersionRange
    Property Initial As New Version
    Property Final As New Version

    ''' <summary>
    ''' If initial is later than final, IsMatch returns False for every version.
    ''' </summary>
    Sub New(initial As Version, final As Version)
        Me.Initial = initial
        Me.Final = final
    End Sub

    Function IsMatch(version As Version) As Boolean
        ' Both ends inclusive: 1.0 to 2.0 matches 2.0, not 2.0.1.
        Return version >= Initial AndAlso version <= Final
    End Function

End Class
