-- wfp_AI_KNOWLEDGE_DEL @ID: deletes an article of the AI assistant's knowledge (017 C_Delete.AI_KNOWLEDGE_F_A, from
-- F_A_AI_Knowledge's Löschen).
DELETE FROM AI_KNOWLEDGE WHERE ID = @ID
