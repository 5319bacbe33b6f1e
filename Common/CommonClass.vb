Imports System.IO

''' <summary>
''' Values every part of the program shares: the kind of data it works on and where the
''' differential sets are kept.
''' </summary>
Public Class CommonClass
    Private mvarTypeOfData As String

    Public Sub New()
        mvarTypeOfData = New Config.clsConfig("").TypeOfData
    End Sub

    ''' <summary>
    ''' The folder of the program, where its messages and settings files lie.
    ''' </summary>
    Friend Shared ReadOnly Property ProgramPath() As String
        Get
            Return Path.GetDirectoryName(GetType(CommonClass).Assembly.Location)
        End Get
    End Property

    ''' <summary>
    ''' "Virulence" (.vat files) or "Resistance" (.rat files).
    ''' </summary>
    Public ReadOnly Property TypeOfData() As String
        Get
            Return mvarTypeOfData
        End Get
    End Property

    ''' <summary>
    ''' The folder of the differential sets, ending with its separator; frmDifferentialSet
    ''' writes it and frmSetParameters lists it.
    ''' </summary>
    Public ReadOnly Property DifferentialSetFilePath() As String
        Get
            Dim sFolder As String = Path.Combine(Application.StartupPath, "DifferentialSets")
            Directory.CreateDirectory(sFolder)
            Return sFolder & Path.DirectorySeparatorChar
        End Get
    End Property
End Class
