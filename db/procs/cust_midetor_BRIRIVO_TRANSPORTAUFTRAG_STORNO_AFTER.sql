-- cust_midetor_BRIRIVO_TRANSPORTAUFTRAG_STORNO_AFTER @pID_TRANSPORTAUFTRAG, @pID_USERS, @pID_ACL: the customer's hook after a
-- transport order was cancelled (028 C_BririvoTransport.StornoTransport, which discards the result). No rule of its own: it
-- returns the order.
SELECT ID FROM TRANSPORTAUFTRAG WHERE ID = @pID_TRANSPORTAUFTRAG;
