' Holds one inventory line of a PM schedule as plain properties: its own id, the schedule and item
' ids, audit fields, and navigation properties to both parents.
Namespace DAL
	Partial Public Class PMInventory
		Public Property PMInventoryID As Integer
		Public Property PMScheduleID As Integer
		Public Property InventoryItemID As Integer
		Public Property EstQty As System.Nullable(Of Decimal)
		Public Property DateUpdated As System.Nullable(Of Date)
		Public Property DateAdded As Date
		Public Property AddedBy As Integer
		Public Property UpdatedBy As System.Nullable(Of Integer)
	
		Public Overridable Property InventoryItem As InventoryItem
		Public Overridable Property PMSchedule As PMSchedule
	End Class
End Namespace
