-- Tables of the Object Entry page, loaded by start.sh (and so by the tests); safe to load again.
CREATE TABLE IF NOT EXISTS tblObjectMst (
    ObjectID bigint PRIMARY KEY,
    ObjectTitle text NOT NULL,
    ObjectName text NOT NULL,
    ParentObjectID bigint NOT NULL,
    AssemblyName text NOT NULL,
    RecordType text NOT NULL,
    ObjectType text NOT NULL,
    IsActive boolean NOT NULL,
    Extra1 text,
    Description text,
    Extra2 text,
    Extra3 text,
    Extra4 bigint,
    Extra5 text,
    OrderNo integer NOT NULL,
    SubOrderNo integer NOT NULL,
    IsFront boolean NOT NULL,
    IsStatic boolean NOT NULL,
    ObjectImage text,
    PageTitle text,
    MetaDescription text,
    PageKeyword text
);

CREATE TABLE IF NOT EXISTS tblActionType (
    ActionTypeID bigint PRIMARY KEY,
    ActionTypeTitle text NOT NULL
);

-- The list deletes an object before its mapping, in one transaction: the check waits for the commit.
CREATE TABLE IF NOT EXISTS tblObjectDtl (
    ObjectDtlID bigint PRIMARY KEY,
    ActionTypeID bigint NOT NULL REFERENCES tblActionType,
    ObjectID bigint NOT NULL REFERENCES tblObjectMst DEFERRABLE INITIALLY DEFERRED
);

CREATE TABLE IF NOT EXISTS CompanyObject (
    CompanyID integer NOT NULL,
    ObjectID bigint NOT NULL,
    PRIMARY KEY (CompanyID, ObjectID)
);

INSERT INTO tblActionType (ActionTypeID, ActionTypeTitle) VALUES
    (1, 'Add'), (2, 'Edit'), (3, 'Delete'), (4, 'View')
ON CONFLICT DO NOTHING;
