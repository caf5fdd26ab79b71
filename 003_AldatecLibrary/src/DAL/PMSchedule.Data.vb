' Holds the fields of one PM schedule together with its three child collections. Nullable
' properties are the ones that may be unset; Save in PMSchedule.vb sends each of them as DBNull
' when it has no value.
Imports System.Collections.Generic
Imports System.ComponentModel.DataAnnotations

Namespace DAL
    Partial Public Class PMSchedule
		''' <summary>
		''' Starts each collection as an empty HashSet so items can be added without a Nothing
		''' check. The DataRow constructor does not chain to this one.
		''' </summary>
		Public Sub New()
			PMAssetLinks = New HashSet(Of PMAssetLink)()
			PMInstructions = New HashSet(Of PMInstruction)()
			PMInventories = New HashSet(Of PMInventory)()
		End Sub

		Public Property PMScheduleID As Integer
		Public Property JobTypeID As Integer
		Public Property JobStatusID As Integer
		Public Property JobPriorityID As Integer
		Public Property TimeOrMeter As Integer
		Public Property EveryUnit As Integer
		Public Property TimeMeterFrequencyTypeID As Integer
		Public Property TimeFirstStartDate As System.Nullable(Of Date)
		Public Property MeterFirstStartUnit As System.Nullable(Of Integer)
		Public Property TriggerTypeID As Integer
		Public Property TriggerUnit As System.Nullable(Of Integer)
		Public Property EstDuration As System.Nullable(Of Double)
		<StringLength(1024)> Public Property Description As String
		<StringLength(255)> Public Property PMName As String
		Public Property DateUpdated As System.Nullable(Of Date)
		Public Property DateAdded As Date
		Public Property AddedBy As Integer
		Public Property UpdatedBy As System.Nullable(Of Integer)
	
		Public Overridable Property PMAssetLinks As ICollection(Of PMAssetLink)
		Public Overridable Property PMInstructions As ICollection(Of PMInstruction)
		Public Overridable Property PMInventories As ICollection(Of PMInventory)
	
		Public Property BasedOnLastService As System.Nullable(Of Boolean)

	End Class
End Namespace
