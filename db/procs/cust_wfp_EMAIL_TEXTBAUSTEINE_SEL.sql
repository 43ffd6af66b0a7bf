-- cust_wfp_EMAIL_TEXTBAUSTEINE_SEL @pID, @pPROPERTY_NAME, @pID_USERS, @pID_ACL: the values that fill the
-- {COLUMN} placeholders of a mail text, one row. Shipped form: the delivery note's number and date
-- for JALVEVIA_LIEFERSCHEIN; no row for other texts (a customer's own version may return more).
SELECT LIEFERSCHEIN.NUMMER, CONVERT(NVARCHAR(10), LIEFERSCHEIN.DATUM, 104) AS DATUM
FROM LIEFERSCHEIN
WHERE LIEFERSCHEIN.ID = @pID AND @pPROPERTY_NAME = N'JALVEVIA_LIEFERSCHEIN'
