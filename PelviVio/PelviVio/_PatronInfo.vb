' Defines an abstract entity for the PatronInfo table on top of the dOOdads SqlClientEntity base,
' so that a concrete subclass can read, filter, load and save rows through typed members. Typed
' and string properties read and write the current row's columns by name through base helpers, and
' ColumnNames supplies every key. The nested WhereClause and AggregateClause objects build
' parameter objects and register them on the entity's Query, taking SQL types and sizes from the
' Parameters factory. The insert, update and delete commands and the two load methods all call
' stored procedures whose names are the SchemaStoredProcedure prefix plus a fixed procedure name.
' FlushData drops both clause objects, so later filters start from fresh caches.
Imports System.Data.SqlClient
Imports System.Collections.Specialized

Imports MyGeneration.dOOdads

Namespace PelviVio
''' <summary>
''' MustInherit means callers work through a subclass. Every column accessor is Overridable, so that
''' subclass can add checks or conversions while the save and load plumbing here stays the same.
''' </summary>
Public MustInherit Class _PatronInfo
	Inherits SqlClientEntity

	''' <summary>
	''' Both strings are set to the table name for the base class to use. If the table is renamed,
	''' change both strings together with the stored procedure names below.
	''' </summary>
	Public Sub New()
		Me.QuerySource = "PatronInfo"
		Me.MappingName = "PatronInfo"
	End Sub

