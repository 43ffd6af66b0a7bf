-- midetor_HTML_PREVIEW_DATASOURCE_SEL @pID, @pID_USERS, @pID_ACL, @pNODE_TAG: the preview panel's sections for a record
-- of a node that has no built-in preview (028 ucHtmlPreview.getDefaultHTML; addresses, timber lists, invoices, offers
-- and contracts have their own). No section is defined for any other node: no result, so the panel says that this
-- module has no preview.
SELECT CAST(NULL AS NVARCHAR(50)) AS [GROUP] WHERE 1 = 0;
