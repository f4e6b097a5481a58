''' <summary>
''' Values the forms compare with InterfaceType (IF_RS232C, IF_LAN), tMode_Ctl (ModeType) and
''' the program grid's columns.
''' </summary>
Public Enum SGInterfaceSelect
    SG_InterfaceSelect_RS232C_FTDI = 1
    SG_InterfaceSelect_LAN = 3
End Enum

Public Enum eCarType
    ENSO100 = 0
    HIT = 1
    ESP = 2
    G_CODE = 3
End Enum

Public Enum eDataGridViewColumn
    LineNum = 0
    OpeCode = 1
End Enum

Public Enum eDataGridViewColumns
    ESP = 2
    GCODE = 2
End Enum