#Region "Where Clause"
	''' <summary>
	''' Builds filter conditions on the owning entity's Query. Each named property hands out one
	''' WhereParameter per column and caches it, so reading Where.PatronId twice adds a single
	''' condition. The TearOff object bypasses the cache and adds a new condition on every read,
	''' which is how the same column can be filtered twice, for example with a lower and an upper
	''' bound on LocalDate.
	''' </summary>
	Public Class WhereClause

#Region "TearOff's"
		''' <summary>
		''' This is the uncached half of the where clause. Each property creates a WhereParameter
		''' for its column, registers it on the entity's Query at once and returns it, so every read
		''' appends one more condition.
		''' </summary>
		Public class TearOffWhereParameter

			''' <summary>
			''' Holds the owning WhereClause so the properties can reach its private _entity field.
			''' VB lets a nested class read the private members of the class that contains it.
			''' </summary>
			Public Sub New(ByVal clause As WhereClause)
				Me._clause = clause
			End Sub
		
	
			Public ReadOnly Property PatronInfoId() As WhereParameter
				Get
					' The column name comes from ColumnNames and the SqlParameter from Parameters.
					' Parameters returns a new SqlParameter on each read, so no two conditions
					' share one parameter object. Every condition starts with the Equal operand.
					Dim where As WhereParameter = New WhereParameter(ColumnNames.PatronInfoId, Parameters.PatronInfoId, WhereParameter.Operand.Equal)
					' Registration happens as a side effect of simply reading the property. Even a
					' read made only to inspect the result adds a condition to the query.
					Me._clause._entity.Query.AddWhereParemeter(where)
					Return where
				End Get
			End Property

			Public ReadOnly Property LocalDate() As WhereParameter
				Get
					Dim where As WhereParameter = New WhereParameter(ColumnNames.LocalDate, Parameters.LocalDate, WhereParameter.Operand.Equal)
					Me._clause._entity.Query.AddWhereParemeter(where)
					Return where
				End Get
			End Property

			Public ReadOnly Property HardwareId() As WhereParameter
				Get
					Dim where As WhereParameter = New WhereParameter(ColumnNames.HardwareId, Parameters.HardwareId, WhereParameter.Operand.Equal)
					Me._clause._entity.Query.AddWhereParemeter(where)
					Return where
				End Get
			End Property

			Public ReadOnly Property HardwareId2() As WhereParameter
				Get
					Dim where As WhereParameter = New WhereParameter(ColumnNames.HardwareId2, Parameters.HardwareId2, WhereParameter.Operand.Equal)
					Me._clause._entity.Query.AddWhereParemeter(where)
					Return where
				End Get
			End Property

			Public ReadOnly Property OS_Version() As WhereParameter
				Get
					Dim where As WhereParameter = New WhereParameter(ColumnNames.OS_Version, Parameters.OS_Version, WhereParameter.Operand.Equal)
					Me._clause._entity.Query.AddWhereParemeter(where)
					Return where
				End Get
			End Property

			Public ReadOnly Property SQL_Version() As WhereParameter
				Get
					Dim where As WhereParameter = New WhereParameter(ColumnNames.SQL_Version, Parameters.SQL_Version, WhereParameter.Operand.Equal)
					Me._clause._entity.Query.AddWhereParemeter(where)
					Return where
				End Get
			End Property

			Public ReadOnly Property BM_DB_Version() As WhereParameter
				Get
					Dim where As WhereParameter = New WhereParameter(ColumnNames.BM_DB_Version, Parameters.BM_DB_Version, WhereParameter.Operand.Equal)
					Me._clause._entity.Query.AddWhereParemeter(where)
					Return where
				End Get
			End Property

			Public ReadOnly Property BM_exe_Version() As WhereParameter
				Get
					Dim where As WhereParameter = New WhereParameter(ColumnNames.BM_exe_Version, Parameters.BM_exe_Version, WhereParameter.Operand.Equal)
					Me._clause._entity.Query.AddWhereParemeter(where)
					Return where
				End Get
			End Property

			Public ReadOnly Property BM_Config_Edition() As WhereParameter
				Get
					Dim where As WhereParameter = New WhereParameter(ColumnNames.BM_Config_Edition, Parameters.BM_Config_Edition, WhereParameter.Operand.Equal)
					Me._clause._entity.Query.AddWhereParemeter(where)
					Return where
				End Get
			End Property

			Public ReadOnly Property BM_Config_WebService() As WhereParameter
				Get
					Dim where As WhereParameter = New WhereParameter(ColumnNames.BM_Config_WebService, Parameters.BM_Config_WebService, WhereParameter.Operand.Equal)
					Me._clause._entity.Query.AddWhereParemeter(where)
					Return where
				End Get
			End Property

			Public ReadOnly Property BM_Config_SQL() As WhereParameter
				Get
					Dim where As WhereParameter = New WhereParameter(ColumnNames.BM_Config_SQL, Parameters.BM_Config_SQL, WhereParameter.Operand.Equal)
					Me._clause._entity.Query.AddWhereParemeter(where)
					Return where
				End Get
			End Property

			Public ReadOnly Property QBFC_Version() As WhereParameter
				Get
					Dim where As WhereParameter = New WhereParameter(ColumnNames.QBFC_Version, Parameters.QBFC_Version, WhereParameter.Operand.Equal)
					Me._clause._entity.Query.AddWhereParemeter(where)
					Return where
				End Get
			End Property

			Public ReadOnly Property QBSync_Version() As WhereParameter
				Get
					Dim where As WhereParameter = New WhereParameter(ColumnNames.QBSync_Version, Parameters.QBSync_Version, WhereParameter.Operand.Equal)
					Me._clause._entity.Query.AddWhereParemeter(where)
					Return where
				End Get
			End Property

			Public ReadOnly Property PatronId() As WhereParameter
				Get
					Dim where As WhereParameter = New WhereParameter(ColumnNames.PatronId, Parameters.PatronId, WhereParameter.Operand.Equal)
					Me._clause._entity.Query.AddWhereParemeter(where)
					Return where
				End Get
			End Property

			Public ReadOnly Property PatronLicenseId() As WhereParameter
				Get
					Dim where As WhereParameter = New WhereParameter(ColumnNames.PatronLicenseId, Parameters.PatronLicenseId, WhereParameter.Operand.Equal)
					Me._clause._entity.Query.AddWhereParemeter(where)
					Return where
				End Get
			End Property

			Public ReadOnly Property LicensePushVersion() As WhereParameter
				Get
					Dim where As WhereParameter = New WhereParameter(ColumnNames.LicensePushVersion, Parameters.LicensePushVersion, WhereParameter.Operand.Equal)
					Me._clause._entity.Query.AddWhereParemeter(where)
					Return where
				End Get
			End Property

			Public ReadOnly Property UpdateProgressStatus() As WhereParameter
				Get
					Dim where As WhereParameter = New WhereParameter(ColumnNames.UpdateProgressStatus, Parameters.UpdateProgressStatus, WhereParameter.Operand.Equal)
					Me._clause._entity.Query.AddWhereParemeter(where)
					Return where
				End Get
			End Property


			''' <summary>
			''' Set once by the constructor and never replaced. Every tear-off property dereferences
			''' it to reach the entity.
			''' </summary>
			Private _clause as WhereClause
		End Class
		#End Region	

		''' <summary>
		''' Cached per-column accessor. The first read gets a condition from TearOff, which also
		''' registers it on the query. Later reads return that same object without registering it
		''' again, until WhereClauseReset clears the cache.
		''' </summary>
		Public ReadOnly Property PatronInfoId() As WhereParameter 
			Get
				' This Nothing check is the only thing preventing duplicates. Reading
				' TearOff.PatronInfoId directly elsewhere still adds a second, independent
				' condition on the same column.
				If _PatronInfoId_W Is Nothing Then
					_PatronInfoId_W = TearOff.PatronInfoId
				End If
				Return _PatronInfoId_W
			End Get
		End Property

		Public ReadOnly Property LocalDate() As WhereParameter 
			Get
				If _LocalDate_W Is Nothing Then
					_LocalDate_W = TearOff.LocalDate
				End If
				Return _LocalDate_W
			End Get
		End Property

		Public ReadOnly Property HardwareId() As WhereParameter 
			Get
				If _HardwareId_W Is Nothing Then
					_HardwareId_W = TearOff.HardwareId
				End If
				Return _HardwareId_W
			End Get
		End Property

		Public ReadOnly Property HardwareId2() As WhereParameter 
			Get
				If _HardwareId2_W Is Nothing Then
					_HardwareId2_W = TearOff.HardwareId2
				End If
				Return _HardwareId2_W
			End Get
		End Property

		Public ReadOnly Property OS_Version() As WhereParameter 
			Get
				If _OS_Version_W Is Nothing Then
					_OS_Version_W = TearOff.OS_Version
				End If
				Return _OS_Version_W
			End Get
		End Property

		Public ReadOnly Property SQL_Version() As WhereParameter 
			Get
				If _SQL_Version_W Is Nothing Then
					_SQL_Version_W = TearOff.SQL_Version
				End If
				Return _SQL_Version_W
			End Get
		End Property

		Public ReadOnly Property BM_DB_Version() As WhereParameter 
			Get
				If _BM_DB_Version_W Is Nothing Then
					_BM_DB_Version_W = TearOff.BM_DB_Version
				End If
				Return _BM_DB_Version_W
			End Get
		End Property

		Public ReadOnly Property BM_exe_Version() As WhereParameter 
			Get
				If _BM_exe_Version_W Is Nothing Then
					_BM_exe_Version_W = TearOff.BM_exe_Version
				End If
				Return _BM_exe_Version_W
			End Get
		End Property

		Public ReadOnly Property BM_Config_Edition() As WhereParameter 
			Get
				If _BM_Config_Edition_W Is Nothing Then
					_BM_Config_Edition_W = TearOff.BM_Config_Edition
				End If
				Return _BM_Config_Edition_W
			End Get
		End Property

		Public ReadOnly Property BM_Config_WebService() As WhereParameter 
			Get
				If _BM_Config_WebService_W Is Nothing Then
					_BM_Config_WebService_W = TearOff.BM_Config_WebService
				End If
				Return _BM_Config_WebService_W
			End Get
		End Property

		Public ReadOnly Property BM_Config_SQL() As WhereParameter 
			Get
				If _BM_Config_SQL_W Is Nothing Then
					_BM_Config_SQL_W = TearOff.BM_Config_SQL
				End If
				Return _BM_Config_SQL_W
			End Get
		End Property

		Public ReadOnly Property QBFC_Version() As WhereParameter 
			Get
				If _QBFC_Version_W Is Nothing Then
					_QBFC_Version_W = TearOff.QBFC_Version
				End If
				Return _QBFC_Version_W
			End Get
		End Property

		Public ReadOnly Property QBSync_Version() As WhereParameter 
			Get
				If _QBSync_Version_W Is Nothing Then
					_QBSync_Version_W = TearOff.QBSync_Version
				End If
				Return _QBSync_Version_W
			End Get
		End Property

		Public ReadOnly Property PatronId() As WhereParameter 
			Get
				If _PatronId_W Is Nothing Then
					_PatronId_W = TearOff.PatronId
				End If
				Return _PatronId_W
			End Get
		End Property

		Public ReadOnly Property PatronLicenseId() As WhereParameter 
			Get
				If _PatronLicenseId_W Is Nothing Then
					_PatronLicenseId_W = TearOff.PatronLicenseId
				End If
				Return _PatronLicenseId_W
			End Get
		End Property

		Public ReadOnly Property LicensePushVersion() As WhereParameter 
			Get
				If _LicensePushVersion_W Is Nothing Then
					_LicensePushVersion_W = TearOff.LicensePushVersion
				End If
				Return _LicensePushVersion_W
			End Get
		End Property

		Public ReadOnly Property UpdateProgressStatus() As WhereParameter 
			Get
				If _UpdateProgressStatus_W Is Nothing Then
					_UpdateProgressStatus_W = TearOff.UpdateProgressStatus
				End If
				Return _UpdateProgressStatus_W
			End Get
		End Property

		''' <summary>
		''' One cache slot per column, seventeen in all. Each holds the condition its matching
		''' property registered, or Nothing if that property has not been read since the last reset.
		''' </summary>
		Private _PatronInfoId_W As WhereParameter = Nothing
		Private _LocalDate_W As WhereParameter = Nothing
		Private _HardwareId_W As WhereParameter = Nothing
		Private _HardwareId2_W As WhereParameter = Nothing
		Private _OS_Version_W As WhereParameter = Nothing
		Private _SQL_Version_W As WhereParameter = Nothing
		Private _BM_DB_Version_W As WhereParameter = Nothing
		Private _BM_exe_Version_W As WhereParameter = Nothing
		Private _BM_Config_Edition_W As WhereParameter = Nothing
		Private _BM_Config_WebService_W As WhereParameter = Nothing
		Private _BM_Config_SQL_W As WhereParameter = Nothing
		Private _QBFC_Version_W As WhereParameter = Nothing
		Private _QBSync_Version_W As WhereParameter = Nothing
		Private _PatronId_W As WhereParameter = Nothing
		Private _PatronLicenseId_W As WhereParameter = Nothing
		Private _LicensePushVersion_W As WhereParameter = Nothing
		Private _UpdateProgressStatus_W As WhereParameter = Nothing

		''' <summary>
		''' Clears every cached condition and then flushes the query's where list, which keeps the
		''' two in step. Without the flush, old conditions would stay in the query. Without the
		''' field resets, the properties would hand back objects already flushed from the query,
		''' without registering them again.
		''' </summary>
		Public Sub WhereClauseReset()

		_PatronInfoId_W = Nothing
		_LocalDate_W = Nothing
		_HardwareId_W = Nothing
		_HardwareId2_W = Nothing
		_OS_Version_W = Nothing
		_SQL_Version_W = Nothing
		_BM_DB_Version_W = Nothing
		_BM_exe_Version_W = Nothing
		_BM_Config_Edition_W = Nothing
		_BM_Config_WebService_W = Nothing
		_BM_Config_SQL_W = Nothing
		_QBFC_Version_W = Nothing
		_QBSync_Version_W = Nothing
		_PatronId_W = Nothing
		_PatronLicenseId_W = Nothing
		_LicensePushVersion_W = Nothing
		_UpdateProgressStatus_W = Nothing
			' Runs after the cache slots are cleared. A column added to this class needs its slot
			' cleared above as well, or its property would keep returning a flushed condition.
			Me._entity.Query.FlushWhereParameters()

		End Sub
	
		''' <summary>
		''' The parameter is typed as BusinessEntity, so any entity can be passed in; only its Query
		''' is used here.
		''' </summary>
		Public Sub New(ByVal entity As BusinessEntity)
			Me._entity = entity
		End Sub
		
		Private _entity As BusinessEntity
		''' <summary>
		''' Created on first use by TearOff and kept for the life of the clause. It carries only the
		''' back-reference and no per-column state, so one instance serves every column.
		''' </summary>
		Private _tearOff As TearOffWhereParameter
		Public ReadOnly Property TearOff As TearOffWhereParameter
			Get
				' Creating the tear-off with Me ensures that it and the cached properties register
				' conditions on the same entity's Query.
				If _tearOff Is Nothing Then
					_tearOff = new TearOffWhereParameter(Me)
				End If
				Return _tearOff
			End Get
		End Property


	End Class
#End Region	

#Region "Aggregate Clause"
	''' <summary>
	''' Has the same shape as WhereClause, but builds AggregateParameter objects and registers them
	''' through AddAggregateParameter. No operand is given when they are created.
	''' </summary>
	Public Class AggregateClause

		''' <summary>
		''' As in WhereClause, only the entity's Query is used. The entity's Aggregate property
		''' creates this clause on first read.
		''' </summary>
		Public Sub New(ByVal entity As BusinessEntity)
			Me._entity = entity
		End Sub
		
#Region "AggregateParameter TearOff's"
		''' <summary>
		''' Uncached factory: every read creates and registers a new AggregateParameter. For
		''' example, reading TearOff.PatronId three times adds three aggregate entries for that
		''' column.
		''' </summary>
		Public class TearOffAggregateParameter

			Public Sub New(ByVal clause As AggregateClause)
				Me._clause = clause
			End Sub
		
		
			Public ReadOnly Property PatronInfoId() As AggregateParameter
				Get
					' Uses a fresh SqlParameter from Parameters, like the where tear-offs, and the
					' same ColumnNames constant as the where clause for this column.
					Dim where As AggregateParameter = New AggregateParameter(ColumnNames.PatronInfoId, Parameters.PatronInfoId)
					' Registration is a side effect of the read. The cached properties of
					' AggregateClause rely on this, since they call a tear-off only on a cache
					' miss and so register each column once.
					Me._clause._entity.Query.AddAggregateParameter(where)
					Return where
				End Get
			End Property

			Public ReadOnly Property LocalDate() As AggregateParameter
				Get
					Dim where As AggregateParameter = New AggregateParameter(ColumnNames.LocalDate, Parameters.LocalDate)
					Me._clause._entity.Query.AddAggregateParameter(where)
					Return where
				End Get
			End Property

			Public ReadOnly Property HardwareId() As AggregateParameter
				Get
					Dim where As AggregateParameter = New AggregateParameter(ColumnNames.HardwareId, Parameters.HardwareId)
					Me._clause._entity.Query.AddAggregateParameter(where)
					Return where
				End Get
			End Property

			Public ReadOnly Property HardwareId2() As AggregateParameter
				Get
					Dim where As AggregateParameter = New AggregateParameter(ColumnNames.HardwareId2, Parameters.HardwareId2)
					Me._clause._entity.Query.AddAggregateParameter(where)
					Return where
				End Get
			End Property

			Public ReadOnly Property OS_Version() As AggregateParameter
				Get
					Dim where As AggregateParameter = New AggregateParameter(ColumnNames.OS_Version, Parameters.OS_Version)
					Me._clause._entity.Query.AddAggregateParameter(where)
					Return where
				End Get
			End Property

			Public ReadOnly Property SQL_Version() As AggregateParameter
				Get
					Dim where As AggregateParameter = New AggregateParameter(ColumnNames.SQL_Version, Parameters.SQL_Version)
					Me._clause._entity.Query.AddAggregateParameter(where)
					Return where
				End Get
			End Property

			Public ReadOnly Property BM_DB_Version() As AggregateParameter
				Get
					Dim where As AggregateParameter = New AggregateParameter(ColumnNames.BM_DB_Version, Parameters.BM_DB_Version)
					Me._clause._entity.Query.AddAggregateParameter(where)
					Return where
				End Get
			End Property

			Public ReadOnly Property BM_exe_Version() As AggregateParameter
				Get
					Dim where As AggregateParameter = New AggregateParameter(ColumnNames.BM_exe_Version, Parameters.BM_exe_Version)
					Me._clause._entity.Query.AddAggregateParameter(where)
					Return where
				End Get
			End Property

			Public ReadOnly Property BM_Config_Edition() As AggregateParameter
				Get
					Dim where As AggregateParameter = New AggregateParameter(ColumnNames.BM_Config_Edition, Parameters.BM_Config_Edition)
					Me._clause._entity.Query.AddAggregateParameter(where)
					Return where
				End Get
			End Property

			Public ReadOnly Property BM_Config_WebService() As AggregateParameter
				Get
					Dim where As AggregateParameter = New AggregateParameter(ColumnNames.BM_Config_WebService, Parameters.BM_Config_WebService)
					Me._clause._entity.Query.AddAggregateParameter(where)
					Return where
				End Get
			End Property

			Public ReadOnly Property BM_Config_SQL() As AggregateParameter
				Get
					Dim where As AggregateParameter = New AggregateParameter(ColumnNames.BM_Config_SQL, Parameters.BM_Config_SQL)
					Me._clause._entity.Query.AddAggregateParameter(where)
					Return where
				End Get
			End Property

			Public ReadOnly Property QBFC_Version() As AggregateParameter
				Get
					Dim where As AggregateParameter = New AggregateParameter(ColumnNames.QBFC_Version, Parameters.QBFC_Version)
					Me._clause._entity.Query.AddAggregateParameter(where)
					Return where
				End Get
			End Property

			Public ReadOnly Property QBSync_Version() As AggregateParameter
				Get
					Dim where As AggregateParameter = New AggregateParameter(ColumnNames.QBSync_Version, Parameters.QBSync_Version)
					Me._clause._entity.Query.AddAggregateParameter(where)
					Return where
				End Get
			End Property

			Public ReadOnly Property PatronId() As AggregateParameter
				Get
					Dim where As AggregateParameter = New AggregateParameter(ColumnNames.PatronId, Parameters.PatronId)
					Me._clause._entity.Query.AddAggregateParameter(where)
					Return where
				End Get
			End Property

			Public ReadOnly Property PatronLicenseId() As AggregateParameter
				Get
					Dim where As AggregateParameter = New AggregateParameter(ColumnNames.PatronLicenseId, Parameters.PatronLicenseId)
					Me._clause._entity.Query.AddAggregateParameter(where)
					Return where
				End Get
			End Property

			Public ReadOnly Property LicensePushVersion() As AggregateParameter
				Get
					Dim where As AggregateParameter = New AggregateParameter(ColumnNames.LicensePushVersion, Parameters.LicensePushVersion)
					Me._clause._entity.Query.AddAggregateParameter(where)
					Return where
				End Get
			End Property

			Public ReadOnly Property UpdateProgressStatus() As AggregateParameter
				Get
					Dim where As AggregateParameter = New AggregateParameter(ColumnNames.UpdateProgressStatus, Parameters.UpdateProgressStatus)
					Me._clause._entity.Query.AddAggregateParameter(where)
					Return where
				End Get
			End Property


			''' <summary>
			''' Back-reference set by the constructor. It is used to reach the private _entity field
			''' of the owning AggregateClause.
			''' </summary>
			Private _clause as AggregateClause
		End Class
