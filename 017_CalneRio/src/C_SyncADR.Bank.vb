' Merges the bank-account entries of one address from an exported XML document into the ADR_BANK
' table. The address's ADR ID is looked up by its GUID first. For each matching ADR_BANK element,
' the method resolves the bank code in T_BLZ and requires DAT_VON. It then finds the target row by
' the entry's GUID, or else by bank code and address, and inserts it or updates it when the file
' is newer. A second UPDATE then stamps user IDs, GUID, dates and the import time. A STANDART
' entry clears that flag on the address's other accounts. Shared state passes through the ByRef
' strSQL, which holds the last statement built, and LogImpExp, which receives the table, the
' current record GUID, error text and the success flag.
Imports System.IO
Imports System.Xml.Serialization
Imports System.Xml

Imports System.Security.Cryptography
Imports System.Xml.Linq
Imports DorlaVex.C_Data
Imports LanviVo.C_SharedData
Imports LanviVo.C_Common
Imports WfpLocCore.C_Loc
Imports DevExpress.XtraEditors


Partial Public Class C_SyncADR

   ''' <summary>
   ''' Returns True when there are no matching elements or every element was processed. It returns
   ''' False with strMsg and LogImpExp.Fehler set when an entry lacks DAT_VON. The address must
   ''' already exist in ADR, because Rows(0) throws when no row matches strADR_GUID.
   ''' </summary>
   Public Function SyncTableADR_Bank(ByVal ObneZo_ADR As XDocument, ByVal strADR_GUID As String, ByRef strMsg As String, ByRef strSQL As String, ByRef LogImpExp As C_LogImpExp) As Boolean

      '---------------------------------------------------------------------------------------------
      'Write the SQL-Val's to the LogImpExp-Class which is written to teh LogImpExp-Table at the end
      '---------------------------------------------------------------------------------------------
      'All messages are in German because they can be used in the Import/Export Monitor

      Dim bOK As Boolean = False

      'Set the table name in the LogImpExp class
      LogImpExp.Table = "ADR_BANK"

      'Get the ID from the ADR table
      Dim ID_ADR As Integer = Table("SELECT ID FROM ADR WHERE GUID ='" & Replace(strADR_GUID.ToString, "'", "''") & "'").Rows(0).Item(0)

      ' When no element matches, strSQL stays empty here, because the ADR lookup above does not go
      ' through it.
      strSQL = ""

      ' The query is lazy, so each BANK.Count and each BANK(x) walks the document again, and
      ' indexing by x depends on the document staying unchanged during the loop.
      Dim BANK = From Elements In ObneZo_ADR.Elements("ADRESSES").Elements("DATA").Elements("ADR").Elements("ADR_BANK")
                 Where Elements.Element("GUID").Value.ToString = strADR_GUID.ToString

      ' The empty case returns True without setting LogImpExp.IsSuccessful, which is set only
      ' after the loop.
      If BANK.Count = 0 Then
         '=========================================================================================================================
         ' the /ADR_BANK Tag in the XML-File does not exist. Pass back True
         bOK = True
      Else
         'Records in the /ADR_BANK Tag in the XML-File exists.

         For x = 0 To BANK.Count - 1

            'Write the SQL-Val's to the LogImpExp-Class which is written to teh LogImpExp-Table at the end 
            'All messages are in German because they can be used in the Import/Export Monitor

            LogImpExp.GuidRec = BANK(x).Element("GUID").Value.ToString

            ' Zero means no bank code was found, and the INSERT and UPDATE write it as NULL
            ' instead of 0.
            Dim BANK_ID_T_BLZ As Integer = 0
            ' Zero selects the insert path further down, and any positive value selects the update
            ' path.
            Dim BANK_ID As Integer = 0
            ' The implicit String-to-Date conversion uses the current culture, while the SQL below
            ' reads the same text as style 104 (dd.mm.yyyy), so the export format must suit both.
            ' Empty text throws.
            Dim DATUM_ANDERUNG As Date = BANK(x).Element("DATUM_ANDERUNG").Value.ToString

            'Get the ID_T_BLZ from the T_BLZ table---------------------------------------------------------------------------------
            strSQL = "SELECT  T_BLZ.ID  FROM T_BLZ " &
                     "WHERE T_BLZ.UNZULASSIG = 0  " &
                     " AND T_BLZ.LANG = '" & Replace(BANK(x).Element("T_BLZLANG").Value.ToString, "'", "''") & "' " &
                     " AND T_BLZ.ID_T_NATIONEN = 0" & ToSqlInt(BANK(x).Element("ID_T_NATIONEN").Value.ToString)
            'Get the T_BLZ_ID
            If Table(strSQL).Rows.Count > 0 Then
               ' Only admissible codes (UNZULASSIG = 0) with the same LANG and nation are matched.
               ' The "0" prefix just adds a leading zero, so nation 12 is written as "012". A
               ' missing code is not an error and leaves zero.
               BANK_ID_T_BLZ = Table(strSQL).Rows(0).Item(0)
            End If

            '---------------------------------------------------------------------------------------------------------------------------
            ' Validate  DAT_VON 
            '---------------------------------------------------------------------------------------------------------------------------
            If BANK(x).Element("DAT_VON").Value.ToString = "" Then
               ' This branch runs only for empty DAT_VON, so both IIf calls here produce "Leer".
               LogImpExp.Fehler = "DAT_VON  ist  " & IIf(BANK(x).Element("DAT_VON").Value.ToString = "", "Leer", BANK(x).Element("DAT_VON").Value.ToString)
               strMsg = MeldungText("FE-GL-23{Datum von : " & IIf(BANK(x).Element("DAT_VON").Value.ToString = "", "Leer", BANK(x).Element("DAT_VON").Value.ToString) & "}")
               ' Returning at this point does not undo rows inserted or updated for earlier
               ' elements.
               bOK = False
               Exit Function
            End If


            '=============================================================================================================
            'check by the ADR_GUID mit den Bank GUID. 
            '1. = 0 der Datensatz ist im System nicht vorhanden. Einfügen
            '2. > 0 der Datensatz ist vorhanden Update.
            '=============================================================================================================

            '-------------------------------------------------------------------------------------------------------------------------------
            '1.
            'Search in the ADR_BANK by GUID
            '--------------------------------------------------------------------------------------------------------------------------------
            strSQL = "SELECT ADR_BANK.ID FROM ADR_BANK WHERE ADR_BANK.GUID ='" & Replace(BANK(x).Element("GUID").Value.ToString, "'", "''") & "'"

            ' The entry's own GUID is tried first, and only when it is unknown does the lookup
            ' fall back to an existing row with the same bank code under the address.
            If Table(strSQL).Rows.Count > 0 Then

               'BANK_ID is Grether 0 means the Record exist in ADR_BANK
               BANK_ID = Table(strSQL).Rows(0).Item(0)
            Else
               'No BANK with the GUID  exists  in the DestinationTable

               '---------------------------------------------------------------------------------------------------------------------
               'There is not GUID in the ADR_BANK
               'The ADR_GUID must be validated. Maybe ther are already a Record with the ADR_GUID and another GUID.

               If (Table("SELECT ADR_BANK.ID FROM ADR_BANK WHERE ID_T_BLZ =0" & BANK_ID_T_BLZ & " AND ADR_BANK.ID_ADR IN ( SELECT ID FROM ADR WHERE GUID ='" & Replace(BANK.Elements("ADR_GUID").Value.ToString, "'", "''") & "' )").Rows.Count > 0) Then

                  ' An existing row found this way is adopted and later receives the file's GUID
                  ' in the second UPDATE. When nothing matches, IsDeletedRecord decides whether
                  ' the entry is skipped instead of being inserted again.
                  BANK_ID = Table("SELECT ADR_BANK.ID FROM ADR_BANK WHERE ID_T_BLZ =0" & BANK_ID_T_BLZ & " AND ADR_BANK.ID_ADR IN ( SELECT ID FROM ADR WHERE GUID ='" & Replace(BANK.Elements("ADR_GUID").Value.ToString, "'", "''") & "' )").Rows(0).Item(0)
               Else

                  '======================================================================================================================
                  '>>>>>>>>>>> Check the IS_DELETED_Table
                  If Me.IsDeletedRecord("ADR_BANK", BANK(x).Element("GUID").Value.ToString, BANK(x).Element("DATUM_ANDERUNG").Value.ToString) = True Then
                     '=============================================================================================================

                     Continue For

                  End If

               End If

            End If


            '=================================================================================================================================================================
            '2.Insert
            'The record does not exist. 
            If BANK_ID = 0 Then

               ' Insert a new Record to the ADR_BANK Table

               strSQL = "INSERT INTO ADR_BANK  " &
                     "(ID_ADR,ID_USERS, ID_USERS_ANDERUNG,DATUM, DATUM_ANDERUNG,ID_T_BLZ,KONTO,IBAN,BEMERKUNG,KONTOINHABER,MANDAT_NR,DAT_VON,DAT_BIS,STANDART,UNZULASSIG) " &
                     " VALUES ( " & ID_ADR & "," &
                     ID_User & "," &
                     ID_User & ", GETDATE() , GETDATE() ," &
                     IIf(BANK_ID_T_BLZ = 0, "NULL", BANK_ID_T_BLZ) & " , " &
                     IIf(BANK(x).Element("KONTO").Value.ToString = "", "NULL", "'" & Replace(BANK(x).Element("KONTO").Value.ToString, "'", "''") & "'") & "," &
                     IIf(BANK(x).Element("IBAN").Value.ToString = "", "NULL", "'" & Replace(BANK(x).Element("IBAN").Value.ToString, "'", "''") & "'") & "," &
                     IIf(BANK(x).Element("BEMERKUNG").Value.ToString = "", "NULL", "'" & Replace(BANK(x).Element("BEMERKUNG").Value.ToString, "'", "''") & "'") & "," &
                     IIf(BANK(x).Element("KONTOINHABER").Value.ToString = "", "NULL", "'" & Replace(BANK(x).Element("KONTOINHABER").Value.ToString, "'", "''") & "'") & "," &
                     IIf(BANK(x).Element("MANDAT_NR").Value.ToString = "", "NULL", "'" & Replace(BANK(x).Element("MANDAT_NR").Value.ToString, "'", "''") & "'") & "," &
                     IIf(BANK(x).Element("DAT_VON").Value.ToString = "", "NULL", " CONVERT(datetime, '" & Replace(BANK(x).Element("DAT_VON").Value.ToString, "'", "''") & "', 104)") & "," &
                     IIf(BANK(x).Element("DAT_BIS").Value.ToString = "", "NULL", " CONVERT(datetime, '" & Replace(BANK(x).Element("DAT_BIS").Value.ToString, "'", "''") & "', 104)") & "," &
                     IIf(CBool(BANK(x).Element("STANDART").Value.ToString), 1, 0) & ", " &
                     IIf(CBool(BANK(x).Element("UNZULASSIG").Value.ToString), 1, 0) & " ) " &
                     " SELECT SCOPE_IDENTITY() "

               ' The batch ends with SELECT SCOPE_IDENTITY(), so the first row holds the new ID,
               ' which the following UPDATE statements need. The GETDATE() values for DATUM and
               ' DATUM_ANDERUNG last only until that UPDATE writes the file's dates.
               BANK_ID = Table(strSQL).Rows(0).Item(0)

            Else

               '=================================================================================================================================================================
               ' The Datacord exist
               '1 compare the Datum_Anderung!
               '2 the not Changed Field has a Empty or Null Value. 
               '1.
               ' Compare the Datum_Anderung. The Record is updated only if the DATUM_ANDERUNG > DestinationTable.DATUM_ANDERUNG
               strSQL = "SELECT DATUM_ANDERUNG FROM ADR_BANK WHERE ID =0" & BANK_ID
               ' The stored timestamp is converted to Date, so a NULL DATUM_ANDERUNG in the row
               ' throws here.
               Dim FnaDATUM_ANDERUNG As Date = Table(strSQL).Rows(0)("DATUM_ANDERUNG")

               ' The newer record wins. An equal timestamp is skipped as well, so importing the
               ' same file twice changes nothing. A skipped entry also skips the stamping UPDATE
               ' and the STANDART reset below.
               If DATUM_ANDERUNG <= FnaDATUM_ANDERUNG Then

                  bOK = True

                  ' This moves on to the next element and leaves this row untouched.
                  Continue For

               End If

               '--------------------------------------------------------------------------------------------------------------------------------
               'Update
               'Update the Record

               strSQL = "UPDATE  ADR_BANK " &
                        "SET  ID_ADR =" & ID_ADR & ", " &
                         "ID_USERS_ANDERUNG =" & ID_User & ", " &
                         "ID_T_BLZ = " & IIf(BANK_ID_T_BLZ = 0, "NULL", BANK_ID_T_BLZ) & " , " &
                         " KONTO =" & IIf(BANK(x).Element("KONTO").Value.ToString = "", "NULL", "'" & Replace(BANK(x).Element("KONTO").Value.ToString, "'", "''") & "'") & "," &
                         " IBAN =" & IIf(BANK(x).Element("IBAN").Value.ToString = "", "NULL", "'" & Replace(BANK(x).Element("IBAN").Value.ToString, "'", "''") & "'") & "," &
                         " BEMERKUNG =" & IIf(BANK(x).Element("BEMERKUNG").Value.ToString = "", "NULL", "'" & Replace(BANK(x).Element("BEMERKUNG").Value.ToString, "'", "''") & "'") & "," &
                         " KONTOINHABER =" & IIf(BANK(x).Element("KONTOINHABER").Value.ToString = "", "NULL", "'" & Replace(BANK(x).Element("KONTOINHABER").Value.ToString, "'", "''") & "'") & "," &
                         " MANDAT_NR =" & IIf(BANK(x).Element("MANDAT_NR").Value.ToString = "", "NULL", "'" & Replace(BANK(x).Element("MANDAT_NR").Value.ToString, "'", "''") & "'") & "," &
                         " DAT_VON =" & IIf(BANK(x).Element("DAT_VON").Value.ToString = "", "NULL", " CONVERT(datetime, '" & Replace(BANK(x).Element("DAT_VON").Value.ToString, "'", "''") & "', 104)") & "," &
                         " DAT_BIS =" & IIf(BANK(x).Element("DAT_BIS").Value.ToString = "", "NULL", " CONVERT(datetime, '" & Replace(BANK(x).Element("DAT_BIS").Value.ToString, "'", "''") & "', 104)") & "," &
                         " STANDART =" & IIf(CBool(BANK(x).Element("STANDART").Value.ToString), 1, 0) & ", " & " UNZULASSIG =" & IIf(CBool(BANK(x).Element("UNZULASSIG").Value.ToString), 1, 0) &
                         " WHERE ID = 0" & BANK_ID

               ' Only the field values change here, because the row's ID is already known.
               Call ExecuteSQL(strSQL)

            End If


            '___________________________________________________________________________________________________________________
            '2. update all other  Fields
            strSQL = "UPDATE ADR_BANK  " &
                     "SET  ID_USERS_ANDERUNG =" & IIf(BANK(x).Element("ID_USERS_ANDERUNG").Value.ToString = "", ID_User, ToSqlInt(BANK(x).Element("ID_USERS_ANDERUNG").Value.ToString)) & "," &
                     " ID_USERS =" & IIf(BANK(x).Element("ID_USERS").Value.ToString = "", ID_User, ToSqlInt(BANK(x).Element("ID_USERS").Value.ToString)) & "," &
                     " GUID =" & IIf(BANK(x).Element("GUID").Value.ToString = "", "NULL", "'" & Replace(BANK(x).Element("GUID").Value.ToString, "'", "''") & "'") & "," &
                     " DATUM =" & IIf(BANK(x).Element("DATUM").Value.ToString = "", "NULL", " CONVERT(datetime, '" & Replace(BANK(x).Element("DATUM").Value.ToString, "'", "''") & "', 104)") & " , " &
                     " DATUM_ANDERUNG =" & IIf(BANK(x).Element("DATUM_ANDERUNG").Value.ToString = "", "NULL", " CONVERT(datetime, '" & Replace(BANK(x).Element("DATUM_ANDERUNG").Value.ToString, "'", "''") & "', 104)") & " , " &
                     " LAST_ADR_IMP =  CONVERT(datetime, '" & GetTimeImport & "', 104) " &
                     " WHERE ID =0" & BANK_ID

            ' This runs for both inserts and updates. DATUM_ANDERUNG takes the exported value, so
            ' the next import compares against the file's own timestamp. Empty user IDs fall back
            ' to ID_User, and non-numeric ones make ToSqlInt throw. LAST_ADR_IMP comes from
            ' GetTimeImport and is read in style 104.
            Call ExecuteSQL(strSQL)
            '__________________________________________________________________________________________________________________________________

            'When STANDART =1 all other Records has to be Set o 0
            If CBool(BANK(x).Element("STANDART").Value.ToString) Then
               ' Only this account keeps the default flag for the address. For example, with rows
               ' 5, 7 and 9 under the address and row 7 imported with STANDART true, rows 5 and 9
               ' get STANDART 0 along with the file's DATUM_ANDERUNG. CBool throws on empty
               ' STANDART text.
               strSQL = "UPDATE ADR_BANK  " &
                        "SET  ID_USERS_ANDERUNG =" & IIf(BANK(x).Element("ID_USERS_ANDERUNG").Value.ToString = "", ID_User, ToSqlInt(BANK(x).Element("ID_USERS_ANDERUNG").Value.ToString)) & "," &
                        " STANDART = 0," &
                        " DATUM_ANDERUNG =" & IIf(BANK(x).Element("DATUM_ANDERUNG").Value.ToString = "", "NULL", " CONVERT(datetime, '" & Replace(BANK(x).Element("DATUM_ANDERUNG").Value.ToString, "'", "''") & "', 104)") & " , " &
                        " LAST_ADR_IMP =  CONVERT(datetime, '" & GetTimeImport & "', 104) " &
                        " WHERE ID <>0" & BANK_ID & " AND  ID_ADR =" & ID_ADR

               ' These other rows now carry the imported DATUM_ANDERUNG, which they are compared
               ' against when they are imported later.
               Call ExecuteSQL(strSQL)
            End If

         Next

         ' Releasing the query reference has no effect on the result.
         BANK = Nothing

         ' This point is reached only when no entry stopped the loop with Exit Function.
         bOK = True

         ' The flag is set only after all entries were handled, so an early exit leaves it unset
         ' and the error text in Fehler.
         LogImpExp.IsSuccessful = True

      End If

      ' This yields True from either branch of the If, and only the DAT_VON exit returns False.
      Return bOK

   End Function

   ''' <summary>
   ''' Empty or whitespace text gives 0, and the caller's "0" prefix then turns it into "00". Other
   ''' text is trimmed and parsed with the invariant culture, so " 42 " gives 42.
   ''' </summary>
   Private Shared Function ToSqlInt(ByVal strValue As String) As Integer
      If strValue.Trim = "" Then Return 0
      ' Non-integer text throws FormatException, and values outside Integer throw
      ' OverflowException. Either one stops the sync.
      Return Integer.Parse(strValue.Trim, Globalization.CultureInfo.InvariantCulture)
   End Function


End Class
