''' <summary>
''' Declares a public class with no fields, methods or other members.
''' </summary>
Public Class Template_H0239DK


End Class