#End Region	

		''' <summary>
		''' Cached per column. The first read registers one aggregate entry through TearOff, and
		''' later reads reuse it until AggregateClauseReset runs.
		''' </summary>
		Public ReadOnly Property PatronInfoId() As AggregateParameter 
			Get
				If _PatronInfoId_W Is Nothing Then
					_PatronInfoId_W = TearOff.PatronInfoId
				End If
				Return _PatronInfoId_W
			End Get
		End Property

		Public ReadOnly Property LocalDate() As AggregateParameter 
			Get
				If _LocalDate_W Is Nothing Then
					_LocalDate_W = TearOff.LocalDate
				End If
				Return _LocalDate_W
			End Get
		End Property

		Public ReadOnly Property HardwareId() As AggregateParameter 
			Get
				If _HardwareId_W Is Nothing Then
					_HardwareId_W = TearOff.HardwareId
				End If
				Return _HardwareId_W
			End Get
		End Property

		Public ReadOnly Property HardwareId2() As AggregateParameter 
			Get
				If _HardwareId2_W Is Nothing Then
					_HardwareId2_W = TearOff.HardwareId2
				End If
				Return _HardwareId2_W
			End Get
		End Property

		Public ReadOnly Property OS_Version() As AggregateParameter 
			Get
				If _OS_Version_W Is Nothing Then
					_OS_Version_W = TearOff.OS_Version
				End If
				Return _OS_Version_W
			End Get
		End Property

		Public ReadOnly Property SQL_Version() As AggregateParameter 
			Get
				If _SQL_Version_W Is Nothing Then
					_SQL_Version_W = TearOff.SQL_Version
				End If
				Return _SQL_Version_W
			End Get
		End Property

		Public ReadOnly Property BM_DB_Version() As AggregateParameter 
			Get
				If _BM_DB_Version_W Is Nothing Then
					_BM_DB_Version_W = TearOff.BM_DB_Version
				End If
				Return _BM_DB_Version_W
			End Get
		End Property

		Public ReadOnly Property BM_exe_Version() As AggregateParameter 
			Get
				If _BM_exe_Version_W Is Nothing Then
					_BM_exe_Version_W = TearOff.BM_exe_Version
				End If
				Return _BM_exe_Version_W
			End Get
		End Property

		Public ReadOnly Property BM_Config_Edition() As AggregateParameter 
			Get
				If _BM_Config_Edition_W Is Nothing Then
					_BM_Config_Edition_W = TearOff.BM_Config_Edition
				End If
				Return _BM_Config_Edition_W
			End Get
		End Property

		Public ReadOnly Property BM_Config_WebService() As AggregateParameter 
			Get
				If _BM_Config_WebService_W Is Nothing Then
					_BM_Config_WebService_W = TearOff.BM_Config_WebService
				End If
				Return _BM_Config_WebService_W
			End Get
		End Property

		Public ReadOnly Property BM_Config_SQL() As AggregateParameter 
			Get
				If _BM_Config_SQL_W Is Nothing Then
					_BM_Config_SQL_W = TearOff.BM_Config_SQL
				End If
				Return _BM_Config_SQL_W
			End Get
		End Property

		Public ReadOnly Property QBFC_Version() As AggregateParameter 
			Get
				If _QBFC_Version_W Is Nothing Then
					_QBFC_Version_W = TearOff.QBFC_Version
				End If
				Return _QBFC_Version_W
			End Get
		End Property

		Public ReadOnly Property QBSync_Version() As AggregateParameter 
			Get
				If _QBSync_Version_W Is Nothing Then
					_QBSync_Version_W = TearOff.QBSync_Version
				End If
				Return _QBSync_Version_W
			End Get
		End Property

		Public ReadOnly Property PatronId() As AggregateParameter 
			Get
				If _PatronId_W Is Nothing Then
					_PatronId_W = TearOff.PatronId
				End If
				Return _PatronId_W
			End Get
		End Property

		Public ReadOnly Property PatronLicenseId() As AggregateParameter 
			Get
				If _PatronLicenseId_W Is Nothing Then
					_PatronLicenseId_W = TearOff.PatronLicenseId
				End If
				Return _PatronLicenseId_W
			End Get
		End Property

		Public ReadOnly Property LicensePushVersion() As AggregateParameter 
			Get
				If _LicensePushVersion_W Is Nothing Then
					_LicensePushVersion_W = TearOff.LicensePushVersion
				End If
				Return _LicensePushVersion_W
			End Get
		End Property

		Public ReadOnly Property UpdateProgressStatus() As AggregateParameter 
			Get
				If _UpdateProgressStatus_W Is Nothing Then
					_UpdateProgressStatus_W = TearOff.UpdateProgressStatus
				End If
				Return _UpdateProgressStatus_W
			End Get
		End Property

		''' <summary>
		''' These slots mirror the where clause's, one per column, but hold AggregateParameter
		''' objects. They are separate fields, so resetting one clause's cache leaves the other's
		''' untouched.
		''' </summary>
		Private _PatronInfoId_W As AggregateParameter = Nothing
		Private _LocalDate_W As AggregateParameter = Nothing
		Private _HardwareId_W As AggregateParameter = Nothing
		Private _HardwareId2_W As AggregateParameter = Nothing
		Private _OS_Version_W As AggregateParameter = Nothing
		Private _SQL_Version_W As AggregateParameter = Nothing
		Private _BM_DB_Version_W As AggregateParameter = Nothing
		Private _BM_exe_Version_W As AggregateParameter = Nothing
		Private _BM_Config_Edition_W As AggregateParameter = Nothing
		Private _BM_Config_WebService_W As AggregateParameter = Nothing
		Private _BM_Config_SQL_W As AggregateParameter = Nothing
		Private _QBFC_Version_W As AggregateParameter = Nothing
		Private _QBSync_Version_W As AggregateParameter = Nothing
		Private _PatronId_W As AggregateParameter = Nothing
		Private _PatronLicenseId_W As AggregateParameter = Nothing
		Private _LicensePushVersion_W As AggregateParameter = Nothing
		Private _UpdateProgressStatus_W As AggregateParameter = Nothing

		''' <summary>
		''' Clears all seventeen slots and then calls FlushAggregateParameters. Both steps are
		''' needed for the same reason as in WhereClauseReset. This method does not touch the where
		''' clause.
		''' </summary>
		Public Sub AggregateClauseReset()

		_PatronInfoId_W = Nothing
		_LocalDate_W = Nothing
		_HardwareId_W = Nothing
		_HardwareId2_W = Nothing
		_OS_Version_W = Nothing
		_SQL_Version_W = Nothing
		_BM_DB_Version_W = Nothing
		_BM_exe_Version_W = Nothing
		_BM_Config_Edition_W = Nothing
		_BM_Config_WebService_W = Nothing
		_BM_Config_SQL_W = Nothing
		_QBFC_Version_W = Nothing
		_QBSync_Version_W = Nothing
		_PatronId_W = Nothing
		_PatronLicenseId_W = Nothing
		_LicensePushVersion_W = Nothing
		_UpdateProgressStatus_W = Nothing
			' A column added later needs its slot cleared above this call too, or its property
			' would return an entry that has already been flushed.
			Me._entity.Query.FlushAggregateParameters()

		End Sub
	
		''' <summary>
		''' The owning entity; its Query receives every aggregate parameter created through this
		''' clause.
		''' </summary>
		Private _entity As BusinessEntity
		Private _tearOff As TearOffAggregateParameter
		''' <summary>
		''' Built on the first read and then reused for every column, because it holds nothing but
		''' the reference back to this clause.
		''' </summary>
		Public ReadOnly Property TearOff As TearOffAggregateParameter
			Get
				If _tearOff Is Nothing Then
					_tearOff = new TearOffAggregateParameter(Me)
				End If

				Return _tearOff
			End Get
		End Property

	End Class
