INSERT OR REPLACE INTO Users VALUES ('ann', 1), ('bob', 2), ('cal', 3), ('dan', 1);
INSERT OR REPLACE INTO Memberships (UserName, Email, Password) SELECT column1, column1 || '@example.com', '2bb80d537b1da3e38bd30361aa855686bde0eacd7162fef6a25fe97bf527a25b' FROM (VALUES ('ann'), ('bob'), ('cal'), ('dan'), ('eve'));
