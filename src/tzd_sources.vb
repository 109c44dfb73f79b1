''' <summary>
''' Empty public class that adds no state or behavior beyond Object.
''' </summary>
Public Class tzd_sources

End Class
