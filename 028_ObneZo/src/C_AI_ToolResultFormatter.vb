Imports Newtonsoft.Json.Linq

''' <summary>
''' Builds one JSON object per result: module, rowCount, columns, rows, returnedRows, truncated and
''' an optional note.
''' </summary>
Friend Class C_AI_ToolResultFormatter

  ''' <summary>Hinweis: Ab dieser Anzahl Zeilen koennte eine Table im Grid gezeigt werden.</summary>
  Public Const HINWEIS_AB_ZEILEN As Integer = 20

  ''' <summary>
  ''' Rendert die uebergebene Ergebnis-Liste kompakt als JSON-String.
  ''' Die Ausgabe wird auf <paramref name="pMaxChars"/> begrenzt - weitere Zeilen werden
  ''' verworfen und im Feld <c>truncated</c> vermerkt.
  ''' </summary>
  Public Shared Function ToCompactJson(ByVal pModuleKey As String,
                                       ByVal pData As DataTable,
                                       ByVal pColumnIdsInOrder As IReadOnlyList(Of Integer),
                                       ByVal pCaptions As Dictionary(Of Integer, String),
                                       ByVal pMaxChars As Integer,
                                       ByVal pGridRowsThreshold As Integer) As String

    Dim mRoot As New JObject()
    mRoot("module") = pModuleKey
    mRoot("rowCount") = pData.Rows.Count

    ' Spalten-Metadaten (in Anzeige-Reihenfolge)
    Dim mColsJson As New JArray()
    Dim mUsedColumnIds As New List(Of Integer)()
    For mI = 0 To pColumnIdsInOrder.Count - 1
      Dim mColId = pColumnIdsInOrder(mI)
      If mColId = -1 Then Continue For ' skip pseudocol

      Dim mCaption As String = Nothing
      If Not pCaptions.TryGetValue(mColId, mCaption) Then
        ' A missing caption falls back to the id, e.g. id 7 gives "Col7".
        mCaption = $"Col{mColId}"
      End If
      mColsJson.Add(New JObject From {
                    {"id", mColId},
                    {"caption", mCaption}})
      ' Stores the position in pColumnIdsInOrder, not the id, so row values are read from the
      ' DataTable column at that same position.
      mUsedColumnIds.Add(mI)
    Next
    mRoot("columns") = mColsJson

    ' Zeilen
    Dim mRowsJson As New JArray()
    ' Counts only module, rowCount and columns; the fields added after the loop are not counted,
    ' so the result can exceed pMaxChars.
    Dim mCurrentSize As Integer = mRoot.ToString(Newtonsoft.Json.Formatting.None).Length
    Dim mReturned As Integer = 0
    Dim mTruncated As Boolean = False

    For Each mDr As DataRow In pData.Rows
      Dim mArr As New JArray()
      For Each mIdx As Integer In mUsedColumnIds
        Dim mVal = mDr(mIdx)
        mArr.Add(RenderValue(mVal))
      Next
      Dim mArrLength As Integer = mArr.ToString(Newtonsoft.Json.Formatting.None).Length + 2
      ' pMaxChars of zero or less means no limit; the first row is always kept even if it alone
      ' exceeds the limit.
      If pMaxChars > 0 AndAlso mCurrentSize + mArrLength > pMaxChars AndAlso mReturned > 0 Then
        mTruncated = True
        Exit For
      End If
      mRowsJson.Add(mArr)
      mCurrentSize += mArrLength
      mReturned += 1
    Next

    mRoot("rows") = mRowsJson
    mRoot("returnedRows") = mReturned
    mRoot("truncated") = mTruncated

    ' A cut result says that rows are missing. A large result that was not cut only gets the
    ' hint to narrow the question; the rows of pData may already be limited by the query itself.
    If mTruncated Then
      mRoot("note") = "Ergebnis gekürzt bzw. umfangreich. Sage dem Benutzer offen, dass nicht alle Zeilen enthalten sind, und schlage eine engere Frage vor (Zeitraum, Sortiment, Top-N)."
    ElseIf pData.Rows.Count > pGridRowsThreshold Then
      mRoot("note") = "Ergebnis umfangreich. Schlage bei Bedarf eine engere Frage vor (Zeitraum, Sortiment, Top-N)."
    End If

    Return mRoot.ToString(Newtonsoft.Json.Formatting.None)
  End Function

  ''' <summary>
  ''' Komfort-Variante fuer Module, die nur ein DataTable liefern.
  ''' Spalten werden nach Reihenfolge aufgenommen;
  ''' Captions werden mit ColumnName vorbelegt.
  ''' </summary>
  Public Shared Function ToCompactJsonFromDataTable(ByVal pSourceLabel As String,
                                                    ByVal pData As DataTable,
                                                    ByVal pMaxChars As Integer,
                                                    ByVal pGridRowsThreshold As Integer) As String

    Dim mIds As New List(Of Integer)()
    Dim mCapts As New Dictionary(Of Integer, String)()
    ' Ids equal the column positions here, so each caption matches its values.
    For mI = 0 To pData.Columns.Count - 1
      mIds.Add(mI)
      mCapts(mI) = pData.Columns(mI).ColumnName
    Next
    Return ToCompactJson(pSourceLabel, pData, mIds, mCapts, pMaxChars, pGridRowsThreshold)
  End Function

  Private Shared Function RenderValue(ByVal pValue As Object) As JToken
    If pValue Is Nothing OrElse IsDBNull(pValue) Then Return JValue.CreateNull()

    Select Case True
      Case TypeOf pValue Is DateTime
        Dim mDate As DateTime = CType(pValue, DateTime)
        ' A value at exactly midnight is shown as a date only, without the time.
        If mDate.TimeOfDay = TimeSpan.Zero Then
          Return New JValue(mDate.ToString("yyyy-MM-dd"))
        End If
        Return New JValue(mDate.ToString("yyyy-MM-dd HH:mm"))
      Case TypeOf pValue Is Decimal, TypeOf pValue Is Double, TypeOf pValue Is Single
        ' NaN, Infinity or values beyond the Decimal range throw OverflowException here.
        Return New JValue(Convert.ToDecimal(pValue))
      Case TypeOf pValue Is Byte()
        Return New JValue("[Binary]")
      Case Else
        Return New JValue(pValue.ToString())
    End Select
  End Function
End Class
