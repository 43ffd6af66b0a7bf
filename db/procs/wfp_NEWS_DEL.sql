-- wfp_NEWS_DEL @ID: deletes a news item with its targets and read marks (F_NewsEdit's delete).
DELETE FROM NEWS_TARGETS WHERE ID_NEWS = @ID;
DELETE FROM NEWS_GELESEN WHERE ID_NEWS = @ID;
DELETE FROM NEWS WHERE ID = @ID;
