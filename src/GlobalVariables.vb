Module GlobalVariables
    'открытая форма списка аукционов (договоров); задает главная форма, очищает сама форма при закрытии
    Public frmAuk_ As frmАукционы
End Module
