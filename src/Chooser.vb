''' <summary>
''' Declares Chooser as a public class whose body adds no members.
''' </summary>
Public Class Chooser

End Class
