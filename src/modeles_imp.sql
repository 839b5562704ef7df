-- Print models: num_mod is the function (IdFonction) for detail models, -IdFonction for list models.
-- FrmImprimer reads column 0 (the model's name) and column 1 (the report file) of "select *".
CREATE TABLE modeles_imp (
    modele VARCHAR(100) NOT NULL,
    fichier VARCHAR(255) NOT NULL,
    num_mod INTEGER NOT NULL
);
