Option Strict Off
Option Explicit On

''' <summary>
''' Visual Basic loads SMTC.dll at the first call of SMTC_ThermFromResist, not when the module
''' loads.
''' </summary>
Module SMTC

    '*****************************************************************
    '* SMTC.dll: サーミスタの抵抗値[Ω]から温度[℃]を求める
    '*****************************************************************

    Declare Function SMTC_ThermFromResist Lib "SMTC.dll" (ByVal Resist As Double) As Double

End Module
