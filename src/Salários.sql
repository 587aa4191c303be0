-- Salários database: the six tables that the program uses. The INSERTs without a column list
-- depend on this column order.
CREATE TABLE Funcionários (
    NúmeroFuncionário int,
    Nome nvarchar(100),
    Função nvarchar(50),
    SócioEmpresa nvarchar(3),
    NúmeroSegSocial nvarchar(50),
    NIF nvarchar(9),
    NIB nvarchar(21),
    AdmitidoEm datetime,
    RescindiuAfirmativo nvarchar(3),
    RescindiuEm datetime
);

CREATE TABLE Mês (
    NúmeroFuncionário int,
    Ano int,
    Mês int,
    DiasMês int,
    DiasBaixa int,
    DiasFérias int,
    DiasFaltas int,
    VencimentoBase real,
    DiasSubRefeição int,
    SubRefeição real,
    TaxaIRS real
);

CREATE TABLE HorasExtras (
    NúmeroFuncionário int,
    Ano int,
    Mês int,
    Dia int,
    NúmeroHoras real,
    ValorHoraNormal real,
    Percentagem real
);

CREATE TABLE TotalHorasExtras (
    NúmeroFuncionário int,
    Ano int,
    Mês int,
    Dia int,
    Total real
);

CREATE TABLE Rendas (
    Ano int,
    Mês int,
    Designação nvarchar(100),
    Valor real
);

CREATE TABLE TotalMês (
    NúmeroFuncionário int,
    Ano int,
    Mês int,
    SujeitoDescontos real,
    TaxaIRS real,
    DescontoIRS real
);
