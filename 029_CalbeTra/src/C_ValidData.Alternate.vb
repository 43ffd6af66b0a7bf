''' <summary>
''' Diese Klasse verwaltet die Gültigkeit eines Datenobjekts anhand der
''' ValidData-Methoden und gibt mögliche Fehlermeldungen zurück
''' </summary>
Public MustInherit Class C_ValidData
   ''' <summary>
   ''' The list is never Nothing: it is created in the constructor and replaced, not nulled, in
   ''' CleaErrors.
   ''' </summary>
   Private _lError As List(Of String)

    ''' <summary>
    ''' Überprüft, ob das aktuelle Datenobjekt gültig ist.
    ''' </summary>
    ''' <returns>True, wenn das Objekt den Anforderungen entspricht, sonst False.</returns>
    Public MustOverride Function ValidData() As Boolean

   Protected Sub New()
      _lError = New List(Of String)
   End Sub

    ''' <summary>
    ''' Gibt an, ob das Datenobjekt fehlerfrei ist
    ''' </summary>
   Public ReadOnly Property IsValid As Boolean
      Get
         ' Validity depends only on the recorded messages, so ValidData must call AddErrorMsg for
         ' IsValid to become False.
         Return _lError.Count = 0
      End Get
   End Property

    ''' <summary>
    ''' Liefert alle vorhandenen Fehlermeldungen als einen zusammenhängenden Text zurück.
    ''' </summary>
   Public ReadOnly Property ErrorMessage As String
      Get
         ' An empty list yields an empty string.
         Return Join(_lError.ToArray, vbCrLf)
      End Get
   End Property


    ''' <summary>
    ''' Liefert eine Liste aller vorhandenen Fehlermeldungen als separate List zurück.
    ''' </summary>
   Public ReadOnly Property ErrorList As List(Of String)
      Get
         ' This returns the live list, so additions through it count toward IsValid. A reference
         ' taken before CleaErrors keeps pointing to the old list.
         Return _lError
      End Get
   End Property

    ''' <summary>
    ''' Ergänzt die Fehlermeldung um die übergebene Meldung
    ''' </summary>
    ''' <param name="strErr">Übergebnen Fehlermeldung</param>
   Public Sub AddErrorMsg(ByVal strErr As String)
      _lError.Add(strErr)
   End Sub

    ''' <summary>
    ''' Löscht alle aufgelaufenen Fehlermeldungen
    ''' </summary>
   Public Sub CleaErrors()
      _lError = New List(Of String)
   End Sub

End Class