#End Region	

	''' <summary>
	''' Builds the stored-procedure command used for inserting a row. Its parameters are bound to
	''' the row's columns by name and take the current values.
	''' </summary>
	Protected Overrides Function GetInsertCommand() As IDbCommand

		Dim cmd As SqlCommand = New SqlCommand
		' With the StoredProcedure command type, CommandText is read as a procedure name rather
		' than as SQL text.
		cmd.CommandType = CommandType.StoredProcedure
		' The procedure name is the SchemaStoredProcedure prefix joined to a fixed name, with the
		' whole text wrapped in square brackets. The same pattern appears in every command and
		' load method here.
		cmd.CommandText = "[" + Me.SchemaStoredProcedure + "proc_PatronInfoInsert]" 

		' Adds all seventeen column parameters, key included. The insert procedure must therefore
		' declare a parameter with each of these names.
		CreateParameters(cmd)

		' Only the key becomes an output, which lets the procedure send a value back for
		' PatronInfoId. Because the parameter's SourceColumn is PatronInfoId, a data adapter can
		' copy that value into the row. Parameters.PatronInfoId builds a new object, but only its
		' name is used for this lookup, so it finds the instance CreateParameters added.
		cmd.Parameters(Parameters.PatronInfoId.ParameterName).Direction = ParameterDirection.Output

		Return cmd
	
	End Function
	
	''' <summary>
	''' Uses the same parameter set as the insert, but the key stays an input. The update procedure
	''' receives the existing PatronInfoId along with every other column value.
	''' </summary>
	Protected Overrides Function GetUpdateCommand() As IDbCommand
		Dim cmd As SqlCommand = New SqlCommand
		cmd.CommandType = CommandType.StoredProcedure
		cmd.CommandText = "[" + Me.SchemaStoredProcedure + "proc_PatronInfoUpdate]" 

		' Shares CreateParameters with the insert, so a column added there reaches both the insert
		' and update commands.
		CreateParameters(cmd)

		Return cmd
	
	End Function
	
	''' <summary>
	''' The delete procedure receives only the key; no other column values are sent.
	''' </summary>
	Protected Overrides Function GetDeleteCommand() As IDbCommand
		Dim cmd As SqlCommand = New SqlCommand()  
		cmd.CommandType = CommandType.StoredProcedure
		cmd.CommandText = "[" + Me.SchemaStoredProcedure + "proc_PatronInfoDelete]"
	
		Dim p As SqlParameter
		' Adding a SqlParameter object returns that same object, which is why p can still be
		' configured after it has been added.
		p = cmd.Parameters.Add(Parameters.PatronInfoId)
		p.SourceColumn = ColumnNames.PatronInfoId
		p.SourceVersion = DataRowVersion.Current

		Return cmd
	
	End Function	
	
	''' <summary>
	''' Adds one input parameter per column, each bound to its data column through SourceColumn.
	''' With CommandType.StoredProcedure, SqlClient passes parameters by name rather than by
	''' position. The order below therefore need not match the procedure's declaration, but every
	''' name must exist there.
	''' </summary>
	Private Sub CreateParameters(ByVal cmd As SqlCommand)
	
		Dim p As SqlParameter
		p = cmd.Parameters.Add(Parameters.PatronInfoId)
		p.SourceColumn = ColumnNames.PatronInfoId
		' The Current version means that pending edits are sent, not the values first loaded into
		' the row.
		p.SourceVersion = DataRowVersion.Current

		p = cmd.Parameters.Add(Parameters.LocalDate)
		p.SourceColumn = ColumnNames.LocalDate
		p.SourceVersion = DataRowVersion.Current

		p = cmd.Parameters.Add(Parameters.HardwareId)
		p.SourceColumn = ColumnNames.HardwareId
		p.SourceVersion = DataRowVersion.Current

		p = cmd.Parameters.Add(Parameters.HardwareId2)
		p.SourceColumn = ColumnNames.HardwareId2
		p.SourceVersion = DataRowVersion.Current

		p = cmd.Parameters.Add(Parameters.OS_Version)
		p.SourceColumn = ColumnNames.OS_Version
		p.SourceVersion = DataRowVersion.Current

		p = cmd.Parameters.Add(Parameters.SQL_Version)
		p.SourceColumn = ColumnNames.SQL_Version
		p.SourceVersion = DataRowVersion.Current

		p = cmd.Parameters.Add(Parameters.BM_DB_Version)
		p.SourceColumn = ColumnNames.BM_DB_Version
		p.SourceVersion = DataRowVersion.Current

		p = cmd.Parameters.Add(Parameters.BM_exe_Version)
		p.SourceColumn = ColumnNames.BM_exe_Version
		p.SourceVersion = DataRowVersion.Current

		p = cmd.Parameters.Add(Parameters.BM_Config_Edition)
		p.SourceColumn = ColumnNames.BM_Config_Edition
		p.SourceVersion = DataRowVersion.Current

		p = cmd.Parameters.Add(Parameters.BM_Config_WebService)
		p.SourceColumn = ColumnNames.BM_Config_WebService
		p.SourceVersion = DataRowVersion.Current

		p = cmd.Parameters.Add(Parameters.BM_Config_SQL)
		p.SourceColumn = ColumnNames.BM_Config_SQL
		p.SourceVersion = DataRowVersion.Current

		p = cmd.Parameters.Add(Parameters.QBFC_Version)
		p.SourceColumn = ColumnNames.QBFC_Version
		p.SourceVersion = DataRowVersion.Current

		p = cmd.Parameters.Add(Parameters.QBSync_Version)
		p.SourceColumn = ColumnNames.QBSync_Version
		p.SourceVersion = DataRowVersion.Current

		p = cmd.Parameters.Add(Parameters.PatronId)
		p.SourceColumn = ColumnNames.PatronId
		p.SourceVersion = DataRowVersion.Current

		p = cmd.Parameters.Add(Parameters.PatronLicenseId)
		p.SourceColumn = ColumnNames.PatronLicenseId
		p.SourceVersion = DataRowVersion.Current

		p = cmd.Parameters.Add(Parameters.LicensePushVersion)
		p.SourceColumn = ColumnNames.LicensePushVersion
		p.SourceVersion = DataRowVersion.Current

		p = cmd.Parameters.Add(Parameters.UpdateProgressStatus)
		p.SourceColumn = ColumnNames.UpdateProgressStatus
		p.SourceVersion = DataRowVersion.Current


	End Sub	
	
#Region "Parameters"
	''' <summary>
	''' Factory for each column's SqlParameter, fixing its name, SQL type and size. Every property
	''' builds a new object, because ADO.NET refuses to add one SqlParameter to two parameter
	''' collections. Commands and query conditions therefore each get their own instance.
	''' </summary>
	Protected class Parameters 
		
		Public Shared ReadOnly Property PatronInfoId As SqlParameter
			Get
				' For fixed-size types such as Int, the size argument of 0 plays no part; the type
				' alone fixes the width.
				Return New SqlParameter("@PatronInfoId", SqlDbType.Int, 0)
			End Get
		End Property

		Public Shared ReadOnly Property LocalDate As SqlParameter
			Get
				' The SQL Server smalldatetime type keeps only whole minutes. A LocalDate with a
				' time such as 10:15:40 is therefore kept as 10:16.
				Return New SqlParameter("@LocalDate", SqlDbType.SmallDateTime, 0)
			End Get
		End Property

		Public Shared ReadOnly Property HardwareId As SqlParameter
			Get
				' Size 100 caps how much of a HardwareId string is sent. SqlClient cuts a longer
				' input string to the parameter size rather than failing.
				Return New SqlParameter("@HardwareId", SqlDbType.NVarChar, 100)
			End Get
		End Property

		Public Shared ReadOnly Property HardwareId2 As SqlParameter
			Get
				Return New SqlParameter("@HardwareId2", SqlDbType.NVarChar, 100)
			End Get
		End Property

		Public Shared ReadOnly Property OS_Version As SqlParameter
			Get
				' The version columns use size 25, so a 30-character value would be sent as its
				' first 25 characters.
				Return New SqlParameter("@OS_Version", SqlDbType.NVarChar, 25)
			End Get
		End Property

		Public Shared ReadOnly Property SQL_Version As SqlParameter
			Get
				Return New SqlParameter("@SQL_Version", SqlDbType.NVarChar, 25)
			End Get
		End Property

		Public Shared ReadOnly Property BM_DB_Version As SqlParameter
			Get
				Return New SqlParameter("@BM_DB_Version", SqlDbType.NVarChar, 25)
			End Get
		End Property

		Public Shared ReadOnly Property BM_exe_Version As SqlParameter
			Get
				Return New SqlParameter("@BM_exe_Version", SqlDbType.NVarChar, 25)
			End Get
		End Property

		Public Shared ReadOnly Property BM_Config_Edition As SqlParameter
			Get
				' At 15 characters, BM_Config_Edition is the narrowest text column in this table.
				Return New SqlParameter("@BM_Config_Edition", SqlDbType.NVarChar, 15)
			End Get
		End Property

		Public Shared ReadOnly Property BM_Config_WebService As SqlParameter
			Get
				Return New SqlParameter("@BM_Config_WebService", SqlDbType.NVarChar, 50)
			End Get
		End Property

		Public Shared ReadOnly Property BM_Config_SQL As SqlParameter
			Get
				Return New SqlParameter("@BM_Config_SQL", SqlDbType.NVarChar, 50)
			End Get
		End Property

		Public Shared ReadOnly Property QBFC_Version As SqlParameter
			Get
				Return New SqlParameter("@QBFC_Version", SqlDbType.NVarChar, 25)
			End Get
		End Property

		Public Shared ReadOnly Property QBSync_Version As SqlParameter
			Get
				Return New SqlParameter("@QBSync_Version", SqlDbType.NVarChar, 25)
			End Get
		End Property

		Public Shared ReadOnly Property PatronId As SqlParameter
			Get
				' PatronId and PatronLicenseId are Int like the key, so their size of 0 plays no
				' part either.
				Return New SqlParameter("@PatronId", SqlDbType.Int, 0)
			End Get
		End Property

		Public Shared ReadOnly Property PatronLicenseId As SqlParameter
			Get
				Return New SqlParameter("@PatronLicenseId", SqlDbType.Int, 0)
			End Get
		End Property

		Public Shared ReadOnly Property LicensePushVersion As SqlParameter
			Get
				Return New SqlParameter("@LicensePushVersion", SqlDbType.NVarChar, 25)
			End Get
		End Property

		Public Shared ReadOnly Property UpdateProgressStatus As SqlParameter
			Get
				' UpdateProgressStatus allows 50 characters, the same as the two BM_Config text
				' columns.
				Return New SqlParameter("@UpdateProgressStatus", SqlDbType.NVarChar, 50)
			End Get
		End Property


	End Class
