''' <summary>
''' The data type codes of frmSetParameters.setDataType, under the names the forms use: 1 regular,
''' 2 binary, 3 octal, 4 hexadecimal, 5 binary decimal, 6 N-decimal, 7 reverse octal.
''' </summary>
Partial Public Class clsWizard
    Public Const cTxtRegular As Integer = 1
    Public Const cTxtBinary As Integer = 2
    Public Const cTxtOctal As Integer = 3
    Public Const cTxtHexadecimal As Integer = 4
    Public Const cTxtBinaryDeciman As Integer = 5
    Public Const cTxtReverseOctal As Integer = 7

    Public Enum DataTypeEnum
        cdtBinary = 2
    End Enum

    ''' <summary>
    ''' Regular data is the numeric type, with a min-max range.
    ''' </summary>
    Public Enum enumDataType
        NUMERIC = 1
    End Enum
End Class

Public Enum enumDataType
    REGULAR = 1
    BINARY = 2
    OCTAL = 3
    HEXADECIMAL = 4
    BINARYDECIMAL = 5
    REVERSED_OCTAL = 7
End Enum

Public Enum DataTypeEnum
    DT_NUMERIC = 1
End Enum

''' <summary>
''' The types whose grid has a value per column (regular and binary), so a cell is named by row
''' and column.
''' </summary>
Public Enum eDataType
    SciCol = 1
    SciMat = 2
End Enum

''' <summary>
''' File structures that are not flat text files. They are no data type codes, so no data type
''' matches them.
''' </summary>
Public Enum enumDataStructure
    Binary = 101
    ddMM_mmDD_yyyyExcel = 102
    dd_mm_yyyy_Excel = 103
    DDMMYYYYAp = 104
End Enum
