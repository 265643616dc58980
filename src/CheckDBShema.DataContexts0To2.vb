Imports Entity.DBShema
Imports System.Activities.Statements
Imports Ixtelix.Data.Info
Imports Ixtelix.Data.Core
Imports DBMigration.SqlScriptGenerator
Imports System.Activities
Imports Microsoft.Data.ConnectionUI

Partial Public Class CheckDBShema
Inherits System.Activities.Activity

    Partial Private Class CheckDBShema_TypedDataContext0
        Inherits System.Activities.XamlIntegration.CompiledDataContext
        
        ''' <summary>
        ''' Offset added to every slot index used at this level. It holds zero until
        ''' SetLocationsOffset stores a value, so slot reads through this field start at index 0
        ''' until then.
        ''' </summary>
        Private locationsOffset As Integer
        
        ''' <summary>
        ''' Shared by all instances of this class. Validate sets it, and the value is the number of
        ''' trailing locations this level expects. It is zero here because this level declares no
        ''' variables of its own.
        ''' </summary>
        Private Shared expectedLocationsCount As Integer
        
        ''' <summary>
        ''' Passes all five arguments unchanged to CompiledDataContext.GetCompiledDataContextCache
        ''' and returns the array it gives back. Each level of the chain exposes the same helper.
        ''' </summary>
        Friend Shared Function GetCompiledDataContextCacheHelper(ByVal dataContextActivities As Object, ByVal activityContext As System.Activities.ActivityContext, ByVal compiledRoot As System.Activities.Activity, ByVal forImplementation As Boolean, ByVal compiledDataContextCount As Integer) As System.Activities.XamlIntegration.CompiledDataContext()
            Return System.Activities.XamlIntegration.CompiledDataContext.GetCompiledDataContextCache(dataContextActivities, activityContext, compiledRoot, forImplementation, compiledDataContextCount)
        End Function
        
        ''' <summary>
        ''' Only records the offset. This level reads no variables itself, so the stored value
        ''' matters only to code that reads this class's own locationsOffset field.
        ''' </summary>
        Public Overridable Sub SetLocationsOffset(ByVal locationsOffsetValue As Integer)
            Me.locationsOffset = locationsOffsetValue
        End Sub
        
        ''' <summary>
        ''' Check for the bottom of the chain. A derived Validate calls it with
        ''' validateLocationCount set to False and the offset it has already worked out.
        ''' </summary>
        Public Shared Function Validate(ByVal locationReferences As Global.System.Collections.Generic.IList(Of Global.System.Activities.LocationReference), ByVal validateLocationCount As Boolean, ByVal offset As Integer) As Boolean
            If (validateLocationCount AndAlso (locationReferences.Count < 0)) Then
                Return false
            End If
            ' No variables live at this level, so the expected count is zero. A constructor that
            ' computes its offset from it gets the whole location count back.
            CheckDBShema_TypedDataContext0.expectedLocationsCount = 0
            Return true
        End Function
    End Class
    
    ''' <summary>
    ''' Root of the read-only chain. It declares no variables. Its constructors let the base build
    ''' the location list and optionally derive the offset as the location count minus the expected
    ''' count that Validate recorded.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Activities", "4.0.0.0"),  _
     System.ComponentModel.BrowsableAttribute(false),  _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Never)>  _
    Private Class CheckDBShema_TypedDataContext0_ForReadOnly
        Inherits System.Activities.XamlIntegration.CompiledDataContext
        
        ''' <summary>
        ''' Slot offset for this read-only level. The derived read-only classes push their own
        ''' offset down into it through SetLocationsOffset.
        ''' </summary>
        Private locationsOffset As Integer
        
        ''' <summary>
        ''' Expected trailing-location count, written only by this class's Validate and read by the
        ''' constructors to derive the offset.
        ''' </summary>
        Private Shared expectedLocationsCount As Integer
        
        ''' <summary>
        ''' Builds the context over location references with an activity context. Example: with 5
        ''' references and an expected count of 0, the offset becomes 5. Derived classes pass False
        ''' so the offset is set once, by the most derived constructor.
        ''' </summary>
        Public Sub New(ByVal locations As Global.System.Collections.Generic.IList(Of Global.System.Activities.LocationReference), ByVal activityContext As System.Activities.ActivityContext, ByVal computelocationsOffset As Boolean)
            MyBase.New(locations, activityContext)
            If computelocationsOffset Then
                Me.SetLocationsOffset((locations.Count - CheckDBShema_TypedDataContext0_ForReadOnly.expectedLocationsCount))
            End If
        End Sub
        
        ''' <summary>
        ''' Same offset rule as the other constructor, but over already-resolved Location objects
        ''' instead of references.
        ''' </summary>
        Public Sub New(ByVal locations As Global.System.Collections.Generic.IList(Of Global.System.Activities.Location), ByVal computelocationsOffset As Boolean)
            MyBase.New(locations)
            If computelocationsOffset Then
                Me.SetLocationsOffset((locations.Count - CheckDBShema_TypedDataContext0_ForReadOnly.expectedLocationsCount))
            End If
        End Sub
        
        ''' <summary>
        ''' Builds over references only and never computes an offset, so slot indices stay relative
        ''' to 0 unless SetLocationsOffset is called later.
        ''' </summary>
        Public Sub New(ByVal locationReferences As Global.System.Collections.Generic.IList(Of Global.System.Activities.LocationReference))
            MyBase.New(locationReferences)
        End Sub
        
        ''' <summary>
        ''' Forwards to CompiledDataContext.GetDataContextActivities for the given root. Of the
        ''' classes here, only this one exposes that helper.
        ''' </summary>
        Friend Shared Function GetDataContextActivitiesHelper(ByVal compiledRoot As System.Activities.Activity, ByVal forImplementation As Boolean) As Object
            Return System.Activities.XamlIntegration.CompiledDataContext.GetDataContextActivities(compiledRoot, forImplementation)
        End Function
        
        ''' <summary>
        ''' Same pass-through to GetCompiledDataContextCache as the other levels. The arguments are
        ''' forwarded without change.
        ''' </summary>
        Friend Shared Function GetCompiledDataContextCacheHelper(ByVal dataContextActivities As Object, ByVal activityContext As System.Activities.ActivityContext, ByVal compiledRoot As System.Activities.Activity, ByVal forImplementation As Boolean, ByVal compiledDataContextCount As Integer) As System.Activities.XamlIntegration.CompiledDataContext()
            Return System.Activities.XamlIntegration.CompiledDataContext.GetCompiledDataContextCache(dataContextActivities, activityContext, compiledRoot, forImplementation, compiledDataContextCount)
        End Function
        
        ''' <summary>
        ''' Stores the offset for this read-only level. Derived read-only classes call this through
        ''' MyBase after storing their own copy.
        ''' </summary>
        Public Overridable Sub SetLocationsOffset(ByVal locationsOffsetValue As Integer)
            Me.locationsOffset = locationsOffsetValue
        End Sub
        
        ''' <summary>
        ''' Read-only counterpart of the level-0 check. It records an expected count of zero and
        ''' returns True unless the count guard on the first line rejects the list.
        ''' </summary>
        Public Shared Function Validate(ByVal locationReferences As Global.System.Collections.Generic.IList(Of Global.System.Activities.LocationReference), ByVal validateLocationCount As Boolean, ByVal offset As Integer) As Boolean
            If (validateLocationCount AndAlso (locationReferences.Count < 0)) Then
                Return false
            End If
            CheckDBShema_TypedDataContext0_ForReadOnly.expectedLocationsCount = 0
            Return true
        End Function
    End Class
    
    ''' <summary>
    ''' Maps nine workflow variables to fixed slots 0 to 8 past the offset. Reference-typed values
    ''' (NewVersion, UniqueKeyStatus, OldVersion, Params, PrimaryKeyStatus) are read and written
    ''' directly through properties. Boolean and Integer values are copied into fields and synced by
    ''' GetValueTypeValues and SetValueTypeValues.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Activities", "4.0.0.0"),  _
     System.ComponentModel.BrowsableAttribute(false),  _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Never)>  _
    Private Class CheckDBShema_TypedDataContext1
        Inherits DBMigration.CheckDBShema.CheckDBShema_TypedDataContext0
        
        ''' <summary>
        ''' This level's own copy of the slot offset. SetLocationsOffset keeps it equal to the
        ''' copies held by the base classes.
        ''' </summary>
        Private locationsOffset As Integer
        
        ''' <summary>
        ''' Set to 9 by Validate. The constructors subtract it from the location count to find where
        ''' this level's slots begin.
        ''' </summary>
        Private Shared expectedLocationsCount As Integer
        
        ''' <summary>
        ''' Slot 0 past the offset. Reads and writes go straight to the location. The CType cast
        ''' throws if the stored value is neither a DBVersion nor Nothing.
        ''' </summary>
        Protected Overloads Property NewVersion() As Entity.DBShema.DBVersion
            Get
                Return CType(Me.GetVariableValue(0+locationsOffset),Entity.DBShema.DBVersion)
            End Get
            Set
                Me.SetVariableValue(0+locationsOffset, value)
            End Set
        End Property
        
        ''' <summary>
        ''' Slot 2 past the offset, holding a DiffInfo. Like NewVersion, it is not cached, so every
        ''' read sees the current location value.
        ''' </summary>
        Protected Overloads Property UniqueKeyStatus() As DBMigration.SqlScriptGenerator.DiffInfo
            Get
                Return CType(Me.GetVariableValue(2+locationsOffset),DBMigration.SqlScriptGenerator.DiffInfo)
            End Get
            Set
                Me.SetVariableValue(2+locationsOffset, value)
            End Set
        End Property
        
        ''' <summary>
        ''' Slot 4 past the offset, a second DBVersion beside NewVersion in slot 0.
        ''' </summary>
        Protected Overloads Property OldVersion() As Entity.DBShema.DBVersion
            Get
                Return CType(Me.GetVariableValue(4+locationsOffset),Entity.DBShema.DBVersion)
            End Get
            Set
                Me.SetVariableValue(4+locationsOffset, value)
            End Set
        End Property
        
        ''' <summary>
        ''' Slot 5 past the offset. Validate requires the location type to be exactly
        ''' DBMigration.Parameters.
        ''' </summary>
        Protected Overloads Property Params() As Parameters
            Get
                Return CType(Me.GetVariableValue(5+locationsOffset),Parameters)
            End Get
            Set
                Me.SetVariableValue(5+locationsOffset, value)
            End Set
        End Property
        
        ''' <summary>
        ''' Slot 8 past the offset, the last of this level's nine slots.
        ''' </summary>
        Protected Overloads Property PrimaryKeyStatus() As DBMigration.SqlScriptGenerator.DiffInfo
            Get
                Return CType(Me.GetVariableValue(8+locationsOffset),DBMigration.SqlScriptGenerator.DiffInfo)
            End Get
            Set
                Me.SetVariableValue(8+locationsOffset, value)
            End Set
        End Property
        
        ''' <summary>
        ''' Calls the base with False so the base does not derive an offset from its own expected
        ''' count. This class then derives it once. Example: 12 references minus 9 expected gives
        ''' offset 3, so NewVersion is read from index 3.
        ''' </summary>
        Public Sub New(ByVal locations As Global.System.Collections.Generic.IList(Of Global.System.Activities.LocationReference), ByVal activityContext As System.Activities.ActivityContext, ByVal computelocationsOffset As Boolean)
            MyBase.New(locations, activityContext, false)
            If computelocationsOffset Then
                Me.SetLocationsOffset((locations.Count - CheckDBShema_TypedDataContext1.expectedLocationsCount))
            End If
        End Sub
        
        ''' <summary>
        ''' Same rule over Location objects: offset = count − 9 when requested, then passed down the
        ''' chain.
        ''' </summary>
        Public Sub New(ByVal locations As Global.System.Collections.Generic.IList(Of Global.System.Activities.Location), ByVal computelocationsOffset As Boolean)
            MyBase.New(locations, false)
            If computelocationsOffset Then
                Me.SetLocationsOffset((locations.Count - CheckDBShema_TypedDataContext1.expectedLocationsCount))
            End If
        End Sub
        
        ''' <summary>
        ''' No offset is computed, so slots are read at indices 0 to 8 unless SetLocationsOffset is
        ''' called afterwards.
        ''' </summary>
        Public Sub New(ByVal locationReferences As Global.System.Collections.Generic.IList(Of Global.System.Activities.LocationReference))
            MyBase.New(locationReferences)
        End Sub
        
        ''' <summary>
        ''' Identical pass-through to GetCompiledDataContextCache, given at this level as well.
        ''' </summary>
        Friend Shared Function GetCompiledDataContextCacheHelper(ByVal dataContextActivities As Object, ByVal activityContext As System.Activities.ActivityContext, ByVal compiledRoot As System.Activities.Activity, ByVal forImplementation As Boolean, ByVal compiledDataContextCount As Integer) As System.Activities.XamlIntegration.CompiledDataContext()
            Return System.Activities.XamlIntegration.CompiledDataContext.GetCompiledDataContextCache(dataContextActivities, activityContext, compiledRoot, forImplementation, compiledDataContextCount)
        End Function
        
        ''' <summary>
        ''' Stores the offset here, then pushes it into the base so every level of the chain indexes
        ''' locations from the same starting point.
        ''' </summary>
        Public Overridable Overloads Sub SetLocationsOffset(ByVal locationsOffsetValue As Integer)
            Me.locationsOffset = locationsOffsetValue
            MyBase.SetLocationsOffset(Me.locationsOffset)
        End Sub
        
        ''' <summary>
        ''' Cached copy of slot 1. It is only as current as the last GetValueTypeValues call, and
        ''' changes reach the location only through SetValueTypeValues.
        ''' </summary>
        Protected TableStructureChanged As Boolean
        
        ''' <summary>
        ''' Cached copy of the Integer in slot 3, kept in sync in the same way as
        ''' TableStructureChanged.
        ''' </summary>
        Protected CountNoChanges As Integer
        
        ''' <summary>
        ''' Cached copy of the Integer in slot 6.
        ''' </summary>
        Protected CountMissing As Integer
        
        ''' <summary>
        ''' Cached copy of the Integer in slot 7.
        ''' </summary>
        Protected CountChanges As Integer
        
        ''' <summary>
        ''' Pulls slots 1, 3, 6 and 7 into the cached fields and then lets the base refresh its own.
        ''' The CType casts fail if a location holds a value of another type.
        ''' </summary>
        Protected Overrides Sub GetValueTypeValues()
            Me.TableStructureChanged = CType(Me.GetVariableValue(1+locationsOffset),Boolean)
            Me.CountNoChanges = CType(Me.GetVariableValue(3+locationsOffset),Integer)
            Me.CountMissing = CType(Me.GetVariableValue(6+locationsOffset),Integer)
            Me.CountChanges = CType(Me.GetVariableValue(7+locationsOffset),Integer)
            MyBase.GetValueTypeValues
        End Sub
        
        ''' <summary>
        ''' Writes the four cached fields back to slots 1, 3, 6 and 7, then defers to the base.
        ''' Without an earlier GetValueTypeValues, it writes whatever the fields hold, such as False
        ''' and 0 on a fresh instance.
        ''' </summary>
        Protected Overrides Sub SetValueTypeValues()
            Me.SetVariableValue(1+locationsOffset, Me.TableStructureChanged)
            Me.SetVariableValue(3+locationsOffset, Me.CountNoChanges)
            Me.SetVariableValue(6+locationsOffset, Me.CountMissing)
            Me.SetVariableValue(7+locationsOffset, Me.CountChanges)
            MyBase.SetValueTypeValues
        End Sub
        
        ''' <summary>
        ''' Checks that the nine trailing references have the expected names and exact types, then
        ''' checks the lower level with the same offset. Any mismatch returns False at once.
        ''' </summary>
        Public Shared Function Validate(ByVal locationReferences As Global.System.Collections.Generic.IList(Of Global.System.Activities.LocationReference), ByVal validateLocationCount As Boolean, ByVal offset As Integer) As Boolean
            ' Rejecting lists shorter than 9 first means the indexed checks below cannot run past
            ' the end of the list.
            If (validateLocationCount AndAlso (locationReferences.Count < 9)) Then
                Return false
            End If
            If validateLocationCount Then
                ' The nine variables are taken as the last nine references. Example: 12 references
                ' give offset 3, so slot 0 is index 3 and slot 8 is index 11.
                offset = (locationReferences.Count - 9)
            End If
            ' Recorded before the name checks, so it is set even when Validate then returns False.
            ' Constructors rely on it to derive their offset.
            CheckDBShema_TypedDataContext1.expectedLocationsCount = 9
            ' The name must match exactly and the type must be identical. A subclass of DBVersion
            ' in this slot fails the IsNot comparison.
            If ((locationReferences(offset+0).Name <> "NewVersion")  _
                        OrElse (locationReferences(offset+0).Type IsNot GetType(Global.Entity.DBShema.DBVersion))) Then
                Return false
            End If
            If ((locationReferences(offset+2).Name <> "UniqueKeyStatus")  _
                        OrElse (locationReferences(offset+2).Type IsNot GetType(Global.DBMigration.SqlScriptGenerator.DiffInfo))) Then
                Return false
            End If
            If ((locationReferences(offset+4).Name <> "OldVersion")  _
                        OrElse (locationReferences(offset+4).Type IsNot GetType(Global.Entity.DBShema.DBVersion))) Then
                Return false
            End If
            If ((locationReferences(offset+5).Name <> "Params")  _
                        OrElse (locationReferences(offset+5).Type IsNot GetType(Global.DBMigration.Parameters))) Then
                Return false
            End If
            If ((locationReferences(offset+8).Name <> "PrimaryKeyStatus")  _
                        OrElse (locationReferences(offset+8).Type IsNot GetType(Global.DBMigration.SqlScriptGenerator.DiffInfo))) Then
                Return false
            End If
            ' The value-typed slots are checked after the reference-typed ones. All nine must
            ' match before the lower level is consulted.
            If ((locationReferences(offset+1).Name <> "TableStructureChanged")  _
                        OrElse (locationReferences(offset+1).Type IsNot GetType(Boolean))) Then
                Return false
            End If
            If ((locationReferences(offset+3).Name <> "CountNoChanges")  _
                        OrElse (locationReferences(offset+3).Type IsNot GetType(Integer))) Then
                Return false
            End If
            If ((locationReferences(offset+6).Name <> "CountMissing")  _
                        OrElse (locationReferences(offset+6).Type IsNot GetType(Integer))) Then
                Return false
            End If
            If ((locationReferences(offset+7).Name <> "CountChanges")  _
                        OrElse (locationReferences(offset+7).Type IsNot GetType(Integer))) Then
                Return false
            End If
            ' Passes False with the offset already found. Recomputing it below would change
            ' nothing here, but the derived class further up depends on the offset being kept
            ' rather than recomputed.
            Return CheckDBShema_TypedDataContext0.Validate(locationReferences, false, offset)
        End Function
    End Class
    
    ''' <summary>
    ''' Read-only twin of the nine-variable level. It has the same slot layout and Validate rules,
    ''' but its properties have no setters and it never writes cached values back.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Activities", "4.0.0.0"),  _
     System.ComponentModel.BrowsableAttribute(false),  _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Never)>  _
    Private Class CheckDBShema_TypedDataContext1_ForReadOnly
        Inherits DBMigration.CheckDBShema.CheckDBShema_TypedDataContext0_ForReadOnly
        
        ''' <summary>
        ''' Offset for this read-only level, propagated down through SetLocationsOffset.
        ''' </summary>
        Private locationsOffset As Integer
        
        ''' <summary>
        ''' Set to 9 by Validate and used by the constructors as the number of trailing locations.
        ''' </summary>
        Private Shared expectedLocationsCount As Integer
        
        ''' <summary>
        ''' Slot 0 past the offset, as in the writable class. There is no setter, so expressions
        ''' built on this chain can only read it.
        ''' </summary>
        Protected Overloads ReadOnly Property NewVersion() As Entity.DBShema.DBVersion
            Get
                Return CType(Me.GetVariableValue(0+locationsOffset),Entity.DBShema.DBVersion)
            End Get
        End Property
        
        ''' <summary>
        ''' Slot 2 past the offset, read-only.
        ''' </summary>
        Protected Overloads ReadOnly Property UniqueKeyStatus() As DBMigration.SqlScriptGenerator.DiffInfo
            Get
                Return CType(Me.GetVariableValue(2+locationsOffset),DBMigration.SqlScriptGenerator.DiffInfo)
            End Get
        End Property
        
        ''' <summary>
        ''' Slot 4 past the offset, read-only. The expression for Expr5 further down reaches this
        ''' getter by reflection.
        ''' </summary>
        Protected Overloads ReadOnly Property OldVersion() As Entity.DBShema.DBVersion
            Get
                Return CType(Me.GetVariableValue(4+locationsOffset),Entity.DBShema.DBVersion)
            End Get
        End Property
        
        ''' <summary>
        ''' Slot 5 past the offset, read-only.
        ''' </summary>
        Protected Overloads ReadOnly Property Params() As Parameters
            Get
                Return CType(Me.GetVariableValue(5+locationsOffset),Parameters)
            End Get
        End Property
        
        ''' <summary>
        ''' Slot 8 past the offset, read-only.
        ''' </summary>
        Protected Overloads ReadOnly Property PrimaryKeyStatus() As DBMigration.SqlScriptGenerator.DiffInfo
            Get
                Return CType(Me.GetVariableValue(8+locationsOffset),DBMigration.SqlScriptGenerator.DiffInfo)
            End Get
        End Property
        
        ''' <summary>
        ''' The base is called with False. The offset is derived here as count − 9 and pushed down
        ''' so all read-only levels agree.
        ''' </summary>
        Public Sub New(ByVal locations As Global.System.Collections.Generic.IList(Of Global.System.Activities.LocationReference), ByVal activityContext As System.Activities.ActivityContext, ByVal computelocationsOffset As Boolean)
            MyBase.New(locations, activityContext, false)
            If computelocationsOffset Then
                Me.SetLocationsOffset((locations.Count - CheckDBShema_TypedDataContext1_ForReadOnly.expectedLocationsCount))
            End If
        End Sub
        
        ''' <summary>
        ''' Same offset rule over resolved Location objects.
        ''' </summary>
        Public Sub New(ByVal locations As Global.System.Collections.Generic.IList(Of Global.System.Activities.Location), ByVal computelocationsOffset As Boolean)
            MyBase.New(locations, false)
            If computelocationsOffset Then
                Me.SetLocationsOffset((locations.Count - CheckDBShema_TypedDataContext1_ForReadOnly.expectedLocationsCount))
            End If
        End Sub
        
        ''' <summary>
        ''' Leaves the offset at zero because no count is taken.
        ''' </summary>
        Public Sub New(ByVal locationReferences As Global.System.Collections.Generic.IList(Of Global.System.Activities.LocationReference))
            MyBase.New(locationReferences)
        End Sub
        
        ''' <summary>
        ''' Pass-through to GetCompiledDataContextCache, unchanged from the other levels.
        ''' </summary>
        Friend Shared Function GetCompiledDataContextCacheHelper(ByVal dataContextActivities As Object, ByVal activityContext As System.Activities.ActivityContext, ByVal compiledRoot As System.Activities.Activity, ByVal forImplementation As Boolean, ByVal compiledDataContextCount As Integer) As System.Activities.XamlIntegration.CompiledDataContext()
            Return System.Activities.XamlIntegration.CompiledDataContext.GetCompiledDataContextCache(dataContextActivities, activityContext, compiledRoot, forImplementation, compiledDataContextCount)
        End Function
        
        ''' <summary>
        ''' Stores the offset, then hands it to the read-only base so its copy matches.
        ''' </summary>
        Public Overridable Overloads Sub SetLocationsOffset(ByVal locationsOffsetValue As Integer)
            Me.locationsOffset = locationsOffsetValue
            MyBase.SetLocationsOffset(Me.locationsOffset)
        End Sub
        
        ''' <summary>
        ''' Cached copy of slot 1. Here it is only ever filled, never written back.
        ''' </summary>
        Protected TableStructureChanged As Boolean
        
        ''' <summary>
        ''' Cached copy of slot 3.
        ''' </summary>
        Protected CountNoChanges As Integer
        
        ''' <summary>
        ''' Cached copy of slot 6.
        ''' </summary>
        Protected CountMissing As Integer
        
        ''' <summary>
        ''' Cached copy of slot 7.
        ''' </summary>
        Protected CountChanges As Integer
        
        ''' <summary>
        ''' Refreshes the four cached fields from their slots, then the base's. This class has no
        ''' matching SetValueTypeValues override, so changes to these fields never reach the
        ''' locations.
        ''' </summary>
        Protected Overrides Sub GetValueTypeValues()
            Me.TableStructureChanged = CType(Me.GetVariableValue(1+locationsOffset),Boolean)
            Me.CountNoChanges = CType(Me.GetVariableValue(3+locationsOffset),Integer)
            Me.CountMissing = CType(Me.GetVariableValue(6+locationsOffset),Integer)
            Me.CountChanges = CType(Me.GetVariableValue(7+locationsOffset),Integer)
            MyBase.GetValueTypeValues
        End Sub
        
        ''' <summary>
        ''' Same nine-slot check as the writable class, but it finishes by calling the read-only
        ''' base's Validate.
        ''' </summary>
        Public Shared Function Validate(ByVal locationReferences As Global.System.Collections.Generic.IList(Of Global.System.Activities.LocationReference), ByVal validateLocationCount As Boolean, ByVal offset As Integer) As Boolean
            If (validateLocationCount AndAlso (locationReferences.Count < 9)) Then
                Return false
            End If
            If validateLocationCount Then
                offset = (locationReferences.Count - 9)
            End If
            ' Recorded before the checks, so the constructors see 9 even if validation then fails.
            CheckDBShema_TypedDataContext1_ForReadOnly.expectedLocationsCount = 9
            If ((locationReferences(offset+0).Name <> "NewVersion")  _
                        OrElse (locationReferences(offset+0).Type IsNot GetType(Global.Entity.DBShema.DBVersion))) Then
                Return false
            End If
            If ((locationReferences(offset+2).Name <> "UniqueKeyStatus")  _
                        OrElse (locationReferences(offset+2).Type IsNot GetType(Global.DBMigration.SqlScriptGenerator.DiffInfo))) Then
                Return false
            End If
            If ((locationReferences(offset+4).Name <> "OldVersion")  _
                        OrElse (locationReferences(offset+4).Type IsNot GetType(Global.Entity.DBShema.DBVersion))) Then
                Return false
            End If
            If ((locationReferences(offset+5).Name <> "Params")  _
                        OrElse (locationReferences(offset+5).Type IsNot GetType(Global.DBMigration.Parameters))) Then
                Return false
            End If
            If ((locationReferences(offset+8).Name <> "PrimaryKeyStatus")  _
                        OrElse (locationReferences(offset+8).Type IsNot GetType(Global.DBMigration.SqlScriptGenerator.DiffInfo))) Then
                Return false
            End If
            If ((locationReferences(offset+1).Name <> "TableStructureChanged")  _
                        OrElse (locationReferences(offset+1).Type IsNot GetType(Boolean))) Then
                Return false
            End If
            If ((locationReferences(offset+3).Name <> "CountNoChanges")  _
                        OrElse (locationReferences(offset+3).Type IsNot GetType(Integer))) Then
                Return false
            End If
            If ((locationReferences(offset+6).Name <> "CountMissing")  _
                        OrElse (locationReferences(offset+6).Type IsNot GetType(Integer))) Then
                Return false
            End If
            If ((locationReferences(offset+7).Name <> "CountChanges")  _
                        OrElse (locationReferences(offset+7).Type IsNot GetType(Integer))) Then
                Return false
            End If
            ' Hands the offset already found to the read-only base with False, so that level does
            ' not recompute it.
            Return CheckDBShema_TypedDataContext0_ForReadOnly.Validate(locationReferences, false, offset)
        End Function
    End Class
    
    ''' <summary>
    ''' Adds newVer at slot 9 and oldVer at slot 10 on top of the nine slots below. It exposes
    ''' get/set pairs and expression trees for reading and assigning them. Its Validate covers 11
    ''' trailing references in all.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Activities", "4.0.0.0"),  _
     System.ComponentModel.BrowsableAttribute(false),  _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Never)>  _
    Private Class CheckDBShema_TypedDataContext2
        Inherits DBMigration.CheckDBShema.CheckDBShema_TypedDataContext1
        
        ''' <summary>
        ''' Offset for this level. It is pushed down so that slots 0 to 10 all share one starting
        ''' point.
        ''' </summary>
        Private locationsOffset As Integer
        
        ''' <summary>
        ''' Set to 11 by Validate. Constructors subtract it from the location count.
        ''' </summary>
        Private Shared expectedLocationsCount As Integer
        
        ''' <summary>
        ''' Slot 9 past the offset. It is not cached because DBVersion is read straight from the
        ''' location.
        ''' </summary>
        Protected Property newVer() As Entity.DBShema.DBVersion
            Get
                Return CType(Me.GetVariableValue(9+locationsOffset),Entity.DBShema.DBVersion)
            End Get
            Set
                Me.SetVariableValue(9+locationsOffset, value)
            End Set
        End Property
        
        ''' <summary>
        ''' Slot 10 past the offset, the highest slot in the chain.
        ''' </summary>
        Protected Property oldVer() As Entity.DBShema.DBVersion
            Get
                Return CType(Me.GetVariableValue(10+locationsOffset),Entity.DBShema.DBVersion)
            End Get
            Set
                Me.SetVariableValue(10+locationsOffset, value)
            End Set
        End Property
        
        ''' <summary>
        ''' Example: 11 references minus 11 expected gives offset 0, so newVer is index 9. With 13
        ''' references the offset is 2 and newVer is index 11.
        ''' </summary>
        Public Sub New(ByVal locations As Global.System.Collections.Generic.IList(Of Global.System.Activities.LocationReference), ByVal activityContext As System.Activities.ActivityContext, ByVal computelocationsOffset As Boolean)
            MyBase.New(locations, activityContext, false)
            If computelocationsOffset Then
                Me.SetLocationsOffset((locations.Count - CheckDBShema_TypedDataContext2.expectedLocationsCount))
            End If
        End Sub
        
        ''' <summary>
        ''' Same offset rule over resolved Location objects.
        ''' </summary>
        Public Sub New(ByVal locations As Global.System.Collections.Generic.IList(Of Global.System.Activities.Location), ByVal computelocationsOffset As Boolean)
            MyBase.New(locations, false)
            If computelocationsOffset Then
                Me.SetLocationsOffset((locations.Count - CheckDBShema_TypedDataContext2.expectedLocationsCount))
            End If
        End Sub
        
        ''' <summary>
        ''' No offset is computed, so slots 0 to 10 map directly to indices 0 to 10.
        ''' </summary>
        Public Sub New(ByVal locationReferences As Global.System.Collections.Generic.IList(Of Global.System.Activities.LocationReference))
            MyBase.New(locationReferences)
        End Sub
        
        ''' <summary>
        ''' Pass-through to GetCompiledDataContextCache, as on every level.
        ''' </summary>
        Friend Shared Function GetCompiledDataContextCacheHelper(ByVal dataContextActivities As Object, ByVal activityContext As System.Activities.ActivityContext, ByVal compiledRoot As System.Activities.Activity, ByVal forImplementation As Boolean, ByVal compiledDataContextCount As Integer) As System.Activities.XamlIntegration.CompiledDataContext()
            Return System.Activities.XamlIntegration.CompiledDataContext.GetCompiledDataContextCache(dataContextActivities, activityContext, compiledRoot, forImplementation, compiledDataContextCount)
        End Function
        
        ''' <summary>
        ''' Stores the offset and passes it down, so the nine lower slots and the two here use the
        ''' same base index.
        ''' </summary>
        Public Overridable Overloads Sub SetLocationsOffset(ByVal locationsOffsetValue As Integer)
            Me.locationsOffset = locationsOffsetValue
            MyBase.SetLocationsOffset(Me.locationsOffset)
        End Sub
        
        ''' <summary>
        ''' Wraps a lambda that reads newVer, passes it through the base's RewriteExpressionTree and
        ''' returns the result.
        ''' </summary>
        Friend Function __Expr2GetTree() As Global.System.Linq.Expressions.Expression
            Dim expressionTree As System.Linq.Expressions.Expression(Of System.Func(Of Entity.DBShema.DBVersion)) = Function() newVer
            Return Me.RewriteExpressionTree(expressionTree)
        End Function
        
        <System.Diagnostics.DebuggerHidden()>  _
        Public Function __Expr2Get() As Entity.DBShema.DBVersion
            Return Me.newVer
        End Function
        
        ''' <summary>
        ''' Refreshes the cached Boolean and Integer fields before reading, so they are current
        ''' during the read even though newVer itself is read directly.
        ''' </summary>
        Public Function ValueType___Expr2Get() As Entity.DBShema.DBVersion
            Me.GetValueTypeValues
            Return Me.__Expr2Get
        End Function
        
        <System.Diagnostics.DebuggerHidden()>  _
        Public Sub __Expr2Set(ByVal value As Entity.DBShema.DBVersion)
            Me.newVer = value
        End Sub
        
        ''' <summary>
        ''' The order is refresh, assign, write back. Skipping the refresh would write stale or
        ''' default field values into slots 1, 3, 6 and 7 during SetValueTypeValues.
        ''' </summary>
        Public Sub ValueType___Expr2Set(ByVal value As Entity.DBShema.DBVersion)
            Me.GetValueTypeValues
            Me.__Expr2Set(value)
            Me.SetValueTypeValues
        End Sub
        
        ''' <summary>
        ''' Builds the same tree as Expr2. Both read newVer, so two expression numbers share one
        ''' slot.
        ''' </summary>
        Friend Function __Expr4GetTree() As Global.System.Linq.Expressions.Expression
            Dim expressionTree As System.Linq.Expressions.Expression(Of System.Func(Of Entity.DBShema.DBVersion)) = Function() newVer
            Return Me.RewriteExpressionTree(expressionTree)
        End Function
        
        <System.Diagnostics.DebuggerHidden()>  _
        Public Function __Expr4Get() As Entity.DBShema.DBVersion
            Return Me.newVer
        End Function
        
        ''' <summary>
        ''' Refresh then read, as for Expr2.
        ''' </summary>
        Public Function ValueType___Expr4Get() As Entity.DBShema.DBVersion
            Me.GetValueTypeValues
            Return Me.__Expr4Get
        End Function
        
        <System.Diagnostics.DebuggerHidden()>  _
        Public Sub __Expr4Set(ByVal value As Entity.DBShema.DBVersion)
            Me.newVer = value
        End Sub
        
        ''' <summary>
        ''' Same refresh, assign, write-back order, so the cached fields round-trip unchanged.
        ''' </summary>
        Public Sub ValueType___Expr4Set(ByVal value As Entity.DBShema.DBVersion)
            Me.GetValueTypeValues
            Me.__Expr4Set(value)
            Me.SetValueTypeValues
        End Sub
        
        ''' <summary>
        ''' Tree over a lambda reading oldVer in slot 10, rewritten by the base in the same way as
        ''' the newVer trees.
        ''' </summary>
        Friend Function __Expr8GetTree() As Global.System.Linq.Expressions.Expression
            Dim expressionTree As System.Linq.Expressions.Expression(Of System.Func(Of Entity.DBShema.DBVersion)) = Function() oldVer
            Return Me.RewriteExpressionTree(expressionTree)
        End Function
        
        <System.Diagnostics.DebuggerHidden()>  _
        Public Function __Expr8Get() As Entity.DBShema.DBVersion
            Return Me.oldVer
        End Function
        
        ''' <summary>
        ''' Refreshes the cached fields, then reads slot 10.
        ''' </summary>
        Public Function ValueType___Expr8Get() As Entity.DBShema.DBVersion
            Me.GetValueTypeValues
            Return Me.__Expr8Get
        End Function
        
        <System.Diagnostics.DebuggerHidden()>  _
        Public Sub __Expr8Set(ByVal value As Entity.DBShema.DBVersion)
            Me.oldVer = value
        End Sub
        
        ''' <summary>
        ''' Refresh, assign slot 10, then write the cached fields back.
        ''' </summary>
        Public Sub ValueType___Expr8Set(ByVal value As Entity.DBShema.DBVersion)
            Me.GetValueTypeValues
            Me.__Expr8Set(value)
            Me.SetValueTypeValues
        End Sub
        
        ''' <summary>
        ''' Second tree over oldVer, the same as Expr8.
        ''' </summary>
        Friend Function __Expr10GetTree() As Global.System.Linq.Expressions.Expression
            Dim expressionTree As System.Linq.Expressions.Expression(Of System.Func(Of Entity.DBShema.DBVersion)) = Function() oldVer
            Return Me.RewriteExpressionTree(expressionTree)
        End Function
        
        <System.Diagnostics.DebuggerHidden()>  _
        Public Function __Expr10Get() As Entity.DBShema.DBVersion
            Return Me.oldVer
        End Function
        
        ''' <summary>
        ''' Refresh then read, as for Expr8.
        ''' </summary>
        Public Function ValueType___Expr10Get() As Entity.DBShema.DBVersion
            Me.GetValueTypeValues
            Return Me.__Expr10Get
        End Function
        
        <System.Diagnostics.DebuggerHidden()>  _
        Public Sub __Expr10Set(ByVal value As Entity.DBShema.DBVersion)
            Me.oldVer = value
        End Sub
        
        ''' <summary>
        ''' Same three-step order as the other setters. The write-back reuses the values just
        ''' refreshed.
        ''' </summary>
        Public Sub ValueType___Expr10Set(ByVal value As Entity.DBShema.DBVersion)
            Me.GetValueTypeValues
            Me.__Expr10Set(value)
            Me.SetValueTypeValues
        End Sub
        
        ''' <summary>
        ''' Checks the two slots added here, then the nine below, against one shared offset.
        ''' </summary>
        Public Shared Function Validate(ByVal locationReferences As Global.System.Collections.Generic.IList(Of Global.System.Activities.LocationReference), ByVal validateLocationCount As Boolean, ByVal offset As Integer) As Boolean
            ' Fewer than 11 references fails before any indexing, so the later index +10 cannot go
            ' past the end.
            If (validateLocationCount AndAlso (locationReferences.Count < 11)) Then
                Return false
            End If
            If validateLocationCount Then
                ' Takes the last 11 references. Example: 15 references give offset 4, so newVer is
                ' expected at index 13 and oldVer at 14.
                offset = (locationReferences.Count - 11)
            End If
            ' Recorded before the checks, so it is set even when a later check fails.
            CheckDBShema_TypedDataContext2.expectedLocationsCount = 11
            ' The name and the exact type must both match. Case matters, so "NewVersion" in this
            ' slot fails.
            If ((locationReferences(offset+9).Name <> "newVer")  _
                        OrElse (locationReferences(offset+9).Type IsNot GetType(Global.Entity.DBShema.DBVersion))) Then
                Return false
            End If
            ' Slot 10 must be named "oldVer" and typed exactly DBVersion.
            If ((locationReferences(offset+10).Name <> "oldVer")  _
                        OrElse (locationReferences(offset+10).Type IsNot GetType(Global.Entity.DBShema.DBVersion))) Then
                Return false
            End If
            ' Passes False and the offset found here. If the level below recomputed it as count −
            ' 9, 11 references would shift its checks by 2 and compare slot 0 against
            ' UniqueKeyStatus.
            Return CheckDBShema_TypedDataContext1.Validate(locationReferences, false, offset)
        End Function
    End Class
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Activities", "4.0.0.0"),  _
     System.ComponentModel.BrowsableAttribute(false),  _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Never)>  _
    Partial Private Class CheckDBShema_TypedDataContext2_ForReadOnly
        Inherits DBMigration.CheckDBShema.CheckDBShema_TypedDataContext1_ForReadOnly
        
        ''' <summary>
        ''' Offset for the read-only class that adds newVer and oldVer and defines the read-only
        ''' expressions below. It is kept equal to the copies in the base classes.
        ''' </summary>
        Private locationsOffset As Integer
        
        ''' <summary>
        ''' Expected trailing count for this class. Its constructors subtract it from the location
        ''' count.
        ''' </summary>
        Private Shared expectedLocationsCount As Integer
        
        ''' <summary>
        ''' Slot 9 past the offset, read-only.
        ''' </summary>
        Protected Overloads ReadOnly Property newVer() As Entity.DBShema.DBVersion
            Get
                Return CType(Me.GetVariableValue(9+locationsOffset),Entity.DBShema.DBVersion)
            End Get
        End Property
        
        ''' <summary>
        ''' Slot 10 past the offset, read-only.
        ''' </summary>
        Protected Overloads ReadOnly Property oldVer() As Entity.DBShema.DBVersion
            Get
                Return CType(Me.GetVariableValue(10+locationsOffset),Entity.DBShema.DBVersion)
            End Get
        End Property
        
        ''' <summary>
        ''' The base gets False. This class alone derives the offset and passes it down through
        ''' SetLocationsOffset.
        ''' </summary>
        Public Sub New(ByVal locations As Global.System.Collections.Generic.IList(Of Global.System.Activities.LocationReference), ByVal activityContext As System.Activities.ActivityContext, ByVal computelocationsOffset As Boolean)
            MyBase.New(locations, activityContext, false)
            If computelocationsOffset Then
                Me.SetLocationsOffset((locations.Count - CheckDBShema_TypedDataContext2_ForReadOnly.expectedLocationsCount))
            End If
        End Sub
        
        ''' <summary>
        ''' Same offset rule over resolved Location objects.
        ''' </summary>
        Public Sub New(ByVal locations As Global.System.Collections.Generic.IList(Of Global.System.Activities.Location), ByVal computelocationsOffset As Boolean)
            MyBase.New(locations, false)
            If computelocationsOffset Then
                Me.SetLocationsOffset((locations.Count - CheckDBShema_TypedDataContext2_ForReadOnly.expectedLocationsCount))
            End If
        End Sub
        
        ''' <summary>
        ''' Leaves the offset at zero.
        ''' </summary>
        Public Sub New(ByVal locationReferences As Global.System.Collections.Generic.IList(Of Global.System.Activities.LocationReference))
            MyBase.New(locationReferences)
        End Sub
        
        ''' <summary>
        ''' Pass-through to GetCompiledDataContextCache.
        ''' </summary>
        Friend Shared Function GetCompiledDataContextCacheHelper(ByVal dataContextActivities As Object, ByVal activityContext As System.Activities.ActivityContext, ByVal compiledRoot As System.Activities.Activity, ByVal forImplementation As Boolean, ByVal compiledDataContextCount As Integer) As System.Activities.XamlIntegration.CompiledDataContext()
            Return System.Activities.XamlIntegration.CompiledDataContext.GetCompiledDataContextCache(dataContextActivities, activityContext, compiledRoot, forImplementation, compiledDataContextCount)
        End Function
        
        ''' <summary>
        ''' Stores the offset, then hands it to the read-only level below.
        ''' </summary>
        Public Overridable Overloads Sub SetLocationsOffset(ByVal locationsOffsetValue As Integer)
            Me.locationsOffset = locationsOffsetValue
            MyBase.SetLocationsOffset(Me.locationsOffset)
        End Sub
        
        ''' <summary>
        ''' Tree reading IsView from NewVersion in slot 0. Evaluating it throws when NewVersion is
        ''' Nothing.
        ''' </summary>
        Friend Function __Expr0GetTree() As Global.System.Linq.Expressions.Expression
            Dim expressionTree As System.Linq.Expressions.Expression(Of System.Func(Of Boolean)) = Function() NewVersion.IsView
            Return Me.RewriteExpressionTree(expressionTree)
        End Function
        
        <System.Diagnostics.DebuggerHidden()>  _
        Public Function __Expr0Get() As Boolean
            ' Reads IsView from slot 0. A Nothing value gives a NullReferenceException rather than
            ' False.
            Return Me.NewVersion.IsView
        End Function
        
        Public Function ValueType___Expr0Get() As Boolean
            ' Refreshes the cached fields first. IsView itself comes from the reference-typed slot
            ' 0.
            Me.GetValueTypeValues
            Return Me.__Expr0Get
        End Function
        
        ''' <summary>
        ''' Tree returning NewVersion from slot 0 unchanged.
        ''' </summary>
        Friend Function __Expr1GetTree() As Global.System.Linq.Expressions.Expression
            Dim expressionTree As System.Linq.Expressions.Expression(Of System.Func(Of Entity.DBShema.DBVersion)) = Function() NewVersion
            Return Me.RewriteExpressionTree(expressionTree)
        End Function
        
        <System.Diagnostics.DebuggerHidden()>  _
        Public Function __Expr1Get() As Entity.DBShema.DBVersion
            ' Direct read of slot 0 through the read-only property inherited from the nine-slot
            ' level.
            Return Me.NewVersion
        End Function
        
        Public Function ValueType___Expr1Get() As Entity.DBShema.DBVersion
            Me.GetValueTypeValues
            Return Me.__Expr1Get
        End Function
        
        ''' <summary>
        ''' Tree reading View from NewVersion, typed as DBVersion. It throws if NewVersion is
        ''' Nothing.
        ''' </summary>
        Friend Function __Expr3GetTree() As Global.System.Linq.Expressions.Expression
            Dim expressionTree As System.Linq.Expressions.Expression(Of System.Func(Of Entity.DBShema.DBVersion)) = Function() NewVersion.View
            Return Me.RewriteExpressionTree(expressionTree)
        End Function
        
        <System.Diagnostics.DebuggerHidden()>  _
        Public Function __Expr3Get() As Entity.DBShema.DBVersion
            ' Returns NewVersion.View, with no check that NewVersion is set.
            Return Me.NewVersion.View
        End Function
        
        Public Function ValueType___Expr3Get() As Entity.DBShema.DBVersion
            Me.GetValueTypeValues
            Return Me.__Expr3Get
        End Function
        
        ''' <summary>
        ''' Built node by node instead of from a lambda, so the protected OldVersion getter is
        ''' reached by reflection on the read-only nine-slot class.
        ''' </summary>
        Friend Function __Expr5GetTree() As Global.System.Linq.Expressions.Expression
            ' An empty parameter array, because the lambda takes no arguments.
            Dim parameters() As System.Linq.Expressions.ParameterExpression = {}
            ' The tree converts OldVersion to Object and compares it with a null constant, giving
            ' True when it is set. New Type(-1) {} is an empty array, meaning the getter takes no
            ' arguments.
            Dim expressionTree As System.Linq.Expressions.Expression(Of System.Func(Of Boolean)) = System.Linq.Expressions.Expression.Lambda(Of System.Func(Of Boolean))(System.Linq.Expressions.Expression.NotEqual(System.Linq.Expressions.Expression.Convert(System.Linq.Expressions.Expression.[Property](System.Linq.Expressions.Expression.Constant(Me, GetType(DBMigration.CheckDBShema.CheckDBShema_TypedDataContext2_ForReadOnly)), GetType(DBMigration.CheckDBShema.CheckDBShema_TypedDataContext1_ForReadOnly).GetMethod("get_OldVersion", System.Reflection.BindingFlags.NonPublic Or System.Reflection.BindingFlags.Instance, Nothing, New Global.System.Type(-1) {}, Nothing)), GetType(Object)), System.Linq.Expressions.Expression.Constant(Nothing, GetType(Object))), parameters)
            Return Me.RewriteExpressionTree(expressionTree)
        End Function
        
        <System.Diagnostics.DebuggerHidden()>  _
        Public Function __Expr5Get() As Boolean
            ' True exactly when OldVersion is not Nothing. A False result marks the case where
            ' Expr6 would throw.
            Return (Not (Me.OldVersion) Is Nothing)
        End Function
        
        Public Function ValueType___Expr5Get() As Boolean
            ' Refreshes the cached fields, then tests slot 4 for Nothing.
            Me.GetValueTypeValues
            Return Me.__Expr5Get
        End Function
        
        ''' <summary>
        ''' Tree reading IsView from OldVersion in slot 4. It throws when OldVersion is Nothing.
        ''' </summary>
        Friend Function __Expr6GetTree() As Global.System.Linq.Expressions.Expression
            Dim expressionTree As System.Linq.Expressions.Expression(Of System.Func(Of Boolean)) = Function() OldVersion.IsView
            Return Me.RewriteExpressionTree(expressionTree)
        End Function
        
        <System.Diagnostics.DebuggerHidden()>  _
        Public Function __Expr6Get() As Boolean
            ' Reads IsView from slot 4 with no null check. Expr5 tests that same condition.
            Return Me.OldVersion.IsView
        End Function
        
        Public Function ValueType___Expr6Get() As Boolean
            ' Refresh, then read OldVersion.IsView.
            Me.GetValueTypeValues
            Return Me.__Expr6Get
        End Function
        
        ''' <summary>
        ''' Tree returning OldVersion from slot 4 unchanged.
        ''' </summary>
        Friend Function __Expr7GetTree() As Global.System.Linq.Expressions.Expression
            Dim expressionTree As System.Linq.Expressions.Expression(Of System.Func(Of Entity.DBShema.DBVersion)) = Function() OldVersion
            Return Me.RewriteExpressionTree(expressionTree)
        End Function
        
    End Class
    
End Class
