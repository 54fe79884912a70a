-- ElviZo's activity log and the three procedures that modLog calls.
CREATE TABLE IF NOT EXISTS ActivityLog (
    LogTime timestamp NOT NULL DEFAULT now(),
    LocationCode text,
    UserName text,
    ActivityCode text,
    R_ID text,
    O_ID text
);

CREATE OR REPLACE PROCEDURE LogInsert(pLocationCode text, pUserName text, pActivityCode text)
LANGUAGE sql AS $$
    INSERT INTO ActivityLog (LocationCode, UserName, ActivityCode) VALUES (pLocationCode, pUserName, pActivityCode)
$$;

CREATE OR REPLACE PROCEDURE LogRecordInsert(pLocationCode text, pUserName text, pActivityCode text, pR_ID text)
LANGUAGE sql AS $$
    INSERT INTO ActivityLog (LocationCode, UserName, ActivityCode, R_ID) VALUES (pLocationCode, pUserName, pActivityCode, pR_ID)
$$;

CREATE OR REPLACE PROCEDURE LogObjectInsert(pLocationCode text, pUserName text, pActivityCode text, pO_ID text)
LANGUAGE sql AS $$
    INSERT INTO ActivityLog (LocationCode, UserName, ActivityCode, O_ID) VALUES (pLocationCode, pUserName, pActivityCode, pO_ID)
$$;
