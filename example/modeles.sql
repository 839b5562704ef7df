-- Sample models of function 5, read after src/modeles_imp.sql (see the README).
INSERT INTO modeles_imp (modele, fichier, num_mod) VALUES ('Fiche patient', 'fiche.rpt', 5);
INSERT INTO modeles_imp (modele, fichier, num_mod) VALUES ('Liste des patients', 'liste.rpt', -5);
INSERT INTO modeles_imp (modele, fichier, num_mod) VALUES ('Liste par service', 'liste.rpt', -5);
