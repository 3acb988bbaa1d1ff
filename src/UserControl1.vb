''' <summary>
''' Declares a public class whose body holds no members or behavior.
''' </summary>
Public Class UserControl1

End Class
