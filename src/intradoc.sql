-- The library's own tables and procedures, for MariaDB; stubs/mariadb.sh loads them into database dbo.
CREATE TABLE IF NOT EXISTS PortalTopMessage (
    msg_AppCode VARCHAR(10) NOT NULL, msg_Module VARCHAR(100) NOT NULL, msg_Type VARCHAR(100) NOT NULL,
    msg_Code VARCHAR(100) NOT NULL, msg_Lg VARCHAR(10) NOT NULL, msg_Text VARCHAR(2000) NOT NULL,
    PRIMARY KEY (msg_AppCode, msg_Module, msg_Type, msg_Code, msg_Lg));

-- The stored text of the message, else the default given.
CREATE OR REPLACE PROCEDURE sp_PortalTopMessage(AppCode VARCHAR(10), cModule VARCHAR(100), cType VARCHAR(100),
    cCode VARCHAR(100), cLg VARCHAR(10), `default` VARCHAR(2000))
    SELECT COALESCE((SELECT msg_Text FROM PortalTopMessage WHERE msg_AppCode = AppCode AND msg_Module = cModule
        AND msg_Type = cType AND msg_Code = cCode AND msg_Lg = cLg), `default`);

-- The document tree: idt_Relation holds the parent's idt_Code, NULL for a root.
CREATE TABLE IF NOT EXISTS idt_Tree (
    idt_Code VARCHAR(50) NOT NULL PRIMARY KEY, idt_Lib VARCHAR(200) NOT NULL, idt_Relation VARCHAR(50) NULL);

CREATE OR REPLACE PROCEDURE idt_GetTree()
    SELECT idt_Code, idt_Lib, idt_Relation FROM idt_Tree ORDER BY idt_Code;
