-- cust_wfp_MAILVERSAND_AFTER @pID_MAILVERSAND, @pID_USERS, @pID_ACL, @pACTION: the customer's hook after a queued mail
-- was sent (028 C_VersandMail.CustSpAfterSend, which discards the result). No rule of its own: it returns the mail.
SELECT ID FROM MAILVERSAND WHERE ID = @pID_MAILVERSAND;
