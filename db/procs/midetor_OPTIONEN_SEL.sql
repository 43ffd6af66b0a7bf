-- midetor_OPTIONEN_SEL @PROPERTY: the option row of that property (the list generators' name of wfp_OPTIONEN_SEL).
SELECT * FROM OPTIONEN WHERE PROPERTY = @PROPERTY
