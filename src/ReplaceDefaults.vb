' Shared definitions for a search-and-replace run: the option-name tables, the enums for where
' text comes from and where results go, and the structures that carry a run's settings, rules and
' counters. OperationState gathers one run into a single value. Its rules are held as RegexRule
' entries and its date filters as TimeRange. QueuedOperation pairs a copy of an OperationState
' with one file's path and text.
Imports System.Text
Imports System.Text.RegularExpressions

Partial Friend Module ReplaceDefaults

    ''' <summary>
    ''' Module-level, so every caller shares one list, and it is Nothing until something assigns it.
    ''' </summary>
    Public ListItems As List(Of ListViewItem)

    ''' <summary>
    ''' Filled once when the module is first used, with ten resolved names in a fixed order.
    ''' </summary>
    Public OptionNames() As String = {StringResolver.ResolveString(918893990), StringResolver.ResolveString(918894031), StringResolver.ResolveString(918894043), StringResolver.ResolveString(918928478), StringResolver.ResolveString(918894056), StringResolver.ResolveString(918894076), StringResolver.ResolveString(918893855), StringResolver.ResolveString(918893885), StringResolver.ResolveString(918893890), StringResolver.ResolveString(918893927)}
    ''' <summary>
    ''' Holds six of the same strings: the first entry of OptionNames followed by its last five, in
    ''' the same order.
    ''' </summary>
    Public ShortOptionNames() As String = {StringResolver.ResolveString(918893990), StringResolver.ResolveString(918894076), StringResolver.ResolveString(918893855), StringResolver.ResolveString(918893885), StringResolver.ResolveString(918893890), StringResolver.ResolveString(918893927)}

    ''' <summary>
    ''' A new OperationState has Destination None, because None is 0.
    ''' </summary>
    Public Enum PasteDestination As Integer
        None = 0
        ReplaceFile = 1
        NewFileInFolder = 2
        ClipBoard = 3
        ScratchPad = 4
        NewFileName = 5
    End Enum

    Public Structure NamePair
        Dim Key As String
        Dim Value As String
    End Structure

    ''' <summary>
    ''' ScratchPad is 0, so a new OperationState has a scratch-pad Source until Source is set.
    ''' </summary>
    Public Enum SourceType As Integer
        ScratchPad = 0
        Clipboard = 1
        Folder = 2
        SingleFile = 3
    End Enum

    ''' <summary>
    ''' OperationState is a structure, so storing it here copies its value fields. Reference fields
    ''' such as Log, Output, Timer and Rules still point to the same objects as the original.
    ''' </summary>
    Public Structure QueuedOperation
        Dim Operation As OperationState
        Dim FilePath As String
        Dim FileText As String
        Dim FirstMatchLine As Integer
    End Structure

    Public Structure RegexRule
        Dim Index As Integer
        Dim VariationName As String
        Dim Replacement As String
        Dim SearchPattern As String
        Dim Suffix As String
        Dim ReplaceText As String
        Dim Options As System.Text.RegularExpressions.RegexOptions
        Dim Matcher As Regex
        Dim ReplaceMode As Integer
        Dim ReplaceWithFileName As Boolean
        Dim ReplaceWithFilePath As Boolean
        Dim UseEvaluator As Boolean
        Dim Evaluator As MatchEvaluator
    End Structure

    ''' <summary>
    ''' A new TimeRange has HasStart and HasEnd both False, and Start and End both at Date's default
    ''' value.
    ''' </summary>
    Public Structure TimeRange
        Dim HasStart As Boolean
        Dim HasEnd As Boolean
        Dim Start As Date
        Dim [End] As Date
        Dim IsRelative As Boolean
        Dim Span As System.TimeSpan
    End Structure

    ''' <summary>
    ''' In a new value every Boolean is False, every number is 0, and every string, array and object
    ''' field is Nothing. Log, Output and Timer must therefore be created before their members are
    ''' used.
    ''' </summary>
    Public Structure OperationState

        Dim Source As SourceType
        Dim Destination As PasteDestination
        Dim SearchType As SearchScope
        Dim Replace As Boolean
        Dim ConfirmReplaceCount As Boolean
        Dim MarkedFiles As Boolean
        Dim Extract As Boolean
        Dim LineMode As Boolean
        Dim BinaryMode As Boolean
        Dim StopOnError As Boolean
        Dim KeepTimeStamps As Boolean
        Dim ShowPreview As Boolean
        Dim ShowReplacements As Boolean
        Dim StartPath As String
        Dim ScanSubfolders As Boolean
        Dim FileTypeFilter As String
        Dim ExcludeFilter As String
        Dim FileDateFilter As TimeRange
        Dim FolderDateFilter As TimeRange
        Dim OutputFolder As String
        Dim KeepFolderStructure As Boolean
        Dim NamePrefix As String
        Dim NameSuffix As String
        Dim Options As MatchOptions
        Dim IsDirty As Boolean
        Dim RuleIndex As Integer
        Dim FirstRuleIndex As Integer
        Dim RequireAllRules As Boolean
        Dim IsLastPass As Boolean
        Dim HasChanges As Boolean
        Dim Rules() As RegexRule
        Dim FuzzyType As Integer
        Dim FuzzyTolerance As Integer
        Dim FuzzyExactMatches As Boolean
        Dim ClipboardText As String
        Dim Log As StringBuilder
        Dim Header As String
        Dim FirstLine As Integer
        Dim LastLine As Integer
        Dim FileIndex As Integer
        Dim Timer As System.Diagnostics.Stopwatch
        Dim IsCancelled As Boolean
        Dim Session As ReplaceSession
        Dim Buffer As String
        Dim Output As StringBuilder
        Dim TotalFiles As Integer
        Dim Length As Integer
        Dim MatchedFileCount As Integer
        Dim ReadOnlyCount As Integer
        Dim TotalMatchCount As Integer
    End Structure

    ''' <summary>
    ''' Phase and mode of a run; NotSet is the value of a new OperationState.
    ''' </summary>
    Public Enum MatchOptions As Integer
        NotSet = 0
    End Enum

    ''' <summary>
    ''' How a run ended; None is the unset value and the value of a new OperationState.
    ''' </summary>
    Public Enum ReplaceSession As Integer
        None = 0
    End Enum

    ''' <summary>
    ''' The search tab's index; StringSearch, the text tab's 0, is the value of a new
    ''' OperationState.
    ''' </summary>
    Public Enum SearchScope As Integer
        StringSearch = 0
    End Enum

End Module
