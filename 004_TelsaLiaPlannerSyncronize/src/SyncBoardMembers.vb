''' <summary>
''' Declares a public class with no members, so it holds no state and defines no behaviour.
''' </summary>
Public Class SyncBoardMembers

End Class
