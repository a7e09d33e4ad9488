'-------------------------------------------------------------
'--- USB-CUnet ライブラリ (usbcunet.dll) の宣言
'-------------------------------------------------------------
Module UsbCunet
    ''' <summary>
    ''' Each declaration binds by name to an export of usbcunet.dll, loaded on first call; every
    ''' argument goes by value as a 32-bit Integer and every result comes back as an Integer.
    ''' </summary>
    Declare Function cunet_usb_open Lib "usbcunet.dll" () As Integer
    Declare Function cunet_init Lib "usbcunet.dll" (ByVal reset As Integer, ByVal start As Integer, ByVal stations As Integer) As Integer
    Declare Function cunet_chk_run Lib "usbcunet.dll" () As Integer
    Declare Function cunet_poke Lib "usbcunet.dll" (ByVal address As Integer, ByVal value As Integer) As Integer
    Declare Function cunet_fw_ver Lib "usbcunet.dll" () As Integer
    Declare Function cunet_dll_ver Lib "usbcunet.dll" () As Integer
    ''' <summary>
    ''' The tests read cunet_in(2006, 2) as a bit word in which output address A is bit A - 2048, so
    ''' 2052 is bit 4.
    ''' </summary>
    Declare Function cunet_in Lib "usbcunet.dll" (ByVal address As Integer, ByVal bytes As Integer) As Integer
    Declare Function cunet_on Lib "usbcunet.dll" (ByVal address As Integer) As Integer
    Declare Function cunet_off Lib "usbcunet.dll" (ByVal address As Integer) As Integer
End Module