#End Region	

#Region "ColumnNames"
	''' <summary>
	''' Database column names, used as keys into the row and as SourceColumn for command parameters.
	''' Each one equals the matching property name, so ToPropertyName maps every name to itself.
	''' </summary>
	Public class ColumnNames
		
		Public Const PatronInfoId As String = "PatronInfoId"
		Public Const LocalDate As String = "LocalDate"
		Public Const HardwareId As String = "HardwareId"
		Public Const HardwareId2 As String = "HardwareId2"
		Public Const OS_Version As String = "OS_Version"
		Public Const SQL_Version As String = "SQL_Version"
		Public Const BM_DB_Version As String = "BM_DB_Version"
		Public Const BM_exe_Version As String = "BM_exe_Version"
		Public Const BM_Config_Edition As String = "BM_Config_Edition"
		Public Const BM_Config_WebService As String = "BM_Config_WebService"
		Public Const BM_Config_SQL As String = "BM_Config_SQL"
		Public Const QBFC_Version As String = "QBFC_Version"
		Public Const QBSync_Version As String = "QBSync_Version"
		Public Const PatronId As String = "PatronId"
		Public Const PatronLicenseId As String = "PatronLicenseId"
		Public Const LicensePushVersion As String = "LicensePushVersion"
		Public Const UpdateProgressStatus As String = "UpdateProgressStatus"

		''' <summary>
		''' Translates a column name into the matching property name through a Hashtable built on
		''' the first call. The lookup is case-sensitive, and an unknown name gives Nothing rather
		''' than an exception. For example, "patronid" returns Nothing while "PatronId" returns
		''' "PatronId".
		''' </summary>
		Shared Public Function ToPropertyName(ByVal columnName As String) As String

			' Every caller passes through this lock before the lookup below. No caller can read ht
			' until the thread that built it has filled all seventeen entries.
			SyncLock GetType(ColumnNames)
			If ht Is Nothing Then

				ht = new Hashtable
				
				ht(PatronInfoId) = _PatronInfo.PropertyNames.PatronInfoId
				ht(LocalDate) = _PatronInfo.PropertyNames.LocalDate
				ht(HardwareId) = _PatronInfo.PropertyNames.HardwareId
				ht(HardwareId2) = _PatronInfo.PropertyNames.HardwareId2
				ht(OS_Version) = _PatronInfo.PropertyNames.OS_Version
				ht(SQL_Version) = _PatronInfo.PropertyNames.SQL_Version
				ht(BM_DB_Version) = _PatronInfo.PropertyNames.BM_DB_Version
				ht(BM_exe_Version) = _PatronInfo.PropertyNames.BM_exe_Version
				ht(BM_Config_Edition) = _PatronInfo.PropertyNames.BM_Config_Edition
				ht(BM_Config_WebService) = _PatronInfo.PropertyNames.BM_Config_WebService
				ht(BM_Config_SQL) = _PatronInfo.PropertyNames.BM_Config_SQL
				ht(QBFC_Version) = _PatronInfo.PropertyNames.QBFC_Version
				ht(QBSync_Version) = _PatronInfo.PropertyNames.QBSync_Version
				ht(PatronId) = _PatronInfo.PropertyNames.PatronId
				ht(PatronLicenseId) = _PatronInfo.PropertyNames.PatronLicenseId
				ht(LicensePushVersion) = _PatronInfo.PropertyNames.LicensePushVersion
				ht(UpdateProgressStatus) = _PatronInfo.PropertyNames.UpdateProgressStatus

			End If
			End SyncLock
			
			' Converting Nothing to String with CType gives Nothing, which is what a caller
			' receives for a name not in the table.
			Return CType(ht(columnName), String)
			
		End Function

		''' <summary>
		''' Shared by all instances and built on first use. It is never cleared, since every entry
		''' comes from a constant.
		''' </summary>
		Shared Private ht As Hashtable = Nothing		
	End Class
