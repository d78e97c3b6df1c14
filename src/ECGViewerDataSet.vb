Option Strict On
Option Explicit On

Imports Mono.Data.Sqlite

''' <summary>
''' The patients behind the grid of frmPatientList.
''' </summary>
Public Class ECGViewerDataSet
    Inherits DataSet

    ''' <summary>
    ''' Builds the one "Patient" table by hand, with the column names the adapter's SELECT returns,
    ''' so a data adapter's Fill writes into these typed columns and does not add new ones.
    ''' </summary>
    Public Sub New()
        Dim oTable As New DataTable("Patient")
        oTable.Columns.Add("ID", GetType(Integer))
        oTable.Columns.Add("Forename", GetType(String))
        oTable.Columns.Add("Surname", GetType(String))
        oTable.Columns.Add("Birthday", GetType(Date))
        Me.Tables.Add(oTable)
    End Sub

    ''' <summary>
    ''' Looks the table up by name on each call, so it returns Nothing if the "Patient" table is
    ''' removed or renamed.
    ''' </summary>
    Public ReadOnly Property Patient() As DataTable
        Get
            Return Me.Tables("Patient")
        End Get
    End Property
End Class

Namespace ECGViewerDataSetTableAdapters

    ''' <summary>
    ''' Reads all patients of the database into the Patient table.
    ''' </summary>
    Public Class PatientTableAdapter
        Inherits System.ComponentModel.Component

        ''' <summary>
        ''' With the default True, each Fill empties the table first, so a refresh replaces the rows
        ''' instead of appending duplicates.
        ''' </summary>
        Public Property ClearBeforeFill As Boolean = True

        ''' <summary>
        ''' Returns the number of rows the adapter added; there is no Try here, so an error from
        ''' DB_Open or the query reaches the caller.
        ''' </summary>
        Public Function Fill(ByVal dataTable As DataTable) As Integer
            If Me.ClearBeforeFill Then
                dataTable.Clear()
            End If
            Using oConn As SqliteConnection = modDatabase.DB_Open()
                Using oAdapter As New SqliteDataAdapter("SELECT ID, Forename, Surname, Birthday FROM Patient ORDER BY Surname, Forename", oConn)
                    Return oAdapter.Fill(dataTable)
                End Using
            End Using
        End Function
    End Class
End Namespace
