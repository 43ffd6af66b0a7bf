''' <summary>
''' Records a snapshot of changed address rows in a history table, tagged with one shared HISTORY
''' entry for the action and current user. CreateHistory first compares the column layouts of
''' T_KAT_ADRESS and T_KAT_ADRESS_HISTORY, inserts the HISTORY header row and gets its new ID, then
''' copies each listed source row into the history table under that ID. Any Typ other than
''' "T_KAT_ADRESS" returns False without touching the database.
''' </summary>
Public Class C_History
    ' ******************************************************* 
    ' **                                                   ** 
    ' **   PROGRAMM-BESCHREIBUNG:                          ** 
    ' **   Es wird das passende Update erstellt für die   ** 
    ' **   Typenliste Typ und  den geänderten Datensätzen ** 
    ' **   ID_Upd                                          ** 
    ' **                                                   ** 
    ' ******************************************************* 

    ' *************************************************************************************** 
    ' *   Code 1  ACTION_TYP = A (Add)
    ' *             Typ      = T_KAT_ADRESS
    ' *           
    ' *             ID_Upd   = ID Adresse
    ' ***************************************************************************************

    Public Shared Function CreateHistory(ByVal ACTION_TYP As String, ByVal Typ As String, ByVal ID_Upd As String) As Boolean
        Dim rtn As Boolean = False
        Dim i As Integer
        Dim Sql As String
        Dim Spalten As String
        Dim SpaltenAlle As String = ""
        ' ID_Upd is a comma-separated ID list, e.g. "12,15" becomes {"12","15"}.
        Dim UbReturn() As String = Split(ID_Upd, ",")
        Dim Tab, TabHistory As DataTable
        Dim TableName As String = ""
        Dim TableNameHistory As String = ""
        Dim ID_History As Integer
        Select Case Typ
            ' ***************************************************************************************
            ' *  Adressen 
            ' ***************************************************************************************
            Case "T_KAT_ADRESS"
                TableNameHistory = "T_KAT_ADRESS_HISTORY"
                TableName = "T_KAT_ADRESS"
                Spalten = ""

                TabHistory = DorlaVex.C_Data.Table("SELECT TOP 1 * FROM " & TableNameHistory)
                Tab = DorlaVex.C_Data.Table("SELECT TOP 1 * FROM " & TableName)
                ' ID and ROW_VERSION are left out of both lists.
                For i = 0 To Tab.Columns.Count - 1
                    Select Case Tab.Columns(i).ColumnName
                        Case "ID"
                        Case "ROW_VERSION"
                        Case Else
                            If TabHistory.Columns.Contains(Tab.Columns(i).ColumnName) = False Then
                                ' Spalten gathers source columns absent from the history table.
                                Spalten = Spalten & IIf(Spalten = "", "", ",") & Tab.Columns(i).ColumnName
                            End If
                            ' Each name gets a leading comma so the list appends after ID_HISTORY:
                            ' columns ID, NAME, ROW_VERSION give ",NAME".
                            SpaltenAlle = SpaltenAlle & "," & Tab.Columns(i).ColumnName
                    End Select
                Next i
                Tab = Nothing

                ' A missing history column aborts with False before any HISTORY row is written.
                If Spalten <> "" Then
                    rtn = False
                    Exit Function
                End If
                ' Single quotes in ACTION_TYP are doubled; SCOPE_IDENTITY in the same batch
                ' returns the new HISTORY ID.
                Sql = String.Format("INSERT INTO HISTORY (ACTION_TYP,ID_USERS) VALUES ('{0}',{1}) SELECT SCOPE_IDENTITY()", Replace(ACTION_TYP, "'", "''"), LanviVo.C_SharedData.ID_User)
                ID_History = DorlaVex.C_Data.Table(Sql).Rows(0)(0)
                For i = 0 To UBound(UbReturn)
                    Dim ID_Orig As Integer
                    ' Non-numeric entries such as "" or "x" are skipped, though the HISTORY row
                    ' already exists.
                    If Not Integer.TryParse(UbReturn(i), ID_Orig) Then Continue For
                    Select Case Typ
                        Case "T_KAT_ADRESS"
                            ' For ID 12 and history 7 this copies "SELECT 12,7,NAME FROM
                            ' T_KAT_ADRESS WHERE ID = 12".
                            Sql = String.Format("INSERT INTO T_KAT_ADRESS_HISTORY (ID_T_KAT_ADRESS_ORIG,ID_HISTORY{0}) SELECT {1},{2}{0} FROM T_KAT_ADRESS WHERE ID = {1}", SpaltenAlle, ID_Orig, ID_History)
                    End Select
                    DorlaVex.C_Data.ExecuteSQL(Sql)
                Next

                ' True is returned even when no entry parsed as an ID.
                rtn = True
        End Select

        Return rtn
    End Function

End Class