#End Region	

#Region "PropertyNames"
	''' <summary>
	''' Names of the typed accessors, paired with ColumnNames by the two lookup tables. The two
	''' lists must be edited together, or a lookup will return Nothing for the new name.
	''' </summary>
	Public class PropertyNames
		
		Public Const PatronInfoId As String = "PatronInfoId"
		Public Const LocalDate As String = "LocalDate"
		Public Const HardwareId As String = "HardwareId"
		Public Const HardwareId2 As String = "HardwareId2"
		Public Const OS_Version As String = "OS_Version"
		Public Const SQL_Version As String = "SQL_Version"
		Public Const BM_DB_Version As String = "BM_DB_Version"
		Public Const BM_exe_Version As String = "BM_exe_Version"
		Public Const BM_Config_Edition As String = "BM_Config_Edition"
		Public Const BM_Config_WebService As String = "BM_Config_WebService"
		Public Const BM_Config_SQL As String = "BM_Config_SQL"
		Public Const QBFC_Version As String = "QBFC_Version"
		Public Const QBSync_Version As String = "QBSync_Version"
		Public Const PatronId As String = "PatronId"
		Public Const PatronLicenseId As String = "PatronLicenseId"
		Public Const LicensePushVersion As String = "LicensePushVersion"
		Public Const UpdateProgressStatus As String = "UpdateProgressStatus"

		''' <summary>
		''' Inverse of ColumnNames.ToPropertyName, built the same way but with its own lock and
		''' table. "PatronId" returns "PatronId", while a name with different case or with the s_
		''' prefix, such as "s_PatronId", returns Nothing.
		''' </summary>
		Shared Public Function ToColumnName(ByVal propertyName As String) As String

			SyncLock GetType(PropertyNames)
			If ht Is Nothing Then

				ht = new Hashtable
				
				ht(PatronInfoId) = _PatronInfo.ColumnNames.PatronInfoId
				ht(LocalDate) = _PatronInfo.ColumnNames.LocalDate
				ht(HardwareId) = _PatronInfo.ColumnNames.HardwareId
				ht(HardwareId2) = _PatronInfo.ColumnNames.HardwareId2
				ht(OS_Version) = _PatronInfo.ColumnNames.OS_Version
				ht(SQL_Version) = _PatronInfo.ColumnNames.SQL_Version
				ht(BM_DB_Version) = _PatronInfo.ColumnNames.BM_DB_Version
				ht(BM_exe_Version) = _PatronInfo.ColumnNames.BM_exe_Version
				ht(BM_Config_Edition) = _PatronInfo.ColumnNames.BM_Config_Edition
				ht(BM_Config_WebService) = _PatronInfo.ColumnNames.BM_Config_WebService
				ht(BM_Config_SQL) = _PatronInfo.ColumnNames.BM_Config_SQL
				ht(QBFC_Version) = _PatronInfo.ColumnNames.QBFC_Version
				ht(QBSync_Version) = _PatronInfo.ColumnNames.QBSync_Version
				ht(PatronId) = _PatronInfo.ColumnNames.PatronId
				ht(PatronLicenseId) = _PatronInfo.ColumnNames.PatronLicenseId
				ht(LicensePushVersion) = _PatronInfo.ColumnNames.LicensePushVersion
				ht(UpdateProgressStatus) = _PatronInfo.ColumnNames.UpdateProgressStatus

			End If
			End SyncLock
			
			' As in ToPropertyName, an unknown name yields Nothing here.
			Return CType(ht(propertyName), String)
			
		End Function

		Shared Private ht As Hashtable = Nothing		
	End Class
#End Region	

#Region "StringPropertyNames"
	''' <summary>
	''' Names of the string-typed wrapper properties, each being the property name with an s_
	''' prefix. These are plain constants; no lookup table covers them.
	''' </summary>
	Public class StringPropertyNames
		
		Public Const PatronInfoId As String = "s_PatronInfoId"
		Public Const LocalDate As String = "s_LocalDate"
		Public Const HardwareId As String = "s_HardwareId"
		Public Const HardwareId2 As String = "s_HardwareId2"
		Public Const OS_Version As String = "s_OS_Version"
		Public Const SQL_Version As String = "s_SQL_Version"
		Public Const BM_DB_Version As String = "s_BM_DB_Version"
		Public Const BM_exe_Version As String = "s_BM_exe_Version"
		Public Const BM_Config_Edition As String = "s_BM_Config_Edition"
		Public Const BM_Config_WebService As String = "s_BM_Config_WebService"
		Public Const BM_Config_SQL As String = "s_BM_Config_SQL"
		Public Const QBFC_Version As String = "s_QBFC_Version"
		Public Const QBSync_Version As String = "s_QBSync_Version"
		Public Const PatronId As String = "s_PatronId"
		Public Const PatronLicenseId As String = "s_PatronLicenseId"
		Public Const LicensePushVersion As String = "s_LicensePushVersion"
		Public Const UpdateProgressStatus As String = "s_UpdateProgressStatus"

	End Class
#End Region		
	
#Region "Properties" 
		''' <summary>
		''' The typed accessors read and write the current row's column through base helpers keyed
		''' by ColumnNames. Because they are Overridable, a subclass override also runs when the
		''' string properties below assign through Me.
		''' </summary>
		Public Overridable Property PatronInfoId As Integer
			Get
				Return MyBase.GetInteger(ColumnNames.PatronInfoId)
			End Get
			Set(ByVal Value As Integer)
				MyBase.SetInteger(ColumnNames.PatronInfoId, Value)
			End Set
		End Property

		''' <summary>
		''' LocalDate is saved through a SmallDateTime parameter, so seconds set here may not
		''' survive a save and reload.
		''' </summary>
		Public Overridable Property LocalDate As DateTime
			Get
				Return MyBase.GetDateTime(ColumnNames.LocalDate)
			End Get
			Set(ByVal Value As DateTime)
				MyBase.SetDateTime(ColumnNames.LocalDate, Value)
			End Set
		End Property

		Public Overridable Property HardwareId As String
			Get
				Return MyBase.GetString(ColumnNames.HardwareId)
			End Get
			Set(ByVal Value As String)
				MyBase.SetString(ColumnNames.HardwareId, Value)
			End Set
		End Property

		Public Overridable Property HardwareId2 As String
			Get
				Return MyBase.GetString(ColumnNames.HardwareId2)
			End Get
			Set(ByVal Value As String)
				MyBase.SetString(ColumnNames.HardwareId2, Value)
			End Set
		End Property

		Public Overridable Property OS_Version As String
			Get
				Return MyBase.GetString(ColumnNames.OS_Version)
			End Get
			Set(ByVal Value As String)
				MyBase.SetString(ColumnNames.OS_Version, Value)
			End Set
		End Property

		Public Overridable Property SQL_Version As String
			Get
				Return MyBase.GetString(ColumnNames.SQL_Version)
			End Get
			Set(ByVal Value As String)
				MyBase.SetString(ColumnNames.SQL_Version, Value)
			End Set
		End Property

		Public Overridable Property BM_DB_Version As String
			Get
				Return MyBase.GetString(ColumnNames.BM_DB_Version)
			End Get
			Set(ByVal Value As String)
				MyBase.SetString(ColumnNames.BM_DB_Version, Value)
			End Set
		End Property

		Public Overridable Property BM_exe_Version As String
			Get
				Return MyBase.GetString(ColumnNames.BM_exe_Version)
			End Get
			Set(ByVal Value As String)
				MyBase.SetString(ColumnNames.BM_exe_Version, Value)
			End Set
		End Property

		Public Overridable Property BM_Config_Edition As String
			Get
				Return MyBase.GetString(ColumnNames.BM_Config_Edition)
			End Get
			Set(ByVal Value As String)
				MyBase.SetString(ColumnNames.BM_Config_Edition, Value)
			End Set
		End Property

		Public Overridable Property BM_Config_WebService As String
			Get
				Return MyBase.GetString(ColumnNames.BM_Config_WebService)
			End Get
			Set(ByVal Value As String)
				MyBase.SetString(ColumnNames.BM_Config_WebService, Value)
			End Set
		End Property

		Public Overridable Property BM_Config_SQL As String
			Get
				Return MyBase.GetString(ColumnNames.BM_Config_SQL)
			End Get
			Set(ByVal Value As String)
				MyBase.SetString(ColumnNames.BM_Config_SQL, Value)
			End Set
		End Property

		Public Overridable Property QBFC_Version As String
			Get
				Return MyBase.GetString(ColumnNames.QBFC_Version)
			End Get
			Set(ByVal Value As String)
				MyBase.SetString(ColumnNames.QBFC_Version, Value)
			End Set
		End Property

		Public Overridable Property QBSync_Version As String
			Get
				Return MyBase.GetString(ColumnNames.QBSync_Version)
			End Get
			Set(ByVal Value As String)
				MyBase.SetString(ColumnNames.QBSync_Version, Value)
			End Set
		End Property

		''' <summary>
		''' The integer properties expose each column as an Integer, which in VB can never be
		''' Nothing. Use s_PatronId to see or set a null.
		''' </summary>
		Public Overridable Property PatronId As Integer
			Get
				Return MyBase.GetInteger(ColumnNames.PatronId)
			End Get
			Set(ByVal Value As Integer)
				MyBase.SetInteger(ColumnNames.PatronId, Value)
			End Set
		End Property

		Public Overridable Property PatronLicenseId As Integer
			Get
				Return MyBase.GetInteger(ColumnNames.PatronLicenseId)
			End Get
			Set(ByVal Value As Integer)
				MyBase.SetInteger(ColumnNames.PatronLicenseId, Value)
			End Set
		End Property

		Public Overridable Property LicensePushVersion As String
			Get
				Return MyBase.GetString(ColumnNames.LicensePushVersion)
			End Get
			Set(ByVal Value As String)
				MyBase.SetString(ColumnNames.LicensePushVersion, Value)
			End Set
		End Property

		Public Overridable Property UpdateProgressStatus As String
			Get
				Return MyBase.GetString(ColumnNames.UpdateProgressStatus)
			End Get
			Set(ByVal Value As String)
				MyBase.SetString(ColumnNames.UpdateProgressStatus, Value)
			End Set
		End Property


