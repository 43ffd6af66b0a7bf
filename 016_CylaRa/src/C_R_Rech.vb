' Builds display values for an invoice identified by the ID of its RECH_KOPF header row. The
' functions query header, article (RECH_WAREN) and timber (RECH_HOLZ, HAB) rows through
' C_Data.Table and format sums with to_string. FillZustexfRTF loads stored RTF into a rich-edit
' control and replaces text-block short codes from T_TEXTBAUSTEIN with fixed text or with the
' result of a database function called with the invoice ID.
Imports System.IO
Imports DevExpress.XtraRichEdit
Imports DevExpress.XtraRichEdit.API.Native
Imports DorlaVex
Imports CalbeTra.c_format
Imports LanviVo




Public Class C_R_Rech


    Public Function SumArticel(ByVal ID As Integer) As String

        SumArticel = ""
        Dim DT As DataTable

        ' If the header has IST_NETTO = 1, the stored net goods price is returned. Otherwise the
        ' sum of MENGE * PREIS_EINH over the invoice's article lines is used. The single aggregate
        ' row is attached to the header by the LEFT JOIN ... ON 1=1. If no header row matches, the
        ' result stays "".
        DT = C_Data.Table("SELECT CASE WHEN RECH_KOPF.IST_NETTO =1 THEN  " &
                " RECH_KOPF.NETTOPREIS_WAREN " &
                " ELSE RW.PREIS END SUM_PREIS " &
                " FROM RECH_KOPF " &
                " LEFT JOIN ( SELECT SUM(MENGE * RECH_WAREN.PREIS_EINH)  PREIS FROM  RECH_WAREN " &
                "WHERE ID_RECH_KOPF =0" & ID & " ) " &
                " RW ON 1=1 " &
                " WHERE RECH_KOPF.ID = " & ID)

        If DT.Rows.Count > 0 Then
            SumArticel = to_string(DT.Rows(0).Item(0), "#,##0.00")
        End If
        DT = Nothing

    End Function


    Public Function ShowArticelTable(ByVal ID As Integer) As Boolean

        ShowArticelTable = True

        ' Returns False only when the invoice has no article lines.
        If C_Data.Table("SELECT COUNT(ID) FROM RECH_WAREN WHERE ID_RECH_KOPF =0" & ID).Rows(0).Item(0) = 0 Then
            ShowArticelTable = False
        End If

    End Function

    Public Function SumHolzMengen(ByVal ID As Integer) As String

        Dim DT As DataTable

        ' Totals timber quantities per unit short name, skipping subtotal rows. Each unit becomes
        ' one "quantity unit" part, and the parts are joined with ", ".
        DT = C_Data.Table("SELECT SUM(RECH_HOLZ.MENGE) AS MENGE, T_ME.KURZ " &
                " FROM RECH_HOLZ " &
                " LEFT JOIN T_ME ON T_ME.ID = RECH_HOLZ.ID_T_ME " &
                " WHERE ID_RECH_KOPF = 0" & ID & " and SUBTOTAL =0 " &
                " GROUP BY T_ME.KURZ ")

        SumHolzMengen = ""
        For i = 0 To DT.Rows.Count - 1
            SumHolzMengen = SumHolzMengen & IIf(SumHolzMengen = "", "", ", ") &
                    to_string(DT.Rows(i).Item("MENGE"), "#,##0.000") & " " & DT.Rows(i).Item("KURZ").ToString

        Next


    End Function

    Public Function SumHolzPrice(ByVal ID As Integer) As String

        Dim DT As DataTable

        SumHolzPrice = ""
        ' For net invoices the stored net timber price is used. Otherwise the query sums each
        ' non-subtotal RECH_HOLZ row that is not itself a deduction row (ID_RECH_HOLZ_ABSCHLAG IS
        ' NULL). To each row's price it adds A.PREIS, the prices of the RECH_HOLZ rows tied to
        ' that row through RECH_HOLZ_HAB and RECH_HOLZ_ABSCHLAG. The GROUP BY in MAIN counts each
        ' such pair once. ISNULL turns missing prices into 0, so a row priced 100 with linked rows
        ' 10 and 5 contributes 115.
        DT = C_Data.Table("SELECT CASE WHEN RECH_KOPF.IST_NETTO =1 THEN RECH_KOPF.NETTOPREIS_HOLZ ELSE H.PREIS END SUM_PREIS  " &
                " FROM RECH_KOPF " &
                " LEFT JOIN ( SELECT SUM(ISNULL(RECH_HOLZ.PREIS,0)+ISNULL(A.PREIS,0)) AS PREIS FROM RECH_HOLZ" &
                " LEFT JOIN (SELECT MAIN.ID_RECH_HOLZ,SUM(RECH_HOLZ.PREIS) AS PREIS" &
                " FROM (SELECT RECH_HOLZ_HAB.ID_RECH_HOLZ, RECH_HOLZ_ABSCHLAG.ID FROM RECH_HOLZ_HAB" &
                " INNER JOIN RECH_HOLZ_ABSCHLAG ON RECH_HOLZ_ABSCHLAG.ID_RECH_HOLZ_ABSCHLAG_KOPF = RECH_HOLZ_HAB.ID_RECH_HOLZ_ABSCHLAG_KOPF WHERE RECH_HOLZ_HAB.ID_RECH_KOPF = 0" & ID &
                " GROUP BY RECH_HOLZ_HAB.ID_RECH_HOLZ, RECH_HOLZ_ABSCHLAG.ID) MAIN" &
                " INNER JOIN RECH_HOLZ ON RECH_HOLZ.ID_RECH_HOLZ_ABSCHLAG = MAIN.ID GROUP BY MAIN.ID_RECH_HOLZ) A ON A.ID_RECH_HOLZ = RECH_HOLZ.ID" &
                " WHERE ID_RECH_HOLZ_ABSCHLAG IS NULL AND SUBTOTAL = 0 And ID_RECH_KOPF = 0" & ID & " ) H ON 1=1 " &
                " WHERE RECH_KOPF.ID = 0" & ID)

        If DT.Rows.Count > 0 Then
            SumHolzPrice = to_string(DT.Rows(0).Item(0), "#,##0.00")

        End If


    End Function

    Public Sub SumHolzStuck_Kub(ByRef STK As String, ByRef Kub As String, ByVal ID As Integer)

        Dim DT As DataTable

        STK = ""
        Kub = ""
        ' Sums piece count and volume of the HAB records linked to the invoice through
        ' RECH_HOLZ_HAB and returns both through the ByRef parameters.
        DT = C_Data.Table("SELECT SUM(STK) AS STUCK, SUM(KUBATUR) AS KUB " &
                " FROM HAB " &
                " LEFT JOIN RECH_HOLZ_HAB ON RECH_HOLZ_HAB.ID_HAB = HAB.ID " &
                " WHERE RECH_HOLZ_HAB.ID_RECH_KOPF = 0" & ID)

        If DT.Rows.Count > 0 Then
            STK = to_string(DT.Rows(0).Item("STUCK"), "#,##0.00")
            Kub = to_string(DT.Rows(0).Item("KUB"), "#,##0.00")
        End If


    End Sub

    Public Sub FillZustexfRTF(ByVal ID As Integer, ByRef rec As DevExpress.XtraRichEdit.RichEditControl, ByVal obj As Object, ByVal bolView As Boolean)

        ' A DBNull value leaves the control empty. A byte array is read as RTF and replaces the
        ' text.
        rec.Text = obj.ToString
        If Not IsDBNull(obj) Then
            Dim ms As New MemoryStream(CType(obj, Byte()))
            rec.Document.LoadDocument(ms, DocumentFormat.Rtf)
        End If

        ' Placeholders are expanded only in view mode and only when the document has text.
        If rec.Text <> "" And bolView = True Then

            Dim DT As DataTable
            DT = C_Data.Table("SELECT KURZ,LANG,PACKAGE_AUFRUF FROM T_TEXTBAUSTEIN")
            For i As Integer = 0 To DT.Rows.Count - 1
                If rec.Document.FindAll(DT.Rows(i).Item("KURZ").ToString, SearchOptions.None).Length > 0 Then
                    Dim s1 As String = DT.Rows(i).Item("PACKAGE_AUFRUF").ToString.Trim
                    If s1 <> "" Then
                        Dim FName As String = ""
                        ' Splits a call such as F('X',n) into the name F and the argument text
                        ' 'X',n. Without a closing parenthesis FName stays empty, the lookup below
                        ' finds no object, and the placeholder becomes the "not defined" text.
                        If InStr(s1, "(") <> 0 And Right(s1, 1) = ")" Then
                            FName = Mid(s1, 1, InStr(s1, "(") - 1)
                            s1 = Mid(s1, InStr(s1, "(") + 1)
                            s1 = Mid(s1, 1, s1.Length - 1)
                        End If
                        ' The name must resolve to a database object that is not a stored
                        ' procedure, because it is called below inside a SELECT.
                        If C_Data.Table(" SELECT  COUNT(name)  " &
                            " FROM dbo.sysobjects  " &
                            " WHERE   id = OBJECT_ID(N'" & FName.Replace("'", "''") & "') " &
                            " AND OBJECTPROPERTY(id, N'IsProcedure') = 0 ").Rows(0).Item(0) > 0 Then

                            Dim ars() As String = s1.Split(",")
                            Dim s2 As String = ""
                            For i2 As Integer = 0 To UBound(ars)
                                s1 = ars(i2).ToString.Trim
                                ' A quoted argument is passed on as a quoted literal. Any other
                                ' argument is replaced by the invoice ID, so F('X',n) with ID 42
                                ' runs SELECT F('X',42).
                                If Left(s1, 1) = "'" And Right(s1, 1) = "'" Then ' Parameter für die Funktion
                                    s1 = Mid(s1, 2, s1.Length - 2)
                                    s2 = s2 & IIf(s2 = "", "", ",") & "'" & s1 & "'"
                                Else
                                    s2 = s2 & IIf(s2 = "", "", ",") & ID
                                End If

                            Next

                            Try
                                s1 = C_Data.Table(" SELECT " & FName & "(" & s2 & ")").Rows(0).Item(0).ToString
                            Catch ex As Exception
                                s1 = "Fehler!!!"
                            End Try

                        Else
                            s1 = "[Ergebnis ist nicht definiert$]"
                        End If
                    Else
                        ' Placeholders without a function call get the long text of the text
                        ' block.
                        s1 = DT.Rows(i).Item("LANG").ToString
                    End If
                    rec.Document.ReplaceAll(DT.Rows(i).Item("KURZ").ToString, s1, SearchOptions.None)
                End If
            Next
            DT = Nothing


        End If



    End Sub


End Class
