' Holds shared module-level state with no logic of its own: byte buffers, integer arrays, two CRC
' strings and an indexed array of the main form's text boxes. Every member is Public, so any code
' in the project reads and writes the same instances directly.
Imports System.Windows.Forms

Module variables
    ''' <summary>
    ''' VB array bounds are inclusive, so rxbuff and crcbuff each hold 31 bytes, at indices 0 to 30.
    ''' </summary>
    Public rxbuff(30) As Byte 'byte kurang = 1  ----> data + crc16
    Public crcbuff(30) As Byte
    ''' <summary>
    ''' Upper bound 250 gives 251 bytes, at indices 0 to 250, all zero at start.
    ''' </summary>
    Public setting(250) As Byte
    ''' <summary>
    ''' df and df_start each hold 9 integers, at indices 0 to 8.
    ''' </summary>
    Public df(8) As Integer
    Public df_start(8) As Integer

    ''' <summary>
    ''' These are strings rather than bytes and are Nothing until assigned.
    ''' </summary>
    Public crcHi As String
    Public crcLo As String

    ''' <summary>
    ''' Holds 160 text boxes in name order, so tb(i) is frmMain.TBi for i from 0 to 159. It refers
    ''' to the default frmMain instance, so controls on a form created with New are not reached
    ''' through it.
    ''' </summary>
    Public tb() As TextBox = {frmMain.TB0, frmMain.TB1, frmMain.TB2, frmMain.TB3, frmMain.TB4, frmMain.TB5, frmMain.TB6, frmMain.TB7, frmMain.TB8, frmMain.TB9, frmMain.TB10, frmMain.TB11, frmMain.TB12, frmMain.TB13, frmMain.TB14, frmMain.TB15, frmMain.TB16, frmMain.TB17, frmMain.TB18, frmMain.TB19, frmMain.TB20, frmMain.TB21, frmMain.TB22, frmMain.TB23, frmMain.TB24, frmMain.TB25, frmMain.TB26, frmMain.TB27, frmMain.TB28, frmMain.TB29, frmMain.TB30, frmMain.TB31, frmMain.TB32, frmMain.TB33, frmMain.TB34, frmMain.TB35, frmMain.TB36, frmMain.TB37, frmMain.TB38, frmMain.TB39, frmMain.TB40, frmMain.TB41, frmMain.TB42, frmMain.TB43, frmMain.TB44, frmMain.TB45, frmMain.TB46, frmMain.TB47, frmMain.TB48, frmMain.TB49, frmMain.TB50, frmMain.TB51, frmMain.TB52, frmMain.TB53, frmMain.TB54, frmMain.TB55, frmMain.TB56, frmMain.TB57, frmMain.TB58, frmMain.TB59, frmMain.TB60, frmMain.TB61, frmMain.TB62, frmMain.TB63, frmMain.TB64, frmMain.TB65, frmMain.TB66, frmMain.TB67, frmMain.TB68, frmMain.TB69, frmMain.TB70, frmMain.TB71, frmMain.TB72, frmMain.TB73, frmMain.TB74, frmMain.TB75, frmMain.TB76, frmMain.TB77, frmMain.TB78, frmMain.TB79, frmMain.TB80, frmMain.TB81, frmMain.TB82, frmMain.TB83, frmMain.TB84, frmMain.TB85, frmMain.TB86, frmMain.TB87, frmMain.TB88, frmMain.TB89, frmMain.TB90, frmMain.TB91, frmMain.TB92, frmMain.TB93, frmMain.TB94, frmMain.TB95, frmMain.TB96, frmMain.TB97, frmMain.TB98, frmMain.TB99, frmMain.TB100, frmMain.TB101, frmMain.TB102, frmMain.TB103, frmMain.TB104, frmMain.TB105, frmMain.TB106, frmMain.TB107, frmMain.TB108, frmMain.TB109, frmMain.TB110, frmMain.TB111, frmMain.TB112, frmMain.TB113, frmMain.TB114, frmMain.TB115, frmMain.TB116, frmMain.TB117, frmMain.TB118, frmMain.TB119, frmMain.TB120, frmMain.TB121, frmMain.TB122, frmMain.TB123, frmMain.TB124, frmMain.TB125, frmMain.TB126, frmMain.TB127, frmMain.TB128, frmMain.TB129, frmMain.TB130, frmMain.TB131, frmMain.TB132, frmMain.TB133, frmMain.TB134, frmMain.TB135, frmMain.TB136, frmMain.TB137, frmMain.TB138, frmMain.TB139, frmMain.TB140, frmMain.TB141, frmMain.TB142, frmMain.TB143, frmMain.TB144, frmMain.TB145, frmMain.TB146, frmMain.TB147, frmMain.TB148, frmMain.TB149, frmMain.TB150, frmMain.TB151, frmMain.TB152, frmMain.TB153, frmMain.TB154, frmMain.TB155, frmMain.TB156, frmMain.TB157, frmMain.TB158, frmMain.TB159}
End Module