#End Region  
	
#Region "String Properties" 

		''' <summary>
		''' String view of the column. A null column reads as String.Empty, and writing String.Empty
		''' or Nothing stores a null, since VB string comparison treats Nothing as equal to an empty
		''' string.
		''' </summary>
		Public Overridable Property s_PatronInfoId As String
			Get
				If Me.IsColumnNull(ColumnNames.PatronInfoId) Then
					Return String.Empty
				Else
					Return MyBase.GetIntegerAsString(ColumnNames.PatronInfoId)
				End If
			End Get
			Set(ByVal Value As String)
				' Only an exactly empty string or Nothing means null. A string of spaces goes on
				' to the conversion path.
				If String.Empty = Value Then
					Me.SetColumnNull(ColumnNames.PatronInfoId)
				Else
					' The base converts the text and returns a typed value, which is then written
					' through the Overridable PatronInfoId setter rather than stored directly, so
					' any override applies. Assigning "42", for example, passes that text to
					' SetIntegerAsString, and whatever Integer it returns is assigned to
					' PatronInfoId.
					Me.PatronInfoId = MyBase.SetIntegerAsString(ColumnNames.PatronInfoId, Value)
				End If
			End Set
		End Property

		''' <summary>
		''' Dates go through GetDateTimeAsString and SetDateTimeAsString, so the text format is
		''' whatever those base helpers use.
		''' </summary>
		Public Overridable Property s_LocalDate As String
			Get
				If Me.IsColumnNull(ColumnNames.LocalDate) Then
					Return String.Empty
				Else
					Return MyBase.GetDateTimeAsString(ColumnNames.LocalDate)
				End If
			End Get
			Set(ByVal Value As String)
				If String.Empty = Value Then
					Me.SetColumnNull(ColumnNames.LocalDate)
				Else
					Me.LocalDate = MyBase.SetDateTimeAsString(ColumnNames.LocalDate, Value)
				End If
			End Set
		End Property

		''' <summary>
		''' Writing String.Empty through s_HardwareId stores a null, whereas assigning it to
		''' HardwareId passes the empty string to SetString.
		''' </summary>
		Public Overridable Property s_HardwareId As String
			Get
				If Me.IsColumnNull(ColumnNames.HardwareId) Then
					Return String.Empty
				Else
					Return MyBase.GetStringAsString(ColumnNames.HardwareId)
				End If
			End Get
			Set(ByVal Value As String)
				If String.Empty = Value Then
					Me.SetColumnNull(ColumnNames.HardwareId)
				Else
					Me.HardwareId = MyBase.SetStringAsString(ColumnNames.HardwareId, Value)
				End If
			End Set
		End Property

		Public Overridable Property s_HardwareId2 As String
			Get
				If Me.IsColumnNull(ColumnNames.HardwareId2) Then
					Return String.Empty
				Else
					Return MyBase.GetStringAsString(ColumnNames.HardwareId2)
				End If
			End Get
			Set(ByVal Value As String)
				If String.Empty = Value Then
					Me.SetColumnNull(ColumnNames.HardwareId2)
				Else
					Me.HardwareId2 = MyBase.SetStringAsString(ColumnNames.HardwareId2, Value)
				End If
			End Set
		End Property

		Public Overridable Property s_OS_Version As String
			Get
				If Me.IsColumnNull(ColumnNames.OS_Version) Then
					Return String.Empty
				Else
					Return MyBase.GetStringAsString(ColumnNames.OS_Version)
				End If
			End Get
			Set(ByVal Value As String)
				If String.Empty = Value Then
					Me.SetColumnNull(ColumnNames.OS_Version)
				Else
					Me.OS_Version = MyBase.SetStringAsString(ColumnNames.OS_Version, Value)
				End If
			End Set
		End Property

		Public Overridable Property s_SQL_Version As String
			Get
				If Me.IsColumnNull(ColumnNames.SQL_Version) Then
					Return String.Empty
				Else
					Return MyBase.GetStringAsString(ColumnNames.SQL_Version)
				End If
			End Get
			Set(ByVal Value As String)
				If String.Empty = Value Then
					Me.SetColumnNull(ColumnNames.SQL_Version)
				Else
					Me.SQL_Version = MyBase.SetStringAsString(ColumnNames.SQL_Version, Value)
				End If
			End Set
		End Property

		Public Overridable Property s_BM_DB_Version As String
			Get
				If Me.IsColumnNull(ColumnNames.BM_DB_Version) Then
					Return String.Empty
				Else
					Return MyBase.GetStringAsString(ColumnNames.BM_DB_Version)
				End If
			End Get
			Set(ByVal Value As String)
				If String.Empty = Value Then
					Me.SetColumnNull(ColumnNames.BM_DB_Version)
				Else
					Me.BM_DB_Version = MyBase.SetStringAsString(ColumnNames.BM_DB_Version, Value)
				End If
			End Set
		End Property

		Public Overridable Property s_BM_exe_Version As String
			Get
				If Me.IsColumnNull(ColumnNames.BM_exe_Version) Then
					Return String.Empty
				Else
					Return MyBase.GetStringAsString(ColumnNames.BM_exe_Version)
				End If
			End Get
			Set(ByVal Value As String)
				If String.Empty = Value Then
					Me.SetColumnNull(ColumnNames.BM_exe_Version)
				Else
					Me.BM_exe_Version = MyBase.SetStringAsString(ColumnNames.BM_exe_Version, Value)
				End If
			End Set
		End Property

		Public Overridable Property s_BM_Config_Edition As String
			Get
				If Me.IsColumnNull(ColumnNames.BM_Config_Edition) Then
					Return String.Empty
				Else
					Return MyBase.GetStringAsString(ColumnNames.BM_Config_Edition)
				End If
			End Get
			Set(ByVal Value As String)
				If String.Empty = Value Then
					Me.SetColumnNull(ColumnNames.BM_Config_Edition)
				Else
					Me.BM_Config_Edition = MyBase.SetStringAsString(ColumnNames.BM_Config_Edition, Value)
				End If
			End Set
		End Property

		Public Overridable Property s_BM_Config_WebService As String
			Get
				If Me.IsColumnNull(ColumnNames.BM_Config_WebService) Then
					Return String.Empty
				Else
					Return MyBase.GetStringAsString(ColumnNames.BM_Config_WebService)
				End If
			End Get
			Set(ByVal Value As String)
				If String.Empty = Value Then
					Me.SetColumnNull(ColumnNames.BM_Config_WebService)
				Else
					Me.BM_Config_WebService = MyBase.SetStringAsString(ColumnNames.BM_Config_WebService, Value)
				End If
			End Set
		End Property

		Public Overridable Property s_BM_Config_SQL As String
			Get
				If Me.IsColumnNull(ColumnNames.BM_Config_SQL) Then
					Return String.Empty
				Else
					Return MyBase.GetStringAsString(ColumnNames.BM_Config_SQL)
				End If
			End Get
			Set(ByVal Value As String)
				If String.Empty = Value Then
					Me.SetColumnNull(ColumnNames.BM_Config_SQL)
				Else
					Me.BM_Config_SQL = MyBase.SetStringAsString(ColumnNames.BM_Config_SQL, Value)
				End If
			End Set
		End Property

		Public Overridable Property s_QBFC_Version As String
			Get
				If Me.IsColumnNull(ColumnNames.QBFC_Version) Then
					Return String.Empty
				Else
					Return MyBase.GetStringAsString(ColumnNames.QBFC_Version)
				End If
			End Get
			Set(ByVal Value As String)
				If String.Empty = Value Then
					Me.SetColumnNull(ColumnNames.QBFC_Version)
				Else
					Me.QBFC_Version = MyBase.SetStringAsString(ColumnNames.QBFC_Version, Value)
				End If
			End Set
		End Property

		Public Overridable Property s_QBSync_Version As String
			Get
				If Me.IsColumnNull(ColumnNames.QBSync_Version) Then
					Return String.Empty
				Else
					Return MyBase.GetStringAsString(ColumnNames.QBSync_Version)
				End If
			End Get
			Set(ByVal Value As String)
				If String.Empty = Value Then
					Me.SetColumnNull(ColumnNames.QBSync_Version)
				Else
					Me.QBSync_Version = MyBase.SetStringAsString(ColumnNames.QBSync_Version, Value)
				End If
			End Set
		End Property

		''' <summary>
		''' Like s_PatronInfoId, this goes through the integer helpers, and an empty string maps to
		''' a null PatronId.
		''' </summary>
		Public Overridable Property s_PatronId As String
			Get
				If Me.IsColumnNull(ColumnNames.PatronId) Then
					Return String.Empty
				Else
					Return MyBase.GetIntegerAsString(ColumnNames.PatronId)
				End If
			End Get
			Set(ByVal Value As String)
				If String.Empty = Value Then
					Me.SetColumnNull(ColumnNames.PatronId)
				Else
					Me.PatronId = MyBase.SetIntegerAsString(ColumnNames.PatronId, Value)
				End If
			End Set
		End Property

		Public Overridable Property s_PatronLicenseId As String
			Get
				If Me.IsColumnNull(ColumnNames.PatronLicenseId) Then
					Return String.Empty
				Else
					Return MyBase.GetIntegerAsString(ColumnNames.PatronLicenseId)
				End If
			End Get
			Set(ByVal Value As String)
				If String.Empty = Value Then
					Me.SetColumnNull(ColumnNames.PatronLicenseId)
				Else
					Me.PatronLicenseId = MyBase.SetIntegerAsString(ColumnNames.PatronLicenseId, Value)
				End If
			End Set
		End Property

		Public Overridable Property s_LicensePushVersion As String
			Get
				If Me.IsColumnNull(ColumnNames.LicensePushVersion) Then
					Return String.Empty
				Else
					Return MyBase.GetStringAsString(ColumnNames.LicensePushVersion)
				End If
			End Get
			Set(ByVal Value As String)
				If String.Empty = Value Then
					Me.SetColumnNull(ColumnNames.LicensePushVersion)
				Else
					Me.LicensePushVersion = MyBase.SetStringAsString(ColumnNames.LicensePushVersion, Value)
				End If
			End Set
		End Property

		''' <summary>
		''' Follows the same text pattern as s_HardwareId, so an empty status is stored as a null.
		''' </summary>
		Public Overridable Property s_UpdateProgressStatus As String
			Get
				If Me.IsColumnNull(ColumnNames.UpdateProgressStatus) Then
					Return String.Empty
				Else
					Return MyBase.GetStringAsString(ColumnNames.UpdateProgressStatus)
				End If
			End Get
			Set(ByVal Value As String)
				If String.Empty = Value Then
					Me.SetColumnNull(ColumnNames.UpdateProgressStatus)
				Else
					Me.UpdateProgressStatus = MyBase.SetStringAsString(ColumnNames.UpdateProgressStatus, Value)
				End If
			End Set
		End Property


