-- Sample rows for the example: a folder tree, three affairs, the cabinet's root path and French texts.
DELETE FROM idt_Tree;
DELETE FROM aff_Affair;
REPLACE INTO idt_Tree VALUES ('C', 'Contrats', NULL), ('C19', '2019', 'C'), ('C19A', 'Avenants', 'C19'),
    ('C20', '2020', 'C'), ('K', 'Courrier', NULL), ('KE', 'Entrant', 'K'), ('KS', 'Sortant', 'K');
REPLACE INTO aff_Affair VALUES ('A12', 'Dupont contre Durand'), ('A27', 'Succession Martin'), ('B03', 'Bail Lefèvre');
REPLACE INTO cab_Param VALUES ('Path', 'Path_Intradoc', 'D:\\Intradoc');
REPLACE INTO PortalTopMessage VALUES ('000', 'ShowTree_Control', 'Button', 'btSelect', 'FR', 'Choisir ce dossier'),
    ('000', 'ShowTree_Control', 'Button', 'btCancel', 'FR', 'Annuler'),
    ('000', 'ShowTree_Control', 'Button', 'BtPassword', 'FR', 'Protéger…'),
    ('000', 'IntradocLibrary', 'AddinPwd', 'PwdNonValide', 'FR', 'Les deux mots de passe ne concordent pas.');
