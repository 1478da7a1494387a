-- The local store MsgData.xml: the tables of MessageDataSet.
CREATE TABLE tblMsgID (msgID INTEGER PRIMARY KEY);
CREATE TABLE tblPushMessage (
    msgID INTEGER PRIMARY KEY,
    FromUser VARCHAR(200),
    ToUser VARCHAR(200),
    msgDataTime DATETIME,
    msgHeader VARCHAR(255),
    msgDescription TEXT,
    msgURL VARCHAR(255),
    msgRead BOOLEAN
);