#End Region  

#Region "Where Clause"
		''' <summary>
		''' Created on the first read with this entity and kept until FlushData, so conditions
		''' cached by its properties persist across reads of Where.
		''' </summary>
		Public ReadOnly Property [Where]() As [WhereClause]
            Get
                If Me._whereClause Is Nothing Then
                    Me._whereClause = New [WhereClause](Me)
                End If
                Return Me._whereClause
            End Get
        End Property
   ''' <summary>
   ''' Uses the same create-on-first-read pattern for aggregate parameters, held in a separate field
   ''' from the where clause.
   ''' </summary>
   Public ReadOnly Property [Aggregate]() As [AggregateClause]
            Get
                If Me._aggregateClause Is Nothing Then
                    Me._aggregateClause = New [AggregateClause](Me)
                End If
                Return Me._aggregateClause
            End Get
        End Property
        ''' <summary>
        ''' Adds no behaviour of its own; the base does all the work.
        ''' </summary>
        Public Overrides Sub AddNew()
            MyBase.AddNew()
        End Sub
        ''' <summary>
        ''' Drops both clause objects before the base flush. The next read of Where or Aggregate
        ''' then builds new clauses with empty caches, instead of handing back parameters cached
        ''' before the flush.
        ''' </summary>
        Public Overrides Sub FlushData()
            Me._whereClause = Nothing
            Me._aggregateClause = Nothing
            MyBase.FlushData()
        End Sub
		#Region "Where Clause"
    ''' <summary>
    ''' Backing field for Where; it is Nothing until the first read and again after FlushData.
    ''' </summary>
    Private _whereClause As [WhereClause] = Nothing
#End Region

#Region "Aggregate Clause"
    ''' <summary>
    ''' Backing field for Aggregate, following the same lifetime as _whereClause.
    ''' </summary>
    Private _aggregateClause As [AggregateClause] = Nothing
#End Region

	''' <summary>
	''' Loads rows through the LoadAll procedure and returns whatever LoadFromSql reports. The
	''' parameter list is Nothing because no parameters are added for this call.
	''' </summary>
	Public Function LoadAll() As Boolean

		Dim parameters As ListDictionary = Nothing
		
    	Return MyBase.LoadFromSql("[" +  Me.SchemaStoredProcedure + "proc_PatronInfoLoadAll]", parameters, CommandType.StoredProcedure)

    End Function

	Public Overridable Function LoadByPrimaryKey(ByVal PatronInfoId As Integer) As Boolean

		Dim parameters As ListDictionary = New ListDictionary()
		' The ListDictionary key is a new SqlParameter from the Parameters factory, and its value
		' is the id to send. For example, LoadByPrimaryKey(7) sends @PatronInfoId with the value
		' 7.
		parameters.Add(_PatronInfo.Parameters.PatronInfoId, PatronInfoId)

		' Uses the same bracketed, schema-prefixed procedure naming as the commands and returns
		' LoadFromSql's result unchanged.
		Return MyBase.LoadFromSql("[" + Me.SchemaStoredProcedure + "proc_PatronInfoLoadByPrimaryKey]", parameters, CommandType.StoredProcedure)

	End Function

	#End Region	
	
End Class
End Namespace
