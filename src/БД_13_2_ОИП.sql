-- Схема БД_13_2_ОИП_1.9.mdb: словарь лесничеств, аукционы и их лоты.
CREATE TABLE Словарь_Лесничеств (
    КодСубъектаРФ TEXT NOT NULL,
    КодЛесничества TEXT NOT NULL,
    НаименованиеЛесничества TEXT NOT NULL,
    PRIMARY KEY (КодСубъектаРФ, КодЛесничества)
);

CREATE TABLE Аукционы (
    Год TEXT NOT NULL,
    Период TEXT NOT NULL,
    КодСубъектаРФ TEXT NOT NULL,
    КодЛесничества TEXT NOT NULL,
    Аукцион_Дата DATETIME NOT NULL,
    Аукцион_Номер TEXT NOT NULL,
    ПереченьЛотов TEXT,
    PRIMARY KEY (Год, Период, КодСубъектаРФ, КодЛесничества, Аукцион_Дата, Аукцион_Номер)
);

CREATE TABLE Лоты (
    Год TEXT NOT NULL,
    Период TEXT NOT NULL,
    КодСубъектаРФ TEXT NOT NULL,
    КодЛесничестваАук TEXT NOT NULL,
    Аукцион_Дата DATETIME NOT NULL,
    Аукцион_Номер TEXT NOT NULL,
    Лот_Номер INT NOT NULL,
    КодЛесничества TEXT NOT NULL,
    Договор_Количество INT,
    Площадь_га DECIMAL,
    Объём DECIMAL,
    Объём_дровяной DECIMAL,
    Плата_договор DECIMAL,
    Плата_ставка DECIMAL,
    PRIMARY KEY (Год, Период, КодСубъектаРФ, КодЛесничестваАук, Аукцион_Дата, Аукцион_Номер, Лот_Номер),
    FOREIGN KEY (Год, Период, КодСубъектаРФ, КодЛесничестваАук, Аукцион_Дата, Аукцион_Номер)
        REFERENCES Аукционы (Год, Период, КодСубъектаРФ, КодЛесничества, Аукцион_Дата, Аукцион_Номер)
        ON UPDATE CASCADE ON DELETE CASCADE
);

INSERT INTO Словарь_Лесничеств VALUES ('01', '01', 'Северное');
INSERT INTO Словарь_Лесничеств VALUES ('01', '02', 'Южное');
INSERT INTO Словарь_Лесничеств VALUES ('01', '03', 'Озёрное');
INSERT INTO Словарь_Лесничеств VALUES ('01', '04', 'Боровое');
