-- The program's tables: the classes of the school and their students.
CREATE TABLE IF NOT EXISTS Classes (
    ClasseId serial PRIMARY KEY,
    NomeClasse varchar(100) NOT NULL
);

CREATE TABLE IF NOT EXISTS Alunos (
    AlunoId serial PRIMARY KEY,
    NomeAluno varchar(100) NOT NULL,
    ClasseId integer NOT NULL REFERENCES Classes (ClasseId)
);
