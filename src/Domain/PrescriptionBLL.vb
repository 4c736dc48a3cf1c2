Imports System.Collections.Generic
Imports System.Data
Imports Cylaza.Mediware.CAS.Core

Namespace Cylaza.Mediware.CAS.Domain

    ''' <summary>ER medication of a consultation, and the generics, medicines and routes it is chosen from.</summary>
    Public Class PrescriptionBLL

        ''' <summary>The stored rows of the grid: Saved 1, Removed 0, GIVENBY null until a nurse gives it.</summary>
        Public Function LoadERMedications(ByVal OpnKey As Integer) As DataTable
            Return GetDataTable("SELECT ROW_NUMBER() OVER (ORDER BY M.ITEM_SLNO) AS SLNO, G.GENERIC_NAME AS GENERICNAME, M.GENERIC_CODE AS GENERICCODE, " &
                                "I.ITEM_NAME AS MEDICINENAME, M.ITEM_CODE AS ITEMCODE, M.DOSAGE, R.ROUTE_NAME AS ROUTE, M.ROUTE_CODE AS ROUTECODE, M.REMARKS, " &
                                "M.ITEM_SLNO AS ITEMSLNO, M.BILLED, 1 AS SAVED, 0 AS REMOVED, M.GIVEN_BY AS GIVENBY " &
                                "FROM ER_MEDICATION M JOIN GENERIC G ON G.GENERIC_CODE = M.GENERIC_CODE JOIN MEDICINE I ON I.ITEM_CODE = M.ITEM_CODE " &
                                "JOIN ROUTE R ON R.ROUTE_CODE = M.ROUTE_CODE WHERE M.OPN_KEY = @p0 ORDER BY M.ITEM_SLNO", OpnKey)
        End Function

        ''' <summary>Stores new rows, changes stored ones and deletes those removed; rows a nurse has given stay as they are.</summary>
        Public Function SaveERMedication(ByVal Medications As List(Of ERMedicationDto), ByVal OpnKey As Integer, ByVal GivenDate As Date) As Boolean
            Using Connection = OpenConnection(), Transaction = Connection.BeginTransaction()
                For Each M In Medications
                    If M.Saved And M.Removed Then
                        Execute(Connection, "DELETE FROM ER_MEDICATION WHERE OPN_KEY = @p0 AND ITEM_SLNO = @p1 AND GIVEN_BY IS NULL", OpnKey, M.ItemSlno)
                    ElseIf M.Saved Then
                        Execute(Connection, "UPDATE ER_MEDICATION SET GENERIC_CODE = @p2, ITEM_CODE = @p3, DOSAGE = @p4, ROUTE_CODE = @p5, REMARKS = @p6, US_CODE = @p7, ORDER_BY = @p8, GIVEN_DATE = @p9 " &
                                "WHERE OPN_KEY = @p0 AND ITEM_SLNO = @p1 AND GIVEN_BY IS NULL", OpnKey, M.ItemSlno, M.GenericCode, M.ItemCode, M.Dosage, M.RouteCode, M.Remarks, M.USCode, M.OrderBy, GivenDate)
                    ElseIf Not M.Removed Then
                        Execute(Connection, "INSERT INTO ER_MEDICATION (OPN_KEY, ITEM_SLNO, GENERIC_CODE, ITEM_CODE, DOSAGE, ROUTE_CODE, REMARKS, US_CODE, ORDER_BY, GIVEN_DATE, PT_NO, VISIT_NO) " &
                                "VALUES (@p0, @p1, @p2, @p3, @p4, @p5, @p6, @p7, @p8, @p9, @p10, @p11)", OpnKey, M.ItemSlno, M.GenericCode, M.ItemCode, M.Dosage, M.RouteCode, M.Remarks, M.USCode, M.OrderBy, GivenDate, M.PatientNo, M.VisitSlNo)
                    End If
                Next
                Transaction.Commit()
            End Using
            Return True
        End Function

        ''' <summary>False where the patient is allergic to the generic.</summary>
        Public Function ValidatePrescribtion(ByVal PatientNo As String, ByVal GenericCode As String, ByVal ItemCode As String, ByVal Dosage As String, ByVal Frequency As String, ByVal Duration As String, ByVal Route As String, ByVal IsOutPatient As Boolean) As Boolean
            Return GetScalar("SELECT COUNT(*) FROM PATIENT_ALLERGY WHERE PT_NO = @p0 AND GENERIC_CODE = @p1", PatientNo, GenericCode) = 0
        End Function

        ''' <summary>The generics whose name holds the term; unless All, only those that the doctor has ordered as ER medication.</summary>
        Public Function GetGenerics(ByVal Term As String, ByVal DocCode As String, ByVal All As Boolean) As DataTable
            Return GetDataTable("SELECT G.GENERIC_CODE AS CODE, G.GENERIC_NAME AS NAME FROM GENERIC G WHERE G.GENERIC_NAME ILIKE '%' || @p0 || '%' " &
                                "AND (@p2 OR EXISTS (SELECT 1 FROM ER_MEDICATION M WHERE M.GENERIC_CODE = G.GENERIC_CODE AND M.ORDER_BY = @p1)) ORDER BY G.GENERIC_NAME", Term, DocCode, All)
        End Function

        ''' <summary>The medicines of the generic whose name holds the term; unless All, only those that the doctor has ordered as ER medication.</summary>
        Public Function GetMedicines(ByVal Term As String, ByVal GenericCode As String, ByVal DocCode As String, ByVal All As Boolean) As DataTable
            Return GetDataTable("SELECT I.ITEM_CODE AS CODE, I.ITEM_NAME AS NAME FROM MEDICINE I WHERE I.GENERIC_CODE = @p1 AND I.ITEM_NAME ILIKE '%' || @p0 || '%' " &
                                "AND (@p3 OR EXISTS (SELECT 1 FROM ER_MEDICATION M WHERE M.ITEM_CODE = I.ITEM_CODE AND M.ORDER_BY = @p2)) ORDER BY I.ITEM_NAME", Term, GenericCode, DocCode, All)
        End Function

        ''' <summary>The routes whose name holds the term.</summary>
        Public Function GetRoutes(ByVal Term As String) As DataTable
            Return GetDataTable("SELECT ROUTE_CODE AS CODE, ROUTE_NAME AS NAME FROM ROUTE WHERE ROUTE_NAME ILIKE '%' || @p0 || '%' ORDER BY ROUTE_NAME", Term)
        End Function

    End Class

End Namespace
