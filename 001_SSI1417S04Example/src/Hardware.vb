''' <summary>
''' Declares the constants and native entry points for a card driver DLL. Each function returns a
''' status byte to compare with the S1417S04_ERR_ constants, and any data it reads comes back
''' through a ByRef argument, so callers check the status before using that value. The Alias strings
''' are stdcall-decorated export names, where the number after @ is the byte count of the arguments.
''' </summary>
Module Hardware
    '***************************************************************************
    '*
    '* Error codes S1417S04_DLL.DLL
    '*
    '***************************************************************************
    Public Const S1417S04_ERR_OK As Byte = 0            ' alles perfekt
    Public Const S1417S04_ERR_ALREADYOPEN As Byte = 1   ' Karte ist schon offen
    Public Const S1417S04_ERR_NOTOPEN As Byte = 2       ' Karte ist nicht offen
    Public Const S1417S04_ERR_NOCARD As Byte = 3        ' keine S1417S04 Karte gefunden
    Public Const S1417S04_ERR_VXDNOTFOUND As Byte = 7
    Public Const S1417S04_ERR_INTERNALERROR As Byte = 8
    ''' <summary>
    ''' Use these codes only against Byte results; S1417S04_GetLastError returns a Short instead.
    ''' </summary>
    Public Const S1417S04_ERR_WRONGVALUE As Byte = 10   ' wrong value
    Public Const S1417S04_ERR_NOTCONFIGURED As Byte = 14 ' not configured for 32-Bit, only 8-Bit



    '***************************************************************************
    '*
    '* exported functions for S1417S04_DLL.dll
    '*
    '***************************************************************************
    Declare Function S1417S04_InitDevice Lib "S1417S04_DLL.DLL" Alias "_S1417S04_InitDevice@0" () As Byte
    Declare Function S1417S04_DeInitDevice Lib "S1417S04_DLL.DLL" Alias "_S1417S04_DeInitDevice@0" () As Byte
    ''' <summary>
    ''' The card count is written into Anzahl, while the return value carries only the status.
    ''' </summary>
    Declare Function S1417S04_GetCardCount Lib "S1417S04_DLL.DLL" Alias "_S1417S04_GetCardCount@4" (ByRef Anzahl As Byte) As Byte
    ''' <summary>
    ''' Card is passed by value as a Byte; the DLL writes the result into Number.
    ''' </summary>
    Declare Function S1417S04_GetCardNumber Lib "S1417S04_DLL.DLL" Alias "_S1417S04_GetCardNumber@8" (ByVal Card As Byte, ByRef Number As UInteger) As Byte
    Declare Function S1417S04_GetLastError Lib "S1417S04_DLL.DLL" Alias "_S1417S04_GetLastError@0" () As Short
    Declare Function S1417S04_SetConf Lib "S1417S04_DLL.DLL" Alias "_S1417S04_SetConf@8" (ByVal Card As Byte, ByVal Value As UInteger) As Byte
    Declare Function S1417S04_GetConf Lib "S1417S04_DLL.DLL" Alias "_S1417S04_GetConf@8" (ByVal Card As Byte, ByRef Value As UInteger) As Byte
    Declare Function S1417S04_SetSSI0Value Lib "S1417S04_DLL.DLL" Alias "_S1417S04_SetSSI0Value@8" (ByVal Card As Byte, ByVal Value As UInteger) As Byte
    Declare Function S1417S04_GetSSI0Value Lib "S1417S04_DLL.DLL" Alias "_S1417S04_GetSSI0Value@8" (ByVal Card As Byte, ByRef Value As UInteger) As Byte
    ''' <summary>
    ''' Each Set passes the value in, and the matching Get writes it back through ByRef.
    ''' </summary>
    Declare Function S1417S04_SetSSI1Value Lib "S1417S04_DLL.DLL" Alias "_S1417S04_SetSSI1Value@8" (ByVal Card As Byte, ByVal Value As UInteger) As Byte
    Declare Function S1417S04_GetSSI1Value Lib "S1417S04_DLL.DLL" Alias "_S1417S04_GetSSI1Value@8" (ByVal Card As Byte, ByRef Value As UInteger) As Byte

End Module
