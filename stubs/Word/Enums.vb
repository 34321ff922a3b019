' Stand-in for Word's object model: Word cannot run here. The enumerations the add-ins use, with Word's values.
Namespace Microsoft.Office.Interop.Word
    Public Enum WdUnits
        wdCharacter = 1 : wdWord = 2 : wdSentence = 3 : wdParagraph = 4 : wdLine = 5 : wdStory = 6
    End Enum
    Public Enum WdMovementType
        wdMove = 0 : wdExtend = 1
    End Enum
    Public Enum WdCollapseDirection
        wdCollapseEnd = 0 : wdCollapseStart = 1
    End Enum
    Public Enum WdCharacterCase
        wdLowerCase = 0 : wdUpperCase = 1 : wdTitleWord = 2 : wdTitleSentence = 4 : wdToggleCase = 5
    End Enum
    ''' <summary>
    ''' Only these two colour constants exist here. Word's WdColor names many more colours, so code
    ''' that uses any of them will not compile against this stub.
    ''' </summary>
    Public Enum WdColor
        wdColorAutomatic = -16777216 : wdColorRed = 255
    End Enum
    Public Enum WdBorderType
        wdBorderTop = -1 : wdBorderLeft = -2 : wdBorderBottom = -3 : wdBorderRight = -4
    End Enum
    Public Enum WdLineStyle
        wdLineStyleNone = 0 : wdLineStyleSingle = 1
    End Enum
    Public Enum WdBuiltInProperty
        wdPropertyTitle = 1 : wdPropertySubject = 2 : wdPropertyAuthor = 3 : wdPropertyKeywords = 4 : wdPropertyComments = 5
    End Enum
    Public Enum WdFindWrap
        wdFindStop = 0 : wdFindContinue = 1 : wdFindAsk = 2
    End Enum
    Public Enum WdReplace
        wdReplaceNone = 0 : wdReplaceOne = 1 : wdReplaceAll = 2
    End Enum
    Public Enum WdPageFit
        wdPageFitNone = 0 : wdPageFitBestFit = 2 : wdPageFitTextFit = 3
    End Enum
    Public Enum WdViewType
        wdPrintView = 3
    End Enum
    Public Enum WdSaveFormat
        wdFormatDocument = 0
    End Enum
    Public Enum WdTableFieldSeparator
        wdSeparateByParagraphs = 0 : wdSeparateByTabs = 1
    End Enum
    Public Enum WdBrowseTarget
        wdBrowseHeading = 9
    End Enum
End Namespace
