#Region "Imports"

Imports System.IO
Imports System.Reflection

#End Region

''' -------------------------------------------------------------------------------------------------
''' <summary>
''' Enable code to add icons and images to be shared between multiple BEx containers. This will save
''' resources if always the same shared images and icons are used by the same component. This container
''' class provides services to store client icon and images in both a small and a large image list. This
''' is particular for designtime handling of components generally. The image lists (servers here)
''' are completely filled with all resources at class initialization.<br/>
''' All images are pumped from the EXE resources. Starting with Bex ET 3.5 always borderless (TLB_...-pictures)
''' are used now. They are added by a transparent 1 pixel broad border (if stretched they don't lose pixels) and
''' the gray background color.
''' </summary>
''' <remarks>
''' <pre>
'''              BExSharedImageList
''' Change Log
''' 2003-04-11   New Class added to version base module <c>BExControlsBase</c>
''' 2003-05-30   Added cursor handling needed for Xcelsius
''' 2004-03-30   Methods ImageListIndexOrLoadFromFile() and FileLoadIconSafe() added to enable extensibility
''' 2004-11-15   some new icons med to this class
''' 2005-04-15   Implemented new icon resource mechanism
''' 2008-02-29   new icons added and other resource changes
''' 2011-02-01   added PDF icon for XLA
''' </pre>
''' </remarks>
''' -------------------------------------------------------------------------------------------------
Public NotInheritable Class BExSharedImageList

#Region "Declarations"


    ' Server variables of standard size (16x16)
    Private Shared psSmallImageList As ImageList
    ''' <summary>
    ''' This list holds the same Image objects as the small list, stretched by ImageList to its 32
    ''' by 32 size. ReplaceImageInImageList never changes it.
    ''' </summary>
    Private Shared psLargeImageList As ImageList

    ''' <summary>
    ''' Keys are the Integer values of BExImage, plus Integer keys for images loaded from files
    ''' later. The SortedList keeps keys in ascending order, so enumerating Values yields the images
    ''' in enum order. That is how ImageList positions line up with enum values. Keys must stay
    ''' Integer: SortedList compares keys when it searches or inserts, and comparing a boxed
    ''' BExImage with an Integer key throws an ArgumentException.
    ''' </summary>
    Private Shared psOrderedLargeImageList As SortedList
    Private Shared psOrderedSmallImageList As SortedList
    ''' <summary>
    ''' Keyed by CInt of the BExCursor value. The order in FillCursorList therefore does not matter,
    ''' unlike image positions.
    ''' </summary>
    Private Shared psCursorList As Hashtable
    ''' <summary>
    ''' Built-in entries are keyed by boxed BExImage values and file entries by Integer. The two key
    ''' forms never compare equal, so a value can appear once in each form.
    ''' </summary>
    Private Shared psFileNames As Hashtable

''' -------------------------------------------------------------------------------------------------
''' <summary>
''' A unique index for each image selected from this <c>BExSharedImageList</c> is named by this enum. The
''' values of the enum are used to check whether the images stored in SMALL and LARGE images list 
''' have the same order and content. The enum is not only used for checking purposes but can be used to 
''' select an image resource from the BExSharedImageList controls when referring automatically by enum.
''' to define an image index.<br/>
''' All images shipped with this container are loaded from the development DLL rsBExSharedImageList resource file.
''' As images are an important part of a container being able to load resources translatable like strings at development
''' time the resource file concept is used similar to the language resource dlls concept. The icons are stored at 
''' <c>BExSharedImageList\Icons.</c> and are internally inside the container assembly. The icons are sorted by convention
''' to be used within certain group containers. It is in the responsibility of the group container to properly use
''' and wrap this reference repair within a BEx application. Do not use the reference for other purposes, please.<br/>
''' The enumeration is used to look up icons in the dictionaties. See also similar method below. <br/>
''' Convention of icons resources.<br/>
''' </summary>
''' <remarks>
''' <pre>
''' Each values stands for certain image that is shared between different components. Images are stored 
'''  in BEx_etLib.dll. See also FillImagelist method below. See version base class also for conventions
'''  about this dictionary.
''' Convention for Image resources:
''' Enums are used according to a new schema effective with version 5.3.1 which will  replace the ITEM_CLASS_ 
''' and ITEM_DESCRIBER_ enums defined by BExServices.vb. The keys starts with class name XLA_, [ QD_ for RFW],
'''  WAD_...., for wad ...
'''  This schema will be applied when 
'''     - containers are replaced completely or
'''     - containers are kept but substituted by etml resources
'''     - images are added to BExSharedImageList
'''  see convention for iconnames in Icons subfolder. Enum key = iconname without extension. icons usually named
'''  as the XLA components using them: XLAdningsName.gif or XLAPropertyPage.gif
'''  <b>TLB_</b> is used if the link is placed at RFW toolbar
''' </pre>
''' </remarks>
''' -------------------------------------------------------------------------------------------------
    Public Enum BExImage
        ''' <summary>
        ''' Members carry implicit values from 0 upward in declaration order, and each value is also
        ''' the image's index in SmallImageList and LargeImageList. Inserting a member anywhere but
        ''' the end shifts every later value and every index a caller has stored. Renaming one of
        ''' the ENUM placeholders in place keeps all following values stable.
        ''' </summary>
        NW_ANALYZER
        NW_QUERY_DESIGNER
        NW_WEBAPPLICATION_DESIGNER
        NW_GENERIC_DIALOGS
        NW_ENUM_1
        NW_ENUM_2
        NW_ENUM_3
        NW_ENUM_4
        NW_ENUM_5
        ' entries used for menu entries all
        CMD_COLLAPSE
        CMD_DELETE
        CMD_EDIT_PERS_SETTINGS
        CMD_EXPAND
        CMD_F4_DATE
        CMD_F4_GENERAL
        CMD_HELP
        CMD_MODIFY
        CMD_MOVE_ITEM_BOTTOM
        CMD_MOVE_ITEM_DOWN
        CMD_MOVE_ITEM_LEFT
        CMD_MOVE_ITEM_RIGHT
        CMD_MOVE_ITEM_TOP
        CMD_MOVE_ITEM_UP
        CMD_REFRESH
        CMD_RENAME
        CMD_SAVE
        CMD_SAVE_AS
        CMD_SEARCH
        CMD_SEARCH_EXT
        CMD_SHOW_PROPERTIES
        CMD_TOGGLE_KEYTEXT_DISPLAY
        CMD_SORT_UNDEFINED
        CMD_SORT_ASCENDING
        CMD_SORT_DESCENDING
        CMD_F4_GENERAL1
        CMD_ENUM_5
        CMD_ENUM_6
        CMD_ENUM_7
        CMD_ENUM_8
        CMD_ENUM_9
        CMD_ENUM_10
        ' entries used for object types This is kept compatible with BEx RFW OT icons
        OT_DUMMY
        OT_EXCEL_WORKSHEET
        OT_FOLDER
        OT_FOLDER_DUMMY
        OT_FOLDER_INFOAREA
        OT_FOLDER_INFOCUBE
        OT_FOLDER_QUERY
        OT_INFOAREA
        OT_INFOCUBE
        OT_INFOSET
        OT_MULTIPROV
        OT_COMPPROV
        OT_LOG_PARTITIONED_OBJ
        OT_ODSVIEW
        OT_ADSO
        OT_HYBRID_PROVIDER
        OT_PLANNING_FUNCTION
        OT_PLANNING_SEQUENCE
        OT_QUERY
        OT_QUERYVIEW
        OT_REPORT
        OT_VARIABLE
        OT_WEBITEM
        OT_WEBTEMPLATE
        OT_AGGR_LEVEL
        OT_ODSOBJECT      ' object type for BW3 specific image
        OT_INFOOBJECT     ' object type for BW3 specific image
        OT_R3_INFOSET     ' object type for BW3 specific image
        OT_FILTER
        OT_CRYSTAL_REPORTS
        OT_XCELSIUS
        OT_ENUM_8
        OT_ENUM_9
        OT_ENUM_10
        ' additional objects entries for selecting object only (not plural) as ot_entries
        OT_3X_TEMPLATE
        OT_AGGREGATES
        OT_ANALYTICAL_PROCESS
        OT_BI_ITEM_SAPGUI
        OT_BI_TEMPLATE_SAPGUI
        OT_BROADCAST_SETTING
        OT_CRYSTAL_REPORT_SAPGUI
        OT_CURRENCY_TRANSLATION
        OT_DATA_TRANSFER_PROCESS
        OT_EXCEL_WORKBOOK
        OT_INFOPACKAGE
        OT_KPI_DEFINITION
        OT_PLANNING_SEQUENCE_SAPGUI
        OT_PLANNING_SERVICE_SAPGUI
        OT_REPORT_REPORT_INTERFACE
        OT_REPORTING_AGENT
        OT_UNIT_TRANSLATION
        OT_WD_COMP
        OT_WD_APPL
        OT_AO_EXCEL
        OT_AO_PPT

        ' Status Manager Icons ' Note: Only Icons used by Status Manager should be available here
        SM_ABORT
        SM_ERROR
        SM_INFORMATION
        SM_LOADING
        SM_WARNING

        ' Status Manager Toolbar Icons
        SM_INFORMATION_T
        SM_ERROR_T
        SM_WARNING_T
        SM_ABORT_T
        SM_ENUM_5
        SM_ENUM_6
        SM_ENUM_7
        SM_ENUM_8
        SM_ENUM_9
        SM_ENUM_10

        ' Selector only entries
        ST_INTERVAL_FIX_EQ_EX
        ST_INTERVAL_FIX_EQ_IN
        ST_INTERVAL_VAR_EQ_EX
        ST_INTERVAL_VAR_EQ_IN
        ST_NODE_FIX_EQ_EX
        ST_NODE_FIX_EQ_IN
        ST_NODE_VAR_EQ_EX
        ST_NODE_VAR_EQ_IN
        ST_VALUE_FIX_EQ_EX
        ST_VALUE_FIX_EQ_IN
        ST_VALUE_FIX_GE_IN
        ST_VALUE_FIX_GT_IN
        ST_VALUE_FIX_LE_IN
        ST_VALUE_FIX_LT_IN
        ST_VALUE_VAR_EQ_EX
        ST_VALUE_VAR_EQ_IN
        ST_VALUE_VAR_GE_IN
        ST_VALUE_VAR_GT_IN
        ST_VALUE_VAR_LE_IN
        ST_VALUE_VAR_LT_IN
        ST_VALUE_FIX_CP_IN
        ST_VALUE_FIX_NP_IN
        ST_VALUE_FIX_CP_EX
        ST_ENUM_1
        ST_ENUM_2
        ST_ENUM_3
        ST_ENUM_4
        ST_ENUM_5
        ST_ENUM_6
        ST_ENUM_7

        ' Standard Toolbar Icons
        TLB_STD_CHECK
        TLB_STD_COPY
        TLB_STD_CUT
        TLB_STD_DELETE
        TLB_STD_EXECWEB
        TLB_STD_NEW
        TLB_STD_OPEN
        TLB_STD_PASTE
        TLB_STD_REDO
        TLB_STD_SAVE
        TLB_STD_SAVE_AS
        TLB_STD_UNDO
        TLB_STD_SAVE_ALL
        TLB_STD_ENUM_2
        TLB_STD_ENUM_3
        TLB_STD_ENUM_4
        TLB_STD_ENUM_5
        TLB_STD_ENUM_6
        TLB_STD_ENUM_7
        TLB_STD_ENUM_8
        TLB_STD_ENUM_9
        TLB_STD_ENUM_10

        ' Format Toolbar Icons
        TLB_FMT_BOLD
        TLB_FMT_ITALIC
        TLB_FMT_UNDERLINE

        TLB_FMT_ALIGN_LEFT
        TLB_FMT_ALIGN_CENTER
        TLB_FMT_ALIGN_RIGHT

        TLB_FMT_FILL_COLOR
        TLB_FMT_FONT_COLOR

        TLB_FMT_ALIGN_BOTTOM
        TLB_FMT_ALIGN_TOP
        TLB_FMT_ALIGN_VCENTER

        TLB_FMT_BORDER_BOTTOM
        TLB_FMT_BORDER_INSIDE
        TLB_FMT_BORDER_LEFT
        TLB_FMT_BORDER_NONE
        TLB_FMT_BORDER_OUTSIDE
        TLB_FMT_BORDER_RIGHT
        TLB_FMT_BORDER_TOP

        TLB_FMT_MERGE
        TLB_FMT_TRANSFER_FORMAT
        TLB_FMT_ENUM_1
        TLB_FMT_ENUM_2
        TLB_FMT_ENUM_3
        TLB_FMT_ENUM_4
        TLB_FMT_ENUM_5
        TLB_FMT_ENUM_6
        TLB_FMT_ENUM_7
        TLB_FMT_ENUM_8
        TLB_FMT_ENUM_9
        TLB_FMT_ENUM_10

        ' Object Selection Dlg Toolbar Icons
        TLB_OSD_ADD_TO_FAVOS
        TLB_OSD_CREATE_FOLDER
        TLB_OSD_FOLDER_UP
        TLB_OSD_TOGGLE_VIEWS
        TLB_OSD_VIEW_DETAILS
        TLB_OSD_VIEW_LIST
        TLB_OSD_VIEW_PROPERTIES
        TLB_OSD_ENUM_1
        TLB_OSD_ENUM_2
        TLB_OSD_ENUM_3
        TLB_OSD_ENUM_4
        TLB_OSD_ENUM_5
        TLB_OSD_ENUM_6
        TLB_OSD_ENUM_7
        TLB_OSD_ENUM_8
        TLB_OSD_ENUM_9
        TLB_OSD_ENUM_10

        ' Query Designer Toolbar Icons
        TLB_QDV_CELLS
        TLB_QDV_CONDITIONS
        TLB_QDV_DOCUMENTS
        TLB_QDV_EXCEPTIONS
        TLB_QDV_FILTER
        TLB_QDV_INFOCUBE
        TLB_QDV_MESSAGES
        TLB_QDV_PIVOT_VIEW
        TLB_QDV_PROPERTIES
        TLB_QDV_QUERY_PROPS
        TLB_QDV_REFERENCE_LIST
        TLB_QDV_SEARCH_RESULT
        TLB_QDV_TABULAR_VIEW
        TLB_QDV_TASKS
        TLB_QDV_ENUM_1
        TLB_QDV_ENUM_2
        TLB_QDV_ENUM_3
        TLB_QDV_ENUM_4
        TLB_QDV_ENUM_5
        TLB_QDV_ENUM_6
        TLB_QDV_ENUM_7
        TLB_QDV_ENUM_8
        TLB_QDV_ENUM_9
        TLB_QDV_ENUM_10

        ' Report Designer Toolbar Icons
        TLB_RD_ALIGN_COLUMNS
        TLB_RD_FORMAT_BRUSH
        TLB_RD_INSERT_SECTION
        TLB_RD_PRINT_PREVIEW
        TLB_RD_INSERT_DP_SECTION
        TLB_RD_ENUM_2
        TLB_RD_ENUM_3
        TLB_RD_ENUM_4
        TLB_RD_ENUM_5
        TLB_RD_ENUM_6
        TLB_RD_ENUM_7
        TLB_RD_ENUM_8
        TLB_RD_ENUM_9
        TLB_RD_ENUM_10

        ' Web Application Designer Toolbar Icons
        TLB_WAD_ANYTAG
        TLB_WAD_DIV
        TLB_WAD_HTMLTABLE
        TLB_WAD_HYPLINK
        TLB_WAD_IMAGE
        TLB_WAD_LANGDEPTEXT
        TLB_WAD_SPAN
        TLB_WAD_ENUM_11
        TLB_WAD_ENUM_12
        TLB_WAD_ENUM_13
        TLB_WAD_ENUM_14
        TLB_WAD_ENUM_15
        TLB_WAD_ENUM_16
        TLB_WAD_ENUM_17
        TLB_WAD_ENUM_18
        TLB_WAD_ENUM_19
        TLB_WAD_ENUM_20
        TLB_WAD_CORR_FMT
        TLB_WAD_TXT_BACKGRD
        TLB_WAD_VALIDATE_SERV
        TLB_WAD_VERIFY
        TLB_WAD_ENUM_1
        TLB_WAD_ENUM_2
        TLB_WAD_ENUM_3
        TLB_WAD_ENUM_4
        TLB_WAD_ENUM_5
        TLB_WAD_ENUM_6
        TLB_WAD_ENUM_7
        TLB_WAD_ENUM_8
        TLB_WAD_ENUM_9
        TLB_WAD_ENUM_10

        ' object view
        OS_OBJVIEW_FAVOS
        OS_OBJVIEW_FOLDER
        OS_OBJVIEW_HISTORY
        OS_OBJVIEW_INFOAREA
        OS_OBJVIEW_ROLES
        OS_OBJVIEW_SEARCH
        OS_ENUM_1
        OS_ENUM_2
        OS_ENUM_3
        OS_ENUM_4
        OS_ENUM_5
        OS_ENUM_6
        OS_ENUM_7
        OS_ENUM_8
        OS_ENUM_9
        OS_ENUM_10

        ' selector icons
        SEL_EXCLUDE
        SEL_INCLUDE
        SEL_VAROFFSET
        SEL_ENUM_1
        SEL_ENUM_2
        SEL_ENUM_3
        SEL_ENUM_4
        SEL_ENUM_5
        SEL_ENUM_6
        SEL_ENUM_7
        SEL_ENUM_8
        SEL_ENUM_9
        SEL_ENUM_10

        ' QueryDesigner
        QD_ALERT
        QD_BIW_REF_STRUCTURE
        QD_CHARACTERISTICS_ACT
        QD_CHARACTERISTICS_FML
        QD_CHARACTERISTICS_HIER
        QD_CHARACTERISTICS_INA
        QD_CHECK
        QD_CLOSED_FOLDER
        QD_DATA_AREA_COLLAPSE
        QD_DATA_AREA_EXPAND
        QD_DESELECT_ALL
        QD_DIALOGHELPACTIV
        QD_DIMENSION
        QD_DISPLAY
        QD_ELEMENT
        QD_EQUAL
        QD_INSERT_FAVORITES
        QD_IO_ATTRIBUTE
        QD_IO_PREDEFINED_VALUE
        QD_KEYFIGURE_ACT
        QD_KEYFIGURE_FML
        QD_KEYFIGURE_INA
        QD_NEXT_OBJECT
        QD_NEXT_PAGE
        QD_OPEN_FOLDER
        QD_OTHER_OBJECT
        QD_POSITION_HR
        QD_RANKING
        QD_SAP
        QD_STRUCTURE
        QD_SYSTEM_CANCEL
        QD_SYSTEM_OKAY
        QD_SYSTEM_USER_MENU
        QD_TOGGLE_DISPLAY_CHANGE
        QD_TOOLS
        QD_VARIABLE
        QD_ENUM_1
        QD_ENUM_2
        QD_ENUM_3
        QD_ENUM_4
        QD_ENUM_5
        QD_ENUM_6
        QD_ENUM_7
        QD_ENUM_8
        QD_ENUM_9
        QD_ENUM_10

        ' XLA specific icons 1
        'Note XLA components should be removed when components are removed
        XLA_Abort
        XLA_About
        XLA_AnalysisGrid
        XLA_BottomActive
        XLA_BottomInactive
        XLA_Button
        XLA_ButtonIcon
        XLA_CheckBox
        XLA_CheckBoxIcon
        XLA_Collapsed
        XLA_CollapseNew
        XLA_Condition
        XLA_ConditionIcon
        XLA_Connected
        XLA_Delete
        XLA_NewDelete
        XLA_DesignMode
        XLA_Disconnected
        XLA_Document
        XLA_Down
        XLA_DownActive
        XLA_DownInactive
        XLA_DrillCol
        XLA_DrillRow
        XLA_DropDownBox
        XLA_DropDownBoxIcon
        XLA_Error
        XLA_ExceptionIcon
        XLA_Exceptions
        XLA_Expanded
        XLA_ExpandNew
        XLA_Filter
        XLA_FilterIcon
        XLA_NewFilterIcon
        XLA_Grid
        XLA_IconWizard
        XLA_IconWorkingPlan
        XLA_Info
        XLA_InfoProvider
        XLA_Left
        XLA_LeftActive
        XLA_LeftBorderActive
        XLA_LeftBorderInactive
        XLA_MessageList
        XLA_MessageListIcon
        XLA_NavBlock
        XLA_NavBlockIcon
        XLA_OpenIcon
        XLA_PageBottom
        XLA_PageBottomDisabled
        XLA_PageDown
        XLA_PageDownDisabled
        XLA_PageLeft
        XLA_PageLeftDisabled
        XLA_PageLeftMost
        XLA_PageLeftMostDisabled
        XLA_PageRight
        XLA_PageRightDisabled
        XLA_PageRightMost
        XLA_PageRightMostDisabled
        XLA_PageTop
        XLA_PageTopDisabled
        XLA_PageUp
        XLA_PageUpDisabled
        XLA_PDF
        XLA_QueryIcon
        XLA_RadioButton
        XLA_RadioButtonIcon
        XLA_Refresh
        XLA_RemoveDrillDown
        XLA_Right
        XLA_RightActive
        XLA_RightBorderActive
        XLA_RightBorderInactive
        XLA_Save
        XLA_SaveAs
        XLA_Settings
        XLA_SortAscending
        XLA_SortDescending
        XLA_SortDescendingT
        XLA_TextElements
        XLA_TextElementsIcon
        XLA_ToggleActive
        XLA_TopActive
        XLA_TopInactive
        XLA_ToolsIcon
        XLA_Up
        XLA_UpActive
        XLA_UpInactive
        XLA_VariableValues
        XLA_View
        XLA_Warning
        XLA_WorkbookIcon
        XLA_NewWorkbook
        XLA_NEW
        XLA_RENAME
        XLA_Toggle_Tech
        XLA_ENUM_4
        XLA_ENUM_5
        XLA_ENUM_6
        XLA_ENUM_7
        XLA_ENUM_8
        XLA_ENUM_9
        XLA_ENUM_10


        ' Analyzer Datasource specific icons (RD; 15903)
        RD_BLOCK
        RD_CELL
        RD_CUSTOMTEXT
        RD_GROUP_DETAIL
        RD_GROUP_FOOT
        RD_GROUP_HEAD
        RD_GROUP_LEVEL
        RD_PAGEFOOTER
        RD_PAGEHEADER
        RD_QUERYFIELD
        RD_ROW
        RD_ROWPATTERN
        RD_DP_SECTION
        RD_CHART
        RD_COND_FORMAT
        RD_DATAPROVIDER
        RD_EXPANDER_COLLAPSED
        RD_REPORT_FIELDS
        RD_ENUM_7
        RD_ENUM_8
        RD_ENUM_9
        RD_ENUM_10


        ' WebApplicationDesigner
        WAD_ADD_LINE
        WAD_RENAME
        WAD_DATAPROV
        WAD_DELETE_LINE

        WAD_HELP
        WAD_LAYOUT
        WAD_NEW_DATAPROV

        WAD_OVERVIEW
        WAD_SAVE
        WAD_SAVE_AS
        WAD_WEBTEMPLATE
        WAD_XMLVIEW

        WAD_PRESENCE
        WAD_CHANGE
        WAD_CHANGE_TEXT
        WAD_SYSTEM_DESELECT
        WAD_EXTENDED_HELP
        WAD_FAVOURITES
        WAD_DISTRIBUTE
        WAD_REPLACE_WORKITEM
        WAD_WORKITEM_RESERVED
        WAD_PARAGRAPH


        ' Additional changed icons 17900
        XLA_PageDown1Page
        XLA_PageDown1PageDisabled
        XLA_PageLeft1Page
        XLA_PageLeft1PageDisabled
        XLA_PageRight1Page
        XLA_PageRight1PageDisabled
        XLA_PageUp1Page
        XLA_PageUp1PageDisabled

        ' MIND 2003 Newly introduced (segments 10-19)
        XLA2_ENUM_1
        XLA2_ENUM_2
        XLA2_ENUM_3
        XLA2_ENUM_4
        XLA2_ENUM_5
        XLA2_ENUM_6
        XLA2_ENUM_7
        XLA2_ENUM_8
        XLA2_ENUM_9
        XLA2_ENUM_10

        XLA2_ENUM_11
        XLA2_ENUM_12
        XLA2_ENUM_13
        XLA2_ENUM_14
        XLA2_ENUM_15
        XLA2_ENUM_16
        XLA2_ENUM_17
        XLA2_ENUM_18
        XLA2_ENUM_19
        XLA2_ENUM_20

        XLA2_ENUM_21
        XLA2_ENUM_22
        XLA2_ENUM_23
        XLA2_ENUM_24
        XLA2_ENUM_25
        XLA2_ENUM_26
        XLA2_ENUM_27
        XLA2_ENUM_28
        XLA2_ENUM_29
        XLA2_ENUM_30

        XLA2_ENUM_31
        XLA2_ENUM_32
        XLA2_ENUM_33
        XLA2_ENUM_34
        XLA2_ENUM_35
        XLA2_ENUM_36
        XLA2_ENUM_37
        XLA2_ENUM_38
        XLA2_ENUM_39
        XLA2_ENUM_40


        ' Additional changed icons for ET 9
        WAD_ACTIVATE
        WAD_SYSTEM_SHORTCUT

        ' ET 10 Newly introduced (Fiori-related)
        WAD_GIS
        WAD_RELATIONSHIP
        WAD_ABAP
        WAD_COLOR
        WAD_COMMAND
        WAD_INFORMATION
        WAD_FAILURE
        WAD_OPERATION
        WAD_ACTION_FAULT
        WAD_ABSENCE
        WAD_CHANGE_PASSWORD
        WAD_WORKITEM_CANCEL
        WAD_MAIN_GRID
        WAD_SNAP_TO_GRID
        WAD_OO_CLASS_EVENT
        WAD_SET_STATE
        WAD_COLLAPSE
        WAD_EXPAND
        WAD_PAW_ITEM
        WAD_NEXT_VALUE
        WAD_PREVIOUS_VALUE
        WAD_EXTRA
        WAD_WORKFLOW_ACTIVITY
        WAD_DISPLAY_TEXT
        WAD_SELECTION
        WAD_REPLACE
        WAD_ENUM_9
        WAD_ENUM_10
        WAD_ENUM_11
        WAD_ENUM_12
        WAD_ENUM_13
        WAD_ENUM_14
        WAD_ENUM_15
        WAD_ENUM_16
        WAD_ENUM_17
        WAD_ENUM_18
        WAD_ENUM_19
        WAD_ENUM_20

    End Enum

    ' Cursor definitions for graffiti drag drop style!
    Public Enum BExCursor

        ''' <summary>
        ''' Values run 0 to 8 in declaration order and are only used as Hashtable keys. Reordering
        ''' members changes the stored keys but not which cursor a member gets.
        ''' </summary>
        XLA_Drop
        XLA_DropDrillCol
        XLA_DropDrillRow
        XLA_DropExchange
        XLA_DropFilter
        XLA_DropFilterExclude
        XLA_DropPlace
        XLA_DropRemoveDrillDown
        XLA_NoDrop

    End Enum
#End Region

''' ---------------------------------------------------------------------------------------------
''' <summary>
''' See shared constructor.
''' </summary>
''' ---------------------------------------------------------------------------------------------
    Private Sub New()
        ' No instance is ever created. All state is shared and is filled by the shared constructor
        ' on first access to any shared member.
        MyBase.New()
    End Sub


#Region "New BWShared 'N' Icons"

    ''' ---------------------------------------------------------------------------------------------
    ''' <summary>
    ''' Load icons and images and cursors on initializing class. See below.
    ''' </summary>
    ''' ---------------------------------------------------------------------------------------------
    Shared Sub New()
        ' The file name table and the two ordered lists must exist before FillImageList runs,
        ' because it writes only to these three. The ImageLists are created afterwards.
        ' FillImageList must therefore call only the BExImage overloads: the Image overload writes
        ' to psSmallImageList, which is still Nothing at this point.
        psFileNames = New Hashtable
        psOrderedSmallImageList = New SortedList()
        psOrderedLargeImageList = New SortedList()
        ' A missing or unreadable resource throws here, inside the type initializer. Any first
        ' access to a shared member then fails with a TypeInitializationException, and the class
        ' stays unusable for the rest of the application domain.
        FillImageList()
        Check()
        psSmallImageList = New ImageList
        ' Fuchsia pixels in the loaded bitmaps are drawn transparent by this list.
        psSmallImageList.TransparentColor = Color.Fuchsia
        psSmallImageList.ImageSize = New Size(16, 16)
        psLargeImageList = New ImageList
        ' Images are stretched to 32 by 32 pixels when they are added to this list. The same
        ' source pictures serve both sizes.
        psLargeImageList.ImageSize = New Size(32, 32)
        psLargeImageList.TransparentColor = Color.Fuchsia

        ' Cursors are loaded after the image lists, and a missing cursor resource also aborts the
        ' type initializer.
        psCursorList = New Hashtable
        FillCursorList()

        ' assign the images/indicators to the image lists
        Dim lImageObj As Image

        ' Values come out in ascending key order, so each image lands at the ImageList position
        ' equal to its BExImage value. This only holds while the keys run 0, 1, 2 and so on
        ' without a gap, which means every enum member must be registered exactly once in
        ' FillImageList. One missing member shifts every later image down by one position.
        For Each lImageObj In psOrderedSmallImageList.Values
            psSmallImageList.Images.Add(lImageObj)
        Next

        ' The large list receives the same Image instances in the same key order, so a given index
        ' names the same picture in both lists.
        For Each lImageObj In psOrderedLargeImageList.Values
            psLargeImageList.Images.Add(lImageObj)
        Next
    End Sub


    ''' ---------------------------------------------------------------------------------------------
    ''' <summary>
    ''' So called XLA and specific (large) images are loaded from the development library.
    ''' See <c>BExImage</c> for more information about shipped images. If you change this hardcoded
    ''' resource list always change the <c>BExImage</c> enumeration.<br/>
    ''' Call always Check() to proof consistency.<br/>
    ''' Icons with no text can be stored in small and large collection. An bwurn can be
    ''' stored in large collection or small collection. This way icons can be stored from file
    ''' system without big special programming using <c>ImageListIndexOrLoadFromFile</c>.
    ''' </summary>
    ''' ---------------------------------------------------------------------------------------------
    Private Shared Sub FillImageList()

        ' The small image list...
        AddImageToImageList(BExImage.NW_ANALYZER, "OT_DUMMY.bmp")
        ' Index 0, registered just above for NW_ANALYZER, holds OT_DUMMY.bmp. That is the picture
        ' callers get whenever ImageIndex or ImageListIndexOrLoadFromFile fall back to 0.
        AddImageToImageList(BExImage.NW_QUERY_DESIGNER, "OT_DUMMY.bmp")
        AddImageToImageList(BExImage.NW_WEBAPPLICATION_DESIGNER, "OT_DUMMY.bmp")
        AddImageToImageList(BExImage.NW_GENERIC_DIALOGS, "OT_DUMMY.bmp")
        AddImageToImageList(BExImage.NW_ENUM_1, "OT_DUMMY.bmp")
        AddImageToImageList(BExImage.NW_ENUM_2, "OT_DUMMY.bmp")
        AddImageToImageList(BExImage.NW_ENUM_3, "OT_DUMMY.bmp")
        AddImageToImageList(BExImage.NW_ENUM_4, "OT_DUMMY.bmp")
        AddImageToImageList(BExImage.NW_ENUM_5, "OT_DUMMY.bmp")
        ' images for menu only
        AddImageToImageList(BExImage.CMD_COLLAPSE, "CMD_COLLAPSE.bmp")
        AddImageToImageList(BExImage.CMD_DELETE, "CMD_DELETE.bmp")
        AddImageToImageList(BExImage.CMD_EDIT_PERS_SETTINGS, "CMD_EDIT_PERS_SETTINGS.bmp")
        AddImageToImageList(BExImage.CMD_EXPAND, "CMD_EXPAND.bmp")
        AddImageToImageList(BExImage.CMD_F4_DATE, "CMD_F4_DATE.bmp")
        AddImageToImageList(BExImage.CMD_F4_GENERAL, "CMD_F4_GENERAL.bmp")
        AddImageToImageList(BExImage.CMD_HELP, "CMD_HELP.bmp")
        AddImageToImageList(BExImage.CMD_MODIFY, "CMD_MODIFY.gif")
        AddImageToImageList(BExImage.CMD_MOVE_ITEM_BOTTOM, "CMD_MOVE_ITEM_BOTTOM.bmp")
        AddImageToImageList(BExImage.CMD_MOVE_ITEM_DOWN, "CMD_MOVE_ITEM_DOWN.bmp")
        AddImageToImageList(BExImage.CMD_MOVE_ITEM_LEFT, "CMD_MOVE_ITEM_LEFT.bmp")
        AddImageToImageList(BExImage.CMD_MOVE_ITEM_RIGHT, "CMD_MOVE_ITEM_RIGHT.bmp")
        AddImageToImageList(BExImage.CMD_MOVE_ITEM_TOP, "CMD_MOVE_ITEM_TOP.bmp")
        AddImageToImageList(BExImage.CMD_MOVE_ITEM_UP, "CMD_MOVE_ITEM_UP.bmp")
        AddImageToImageList(BExImage.CMD_REFRESH, "CMD_REFRESH.bmp")
        AddImageToImageList(BExImage.CMD_RENAME, "CMD_RENAME.gif")
        ' Several enum values reuse one resource name. Each call decodes its own Image, and a
        ' lookup by this name can return any of the keys that share it.
        AddImageToImageList(BExImage.CMD_SAVE, "TLB_STD_SAVE.bmp")
        AddImageToImageList(BExImage.CMD_SAVE_AS, "TLB_STD_SAVE_AS.bmp")
        AddImageToImageList(BExImage.CMD_SEARCH, "CMD_SEARCH.bmp")
        AddImageToImageList(BExImage.CMD_SEARCH_EXT, "CMD_SEARCH_EXT.bmp")
        AddImageToImageList(BExImage.CMD_SHOW_PROPERTIES, "CMD_SHOW_PROPERTIES.bmp")
        AddImageToImageList(BExImage.CMD_TOGGLE_KEYTEXT_DISPLAY, "CMD_TOGGLE_KEYTEXT_DISPLAY.bmp")
        AddImageToImageList(BExImage.CMD_SORT_UNDEFINED, "CMD_SORT_UNDEFINED.bmp")
        AddImageToImageList(BExImage.CMD_SORT_ASCENDING, "CMD_SORT_ASCENDING.bmp")
        AddImageToImageList(BExImage.CMD_SORT_DESCENDING, "CMD_SORT_DESCENDING.bmp")
        AddImageToImageList(BExImage.CMD_F4_GENERAL1, "CMD_F4_GENERAL1.bmp")
        ' Each placeholder gets its own decoded copy of OT_DUMMY.bmp so that its value still owns
        ' a slot. Many keys then share this one file name in the name table.
        AddImageToImageList(BExImage.CMD_ENUM_5, "OT_DUMMY.bmp")
        AddImageToImageList(BExImage.CMD_ENUM_6, "OT_DUMMY.bmp")
        AddImageToImageList(BExImage.CMD_ENUM_7, "OT_DUMMY.bmp")
        AddImageToImageList(BExImage.CMD_ENUM_8, "OT_DUMMY.bmp")
        AddImageToImageList(BExImage.CMD_ENUM_9, "OT_DUMMY.bmp")
        AddImageToImageList(BExImage.CMD_ENUM_10, "OT_DUMMY.bmp")
        ' images for object types
        AddImageToImageList(BExImage.OT_DUMMY, "OT_DUMMY.bmp")
        ' Resource names are matched exactly, so the upper-case extension must match the embedded
        ' resource's name as it stands.
        AddImageToImageList(BExImage.OT_EXCEL_WORKSHEET, "OT_EXCEL_WORKSHEET.BMP")
        AddImageToImageList(BExImage.OT_FOLDER, "OT_FOLDER.bmp")
        AddImageToImageList(BExImage.OT_FOLDER_DUMMY, "OT_FOLDER_DUMMY.bmp")
        AddImageToImageList(BExImage.OT_FOLDER_INFOAREA, "OT_FOLDER_INFOAREA.bmp")
        AddImageToImageList(BExImage.OT_FOLDER_INFOCUBE, "OT_FOLDER_INFOCUBE.bmp")
        AddImageToImageList(BExImage.OT_FOLDER_QUERY, "OT_FOLDER_QUERY.bmp")
        AddImageToImageList(BExImage.OT_INFOAREA, "OT_INFOAREA.bmp")
        AddImageToImageList(BExImage.OT_INFOCUBE, "OT_INFOCUBE.bmp")
        AddImageToImageList(BExImage.OT_INFOSET, "OT_INFOSET.bmp")
        AddImageToImageList(BExImage.OT_MULTIPROV, "OT_MULTIPROV.bmp")
        AddImageToImageList(BExImage.OT_COMPPROV, "OT_COMPPROV.gif")
        AddImageToImageList(BExImage.OT_LOG_PARTITIONED_OBJ, "OT_LOG_PARTITIONED_OBJ.gif")
        AddImageToImageList(BExImage.OT_ODSVIEW, "OT_ODSVIEW.gif")
        AddImageToImageList(BExImage.OT_ADSO, "OT_ADSO.gif")
        AddImageToImageList(BExImage.OT_HYBRID_PROVIDER, "OT_HYBR.gif")
        AddImageToImageList(BExImage.OT_PLANNING_FUNCTION, "OT_PLANNING_FUNCTION.bmp")
        AddImageToImageList(BExImage.OT_PLANNING_SEQUENCE, "OT_PLANNING_SEQUENCE.bmp")
        AddImageToImageList(BExImage.OT_QUERY, "OT_QUERY.bmp")
        AddImageToImageList(BExImage.OT_QUERYVIEW, "OT_QUERYVIEW.gif")
        AddImageToImageList(BExImage.OT_REPORT, "OT_REPORT.bmp")
        AddImageToImageList(BExImage.OT_VARIABLE, "OT_VARIABLE.bmp")
        AddImageToImageList(BExImage.OT_WEBITEM, "OT_WEBITEM.bmp")
        AddImageToImageList(BExImage.OT_WEBTEMPLATE, "OT_WEBTEMPLATE.bmp")
        AddImageToImageList(BExImage.OT_AGGR_LEVEL, "OT_AGGR_LEVEL.bmp")
        AddImageToImageList(BExImage.OT_ODSOBJECT, "OT_ODSOBJECT.bmp")
        AddImageToImageList(BExImage.OT_INFOOBJECT, "OT_INFOOBJECT.bmp")
        AddImageToImageList(BExImage.OT_R3_INFOSET, "OT_R3_INFOSET.bmp")
        AddImageToImageList(BExImage.OT_FILTER, "OT_FILTER.bmp")
        AddImageToImageList(BExImage.OT_CRYSTAL_REPORTS, "OT_CRYSTALREPORTS.bmp")
        AddImageToImageList(BExImage.OT_XCELSIUS, "OT_XCELSIUS.bmp")
        AddImageToImageList(BExImage.OT_ENUM_8, "OT_DUMMY.bmp")
        AddImageToImageList(BExImage.OT_ENUM_9, "OT_DUMMY.bmp")
        AddImageToImageList(BExImage.OT_ENUM_10, "OT_DUMMY.bmp")

        ' add additional enums for selecting single objects (not plural)
        AddImageToImageList(BExImage.OT_3X_TEMPLATE, "OT_3X_TEMPLATE.gif")
        AddImageToImageList(BExImage.OT_AGGREGATES, "OT_AGGREGATES.gif")
        AddImageToImageList(BExImage.OT_ANALYTICAL_PROCESS, "OT_ANALYTICAL_PROCESS.gif")
        AddImageToImageList(BExImage.OT_BI_ITEM_SAPGUI, "OT_BI_ITEM_SAPGUI.gif")
        AddImageToImageList(BExImage.OT_BI_TEMPLATE_SAPGUI, "OT_BI_TEMPLATE_SAPGUI.gif")
        AddImageToImageList(BExImage.OT_BROADCAST_SETTING, "OT_BROADCAST_SETTING.gif")
        AddImageToImageList(BExImage.OT_CRYSTAL_REPORT_SAPGUI, "OT_CRYSTAL_REPORT_SAPGUI.gif")
        AddImageToImageList(BExImage.OT_CURRENCY_TRANSLATION, "OT_CURRENCY_TRANSLATION.gif")
        AddImageToImageList(BExImage.OT_DATA_TRANSFER_PROCESS, "OT_DATA_TRANSFER_PROCESS.gif")
        AddImageToImageList(BExImage.OT_EXCEL_WORKBOOK, "OT_EXCEL_WORKBOOK.gif")
        AddImageToImageList(BExImage.OT_INFOPACKAGE, "OT_INFOPACKAGE.gif")
        AddImageToImageList(BExImage.OT_KPI_DEFINITION, "OT_KPI_DEFINITION.gif")
        AddImageToImageList(BExImage.OT_PLANNING_SEQUENCE_SAPGUI, "OT_PLANNING_SEQUENCE_SAPGUI.gif")
        AddImageToImageList(BExImage.OT_PLANNING_SERVICE_SAPGUI, "OT_PLANNING_SERVICE_SAPGUI.gif")
        AddImageToImageList(BExImage.OT_REPORT_REPORT_INTERFACE, "OT_REPORT_REPORT_INTERFACE.gif")
        AddImageToImageList(BExImage.OT_REPORTING_AGENT, "OT_REPORTING_AGENT.gif")
        AddImageToImageList(BExImage.OT_UNIT_TRANSLATION, "OT_UNIT_TRANSLATION.gif")
        AddImageToImageList(BExImage.OT_WD_COMP, "OT_WD_COMP.gif")
        AddImageToImageList(BExImage.OT_WD_APPL, "OT_WD_APPL.gif")
        AddImageToImageList(BExImage.OT_AO_EXCEL, "OT_AO_EXCEL.gif")
        AddImageToImageList(BExImage.OT_AO_PPT, "OT_AO_PPT.gif")

        ' Status Manager images
        AddImageToImageList(BExImage.SM_ABORT, "SM_ABORT.bmp")
        AddImageToImageList(BExImage.SM_ERROR, "SM_ERROR.bmp")
        AddImageToImageList(BExImage.SM_INFORMATION, "SM_INFORMATION.bmp")
        AddImageToImageList(BExImage.SM_LOADING, "SM_LOADING.bmp")
        AddImageToImageList(BExImage.SM_WARNING, "SM_WARNING.bmp")

        ' Status Manager Toolbar images
        AddImageToImageList(BExImage.SM_ABORT_T, "SM_ABORT_T.gif")
        AddImageToImageList(BExImage.SM_ERROR_T, "SM_ERROR_T.gif")
        AddImageToImageList(BExImage.SM_INFORMATION_T, "SM_INFORMATION_T.gif")
        AddImageToImageList(BExImage.SM_WARNING_T, "SM_WARNING_T.gif")

        AddImageToImageList(BExImage.SM_ENUM_5, "OT_DUMMY.bmp")
        AddImageToImageList(BExImage.SM_ENUM_6, "OT_DUMMY.bmp")
        AddImageToImageList(BExImage.SM_ENUM_7, "OT_DUMMY.bmp")
        AddImageToImageList(BExImage.SM_ENUM_8, "OT_DUMMY.bmp")
        AddImageToImageList(BExImage.SM_ENUM_9, "OT_DUMMY.bmp")
        AddImageToImageList(BExImage.SM_ENUM_10, "OT_DUMMY.bmp")
        ' images for variable types
        AddImageToImageList(BExImage.ST_INTERVAL_FIX_EQ_EX, "ST_INTERVAL_FIX_EQ_EX.bmp")
        AddImageToImageList(BExImage.ST_INTERVAL_FIX_EQ_IN, "ST_INTERVAL_FIX_EQ_IN.bmp")
        AddImageToImageList(BExImage.ST_INTERVAL_VAR_EQ_EX, "ST_INTERVAL_VAR_EQ_EX.bmp")
        AddImageToImageList(BExImage.ST_INTERVAL_VAR_EQ_IN, "ST_INTERVAL_VAR_EQ_IN.bmp")
        AddImageToImageList(BExImage.ST_NODE_FIX_EQ_EX, "ST_NODE_FIX_EQ_EX.bmp")
        AddImageToImageList(BExImage.ST_NODE_FIX_EQ_IN, "ST_NODE_FIX_EQ_IN.bmp")
        AddImageToImageList(BExImage.ST_NODE_VAR_EQ_EX, "ST_NODE_VAR_EQ_EX.bmp")
        AddImageToImageList(BExImage.ST_NODE_VAR_EQ_IN, "ST_NODE_VAR_EQ_IN.bmp")
        AddImageToImageList(BExImage.ST_VALUE_FIX_EQ_EX, "ST_VALUE_FIX_EQ_EX.bmp")
        AddImageToImageList(BExImage.ST_VALUE_FIX_EQ_IN, "ST_VALUE_FIX_EQ_IN.bmp")
        AddImageToImageList(BExImage.ST_VALUE_FIX_GE_IN, "ST_VALUE_FIX_GE_IN.bmp")
        AddImageToImageList(BExImage.ST_VALUE_FIX_GT_IN, "ST_VALUE_FIX_GT_IN.bmp")
        AddImageToImageList(BExImage.ST_VALUE_FIX_LE_IN, "ST_VALUE_FIX_LE_IN.bmp")
        AddImageToImageList(BExImage.ST_VALUE_FIX_LT_IN, "ST_VALUE_FIX_LT_IN.bmp")
        AddImageToImageList(BExImage.ST_VALUE_VAR_EQ_EX, "ST_VALUE_VAR_EQ_EX.bmp")
        AddImageToImageList(BExImage.ST_VALUE_VAR_EQ_IN, "ST_VALUE_VAR_EQ_IN.bmp")
        AddImageToImageList(BExImage.ST_VALUE_VAR_GE_IN, "ST_VALUE_VAR_GE_IN.bmp")
        AddImageToImageList(BExImage.ST_VALUE_VAR_GT_IN, "ST_VALUE_VAR_GT_IN.bmp")
        AddImageToImageList(BExImage.ST_VALUE_VAR_LE_IN, "ST_VALUE_VAR_LE_IN.bmp")
        AddImageToImageList(BExImage.ST_VALUE_VAR_LT_IN, "ST_VALUE_VAR_LT_IN.bmp")
        AddImageToImageList(BExImage.ST_VALUE_FIX_CP_IN, "ST_VALUE_FIX_CP_IN.bmp")
        AddImageToImageList(BExImage.ST_VALUE_FIX_NP_IN, "ST_VALUE_FIX_NP_IN.bmp")
        AddImageToImageList(BExImage.ST_VALUE_FIX_CP_EX, "ST_VALUE_FIX_CP_EX.bmp")
        AddImageToImageList(BExImage.ST_ENUM_1, "OT_DUMMY.bmp")
        AddImageToImageList(BExImage.ST_ENUM_2, "OT_DUMMY.bmp")
        AddImageToImageList(BExImage.ST_ENUM_3, "OT_DUMMY.bmp")
        AddImageToImageList(BExImage.ST_ENUM_4, "OT_DUMMY.bmp")
        AddImageToImageList(BExImage.ST_ENUM_5, "OT_DUMMY.bmp")
        AddImageToImageList(BExImage.ST_ENUM_6, "OT_DUMMY.bmp")
        AddImageToImageList(BExImage.ST_ENUM_7, "OT_DUMMY.bmp")
        ' Std toolbar
        AddImageToImageList(BExImage.TLB_STD_CHECK, "TLB_STD_CHECK.bmp")
        AddImageToImageList(BExImage.TLB_STD_COPY, "TLB_STD_COPY.bmp")
        AddImageToImageList(BExImage.TLB_STD_CUT, "TLB_STD_CUT.bmp")
        AddImageToImageList(BExImage.TLB_STD_DELETE, "TLB_STD_DELETE.bmp")
        AddImageToImageList(BExImage.TLB_STD_EXECWEB, "TLB_STD_EXECWEB.bmp")
        AddImageToImageList(BExImage.TLB_STD_NEW, "TLB_STD_NEW.bmp")
        AddImageToImageList(BExImage.TLB_STD_OPEN, "TLB_STD_OPEN.bmp")
        AddImageToImageList(BExImage.TLB_STD_PASTE, "TLB_STD_PASTE.bmp")
        AddImageToImageList(BExImage.TLB_STD_REDO, "TLB_STD_REDO.bmp")
        AddImageToImageList(BExImage.TLB_STD_SAVE, "TLB_STD_SAVE.bmp")
        AddImageToImageList(BExImage.TLB_STD_SAVE_AS, "TLB_STD_SAVE_AS.bmp")
        AddImageToImageList(BExImage.TLB_STD_UNDO, "TLB_STD_UNDO.bmp")
        AddImageToImageList(BExImage.TLB_STD_SAVE_ALL, "TLB_STD_SAVE_ALL.bmp")
        AddImageToImageList(BExImage.TLB_STD_ENUM_2, "OT_DUMMY.bmp")
        AddImageToImageList(BExImage.TLB_STD_ENUM_3, "OT_DUMMY.bmp")
        AddImageToImageList(BExImage.TLB_STD_ENUM_4, "OT_DUMMY.bmp")
        AddImageToImageList(BExImage.TLB_STD_ENUM_5, "OT_DUMMY.bmp")
        AddImageToImageList(BExImage.TLB_STD_ENUM_6, "OT_DUMMY.bmp")
        AddImageToImageList(BExImage.TLB_STD_ENUM_7, "OT_DUMMY.bmp")
        AddImageToImageList(BExImage.TLB_STD_ENUM_8, "OT_DUMMY.bmp")
        AddImageToImageList(BExImage.TLB_STD_ENUM_9, "OT_DUMMY.bmp")
        AddImageToImageList(BExImage.TLB_STD_ENUM_10, "OT_DUMMY.bmp")
        ' Fmt toolbar
        AddImageToImageList(BExImage.TLB_FMT_ALIGN_BOTTOM, "TLB_FMT_ALIGN_BOTTOM.bmp")
        ' The format entries are called in a different order from the enum. That is harmless,
        ' because the SortedList key, not the call order, decides each image's index.
        AddImageToImageList(BExImage.TLB_FMT_ALIGN_CENTER, "TLB_FMT_ALIGN_CENTER.bmp")
        AddImageToImageList(BExImage.TLB_FMT_ALIGN_LEFT, "TLB_FMT_ALIGN_LEFT.bmp")
        AddImageToImageList(BExImage.TLB_FMT_ALIGN_RIGHT, "TLB_FMT_ALIGN_RIGHT.bmp")
        AddImageToImageList(BExImage.TLB_FMT_ALIGN_TOP, "TLB_FMT_ALIGN_TOP.bmp")
        AddImageToImageList(BExImage.TLB_FMT_ALIGN_VCENTER, "TLB_FMT_ALIGN_VCENTER.bmp")
        AddImageToImageList(BExImage.TLB_FMT_BOLD, "TLB_FMT_BOLD.bmp")
        AddImageToImageList(BExImage.TLB_FMT_BORDER_BOTTOM, "TLB_FMT_BORDER_BOTTOM.bmp")
        AddImageToImageList(BExImage.TLB_FMT_BORDER_INSIDE, "TLB_FMT_BORDER_INSIDE.bmp")
        AddImageToImageList(BExImage.TLB_FMT_BORDER_LEFT, "TLB_FMT_BORDER_LEFT.bmp")
        AddImageToImageList(BExImage.TLB_FMT_BORDER_NONE, "TLB_FMT_BORDER_NONE.bmp")
        AddImageToImageList(BExImage.TLB_FMT_BORDER_OUTSIDE, "TLB_FMT_BORDER_OUTSIDE.bmp")
        AddImageToImageList(BExImage.TLB_FMT_BORDER_RIGHT, "TLB_FMT_BORDER_RIGHT.bmp")
        AddImageToImageList(BExImage.TLB_FMT_BORDER_TOP, "TLB_FMT_BORDER_TOP.bmp")
        AddImageToImageList(BExImage.TLB_FMT_FONT_COLOR, "TLB_FMT_FONT_COLOR.bmp")
        AddImageToImageList(BExImage.TLB_FMT_ITALIC, "TLB_FMT_ITALIC.bmp")
        AddImageToImageList(BExImage.TLB_FMT_MERGE, "TLB_MERGE.gif")
        AddImageToImageList(BExImage.TLB_FMT_TRANSFER_FORMAT, "TLB_FORMAT_BRUSH.bmp")
        AddImageToImageList(BExImage.TLB_FMT_UNDERLINE, "TLB_FMT_UNDERLINE.bmp")
        AddImageToImageList(BExImage.TLB_FMT_FILL_COLOR, "TLB_FMT_FILL_COLOR.bmp")
        AddImageToImageList(BExImage.TLB_FMT_ENUM_1, "OT_DUMMY.bmp")
        AddImageToImageList(BExImage.TLB_FMT_ENUM_2, "OT_DUMMY.bmp")
        AddImageToImageList(BExImage.TLB_FMT_ENUM_3, "OT_DUMMY.bmp")
        AddImageToImageList(BExImage.TLB_FMT_ENUM_4, "OT_DUMMY.bmp")
        AddImageToImageList(BExImage.TLB_FMT_ENUM_5, "OT_DUMMY.bmp")
        AddImageToImageList(BExImage.TLB_FMT_ENUM_6, "OT_DUMMY.bmp")
        AddImageToImageList(BExImage.TLB_FMT_ENUM_7, "OT_DUMMY.bmp")
        AddImageToImageList(BExImage.TLB_FMT_ENUM_8, "OT_DUMMY.bmp")
        AddImageToImageList(BExImage.TLB_FMT_ENUM_9, "OT_DUMMY.bmp")
        AddImageToImageList(BExImage.TLB_FMT_ENUM_10, "OT_DUMMY.bmp")
        ' Open Selection dlg tbr
        AddImageToImageList(BExImage.TLB_OSD_ADD_TO_FAVOS, "TLB_OSD_ADD_TO_FAVOS.bmp")
        AddImageToImageList(BExImage.TLB_OSD_CREATE_FOLDER, "TLB_OSD_CREATE_FOLDER.bmp")
        AddImageToImageList(BExImage.TLB_OSD_FOLDER_UP, "TLB_OSD_FOLDER_UP.bmp")
        AddImageToImageList(BExImage.TLB_OSD_TOGGLE_VIEWS, "TLB_OSD_TOGGLE_VIEWS.bmp")
        AddImageToImageList(BExImage.TLB_OSD_VIEW_DETAILS, "TLB_OSD_VIEW_DETAILS.bmp")
        AddImageToImageList(BExImage.TLB_OSD_VIEW_LIST, "TLB_OSD_VIEW_LIST.bmp")
        AddImageToImageList(BExImage.TLB_OSD_VIEW_PROPERTIES, "TLB_OSD_VIEW_PROPERTIES.bmp")
        AddImageToImageList(BExImage.TLB_OSD_ENUM_1, "OT_DUMMY.bmp")
        AddImageToImageList(BExImage.TLB_OSD_ENUM_2, "OT_DUMMY.bmp")
        AddImageToImageList(BExImage.TLB_OSD_ENUM_3, "OT_DUMMY.bmp")
        AddImageToImageList(BExImage.TLB_OSD_ENUM_4, "OT_DUMMY.bmp")
        AddImageToImageList(BExImage.TLB_OSD_ENUM_5, "OT_DUMMY.bmp")
        AddImageToImageList(BExImage.TLB_OSD_ENUM_6, "OT_DUMMY.bmp")
        AddImageToImageList(BExImage.TLB_OSD_ENUM_7, "OT_DUMMY.bmp")
        AddImageToImageList(BExImage.TLB_OSD_ENUM_8, "OT_DUMMY.bmp")
        AddImageToImageList(BExImage.TLB_OSD_ENUM_9, "OT_DUMMY.bmp")
        AddImageToImageList(BExImage.TLB_OSD_ENUM_10, "OT_DUMMY.bmp")
        ' New Query toolbar icons for toolbar
        AddImageToImageList(BExImage.TLB_QDV_CELLS, "TLB_QDV_CELLS.bmp")
        AddImageToImageList(BExImage.TLB_QDV_CONDITIONS, "TLB_QDV_CONDITIONS.bmp")
        AddImageToImageList(BExImage.TLB_QDV_DOCUMENTS, "TLB_QDV_DOCUMENTS.bmp")
        AddImageToImageList(BExImage.TLB_QDV_EXCEPTIONS, "TLB_QDV_EXCEPTIONS.bmp")
        AddImageToImageList(BExImage.TLB_QDV_FILTER, "TLB_QDV_FILTER.bmp")
        AddImageToImageList(BExImage.TLB_QDV_INFOCUBE, "TLB_QDV_INFOCUBE.bmp")
        AddImageToImageList(BExImage.TLB_QDV_MESSAGES, "TLB_QDV_MESSAGES.bmp")
        AddImageToImageList(BExImage.TLB_QDV_PIVOT_VIEW, "TLB_QDV_PIVOT_VIEW.bmp")
        AddImageToImageList(BExImage.TLB_QDV_PROPERTIES, "TLB_QDV_PROPERTIES.bmp")
        AddImageToImageList(BExImage.TLB_QDV_QUERY_PROPS, "TLB_QDV_QUERY_PROPS.bmp")
        AddImageToImageList(BExImage.TLB_QDV_REFERENCE_LIST, "TLB_QDV_REFERENCE_LIST.bmp")
        AddImageToImageList(BExImage.TLB_QDV_SEARCH_RESULT, "TLB_QDV_SEARCH_RESULT.bmp")
        AddImageToImageList(BExImage.TLB_QDV_TABULAR_VIEW, "TLB_QDV_TABULAR_VIEW.bmp")
        AddImageToImageList(BExImage.TLB_QDV_TASKS, "TLB_QDV_TASKS.bmp")
        AddImageToImageList(BExImage.TLB_QDV_ENUM_1, "OT_DUMMY.bmp")
        AddImageToImageList(BExImage.TLB_QDV_ENUM_2, "OT_DUMMY.bmp")
        AddImageToImageList(BExImage.TLB_QDV_ENUM_3, "OT_DUMMY.bmp")
        AddImageToImageList(BExImage.TLB_QDV_ENUM_4, "OT_DUMMY.bmp")
        AddImageToImageList(BExImage.TLB_QDV_ENUM_5, "OT_DUMMY.bmp")
        AddImageToImageList(BExImage.TLB_QDV_ENUM_6, "OT_DUMMY.bmp")
        AddImageToImageList(BExImage.TLB_QDV_ENUM_7, "OT_DUMMY.bmp")
        AddImageToImageList(BExImage.TLB_QDV_ENUM_8, "OT_DUMMY.bmp")
        AddImageToImageList(BExImage.TLB_QDV_ENUM_9, "OT_DUMMY.bmp")
        AddImageToImageList(BExImage.TLB_QDV_ENUM_10, "OT_DUMMY.bmp")
        ' report toolbar
        AddImageToImageList(BExImage.TLB_RD_ALIGN_COLUMNS, "RD_ALIGN_COLUMNS.gif")
        AddImageToImageList(BExImage.TLB_RD_FORMAT_BRUSH, "RD_FORMAT_BRUSH.bmp")
        AddImageToImageList(BExImage.TLB_RD_INSERT_SECTION, "RD_INSERT_SECTION.gif")
        AddImageToImageList(BExImage.TLB_RD_PRINT_PREVIEW, "CMD_PRINT_PREVIEW.bmp")
        AddImageToImageList(BExImage.TLB_RD_INSERT_DP_SECTION, "RD_INSERT_DP_SECTION.bmp")
        AddImageToImageList(BExImage.TLB_RD_ENUM_2, "OT_DUMMY.bmp")
        AddImageToImageList(BExImage.TLB_RD_ENUM_3, "OT_DUMMY.bmp")
        AddImageToImageList(BExImage.TLB_RD_ENUM_4, "OT_DUMMY.bmp")
        AddImageToImageList(BExImage.TLB_RD_ENUM_5, "OT_DUMMY.bmp")
        AddImageToImageList(BExImage.TLB_RD_ENUM_6, "OT_DUMMY.bmp")
        AddImageToImageList(BExImage.TLB_RD_ENUM_7, "OT_DUMMY.bmp")
        AddImageToImageList(BExImage.TLB_RD_ENUM_8, "OT_DUMMY.bmp")
        AddImageToImageList(BExImage.TLB_RD_ENUM_9, "OT_DUMMY.bmp")
        AddImageToImageList(BExImage.TLB_RD_ENUM_10, "OT_DUMMY.bmp")
        ' wad toolbar
        AddImageToImageList(BExImage.TLB_WAD_ANYTAG, "TLB_WAD_ANYTAG.gif")
        AddImageToImageList(BExImage.TLB_WAD_DIV, "TLB_WAD_DIV.gif")
        AddImageToImageList(BExImage.TLB_WAD_HTMLTABLE, "TLB_WAD_HTMLTABLE.gif")
        AddImageToImageList(BExImage.TLB_WAD_HYPLINK, "TLB_WAD_HYPLINK.gif")
        AddImageToImageList(BExImage.TLB_WAD_IMAGE, "TLB_WAD_IMAGE.gif")
        AddImageToImageList(BExImage.TLB_WAD_LANGDEPTEXT, "TLB_WAD_LANGDEPTEXT.gif")
        AddImageToImageList(BExImage.TLB_WAD_SPAN, "TLB_WAD_SPAN.gif")
        AddImageToImageList(BExImage.TLB_WAD_ENUM_11, "OT_DUMMY.bmp")
        AddImageToImageList(BExImage.TLB_WAD_ENUM_12, "OT_DUMMY.bmp")
        AddImageToImageList(BExImage.TLB_WAD_ENUM_13, "OT_DUMMY.bmp")
        AddImageToImageList(BExImage.TLB_WAD_ENUM_14, "OT_DUMMY.bmp")
        AddImageToImageList(BExImage.TLB_WAD_ENUM_15, "OT_DUMMY.bmp")
        AddImageToImageList(BExImage.TLB_WAD_ENUM_16, "OT_DUMMY.bmp")
        AddImageToImageList(BExImage.TLB_WAD_ENUM_17, "OT_DUMMY.bmp")
        AddImageToImageList(BExImage.TLB_WAD_ENUM_18, "OT_DUMMY.bmp")
        AddImageToImageList(BExImage.TLB_WAD_ENUM_19, "OT_DUMMY.bmp")
        AddImageToImageList(BExImage.TLB_WAD_ENUM_20, "OT_DUMMY.bmp")
        AddImageToImageList(BExImage.TLB_WAD_CORR_FMT, "WAD_CORR_FMT.bmp")
        AddImageToImageList(BExImage.TLB_WAD_TXT_BACKGRD, "WAD_TXT_BACKGRD.bmp")
        AddImageToImageList(BExImage.TLB_WAD_VALIDATE_SERV, "WAD_VALIDATE_SERV.bmp")
        ' TLB_STD_CHECK.bmp is registered under three keys (TLB_STD_CHECK, TLB_WAD_VERIFY,
        ' QD_CHECK). A reverse lookup of that name can land on any of them.
        AddImageToImageList(BExImage.TLB_WAD_VERIFY, "TLB_STD_CHECK.bmp")
        AddImageToImageList(BExImage.TLB_WAD_ENUM_1, "OT_DUMMY.bmp")
        AddImageToImageList(BExImage.TLB_WAD_ENUM_2, "OT_DUMMY.bmp")
        AddImageToImageList(BExImage.TLB_WAD_ENUM_3, "OT_DUMMY.bmp")
        AddImageToImageList(BExImage.TLB_WAD_ENUM_4, "OT_DUMMY.bmp")
        AddImageToImageList(BExImage.TLB_WAD_ENUM_5, "OT_DUMMY.bmp")
        AddImageToImageList(BExImage.TLB_WAD_ENUM_6, "OT_DUMMY.bmp")
        AddImageToImageList(BExImage.TLB_WAD_ENUM_7, "OT_DUMMY.bmp")
        AddImageToImageList(BExImage.TLB_WAD_ENUM_8, "OT_DUMMY.bmp")
        AddImageToImageList(BExImage.TLB_WAD_ENUM_9, "OT_DUMMY.bmp")
        AddImageToImageList(BExImage.TLB_WAD_ENUM_10, "OT_DUMMY.bmp")
        ' object view
        AddImageToImageList(BExImage.OS_OBJVIEW_FAVOS, "OS_OBJVIEW_FAVOS.bmp")
        AddImageToImageList(BExImage.OS_OBJVIEW_FOLDER, "OS_OBJVIEW_FOLDER.bmp")
        AddImageToImageList(BExImage.OS_OBJVIEW_HISTORY, "OS_OBJVIEW_HISTORY.bmp")
        AddImageToImageList(BExImage.OS_OBJVIEW_INFOAREA, "OS_OBJVIEW_INFOAREA.bmp")
        AddImageToImageList(BExImage.OS_OBJVIEW_ROLES, "OS_OBJVIEW_ROLES.bmp")
        AddImageToImageList(BExImage.OS_OBJVIEW_SEARCH, "OS_OBJVIEW_SEARCH.bmp")
        AddImageToImageList(BExImage.OS_ENUM_1, "OT_DUMMY.bmp")
        AddImageToImageList(BExImage.OS_ENUM_2, "OT_DUMMY.bmp")
        AddImageToImageList(BExImage.OS_ENUM_3, "OT_DUMMY.bmp")
        AddImageToImageList(BExImage.OS_ENUM_4, "OT_DUMMY.bmp")
        AddImageToImageList(BExImage.OS_ENUM_5, "OT_DUMMY.bmp")
        AddImageToImageList(BExImage.OS_ENUM_6, "OT_DUMMY.bmp")
        AddImageToImageList(BExImage.OS_ENUM_7, "OT_DUMMY.bmp")
        AddImageToImageList(BExImage.OS_ENUM_8, "OT_DUMMY.bmp")
        AddImageToImageList(BExImage.OS_ENUM_9, "OT_DUMMY.bmp")
        AddImageToImageList(BExImage.OS_ENUM_10, "OT_DUMMY.bmp")
        ' selector images
        AddImageToImageList(BExImage.SEL_EXCLUDE, "SEL_EXCLUDE.bmp")
        AddImageToImageList(BExImage.SEL_INCLUDE, "SEL_INCLUDE.bmp")
        AddImageToImageList(BExImage.SEL_VAROFFSET, "SEL_VAROFFSET.bmp")
        AddImageToImageList(BExImage.SEL_ENUM_1, "OT_DUMMY.bmp")
        AddImageToImageList(BExImage.SEL_ENUM_2, "OT_DUMMY.bmp")
        AddImageToImageList(BExImage.SEL_ENUM_3, "OT_DUMMY.bmp")
        AddImageToImageList(BExImage.SEL_ENUM_4, "OT_DUMMY.bmp")
        AddImageToImageList(BExImage.SEL_ENUM_5, "OT_DUMMY.bmp")
        AddImageToImageList(BExImage.SEL_ENUM_6, "OT_DUMMY.bmp")
        AddImageToImageList(BExImage.SEL_ENUM_7, "OT_DUMMY.bmp")
        AddImageToImageList(BExImage.SEL_ENUM_8, "OT_DUMMY.bmp")
        AddImageToImageList(BExImage.SEL_ENUM_9, "OT_DUMMY.bmp")
        AddImageToImageList(BExImage.SEL_ENUM_10, "OT_DUMMY.bmp")
        ' QueryDesigner images
        AddImageToImageList(BExImage.QD_ALERT, "QD_ALERT.bmp")
        AddImageToImageList(BExImage.QD_BIW_REF_STRUCTURE, "QD_BIW_REF_STRUCTURE.bmp")
        AddImageToImageList(BExImage.QD_CHARACTERISTICS_ACT, "QD_CHARACTERISTICS_ACT.bmp")
        AddImageToImageList(BExImage.QD_CHARACTERISTICS_FML, "QD_CHARACTERISTICS_FML.bmp")
        AddImageToImageList(BExImage.QD_CHARACTERISTICS_HIER, "QD_CHARACTERISTICS_HIER.bmp")
        AddImageToImageList(BExImage.QD_CHARACTERISTICS_INA, "QD_CHARACTERISTICS_INA.bmp")
        AddImageToImageList(BExImage.QD_CHECK, "TLB_STD_CHECK.bmp")
        AddImageToImageList(BExImage.QD_CLOSED_FOLDER, "QD_CLOSED_FOLDER.bmp")
        AddImageToImageList(BExImage.QD_DATA_AREA_COLLAPSE, "QD_DATA_AREA_COLLAPSE.bmp")
        AddImageToImageList(BExImage.QD_DATA_AREA_EXPAND, "QD_DATA_AREA_EXPAND.bmp")
        AddImageToImageList(BExImage.QD_DESELECT_ALL, "QD_DESELECT_ALL.bmp")
        AddImageToImageList(BExImage.QD_DIALOGHELPACTIV, "QD_DIALOGHELPACTIV.bmp")
        AddImageToImageList(BExImage.QD_DIMENSION, "QD_DIMENSION.bmp")
        AddImageToImageList(BExImage.QD_DISPLAY, "QD_DISPLAY.bmp")
        AddImageToImageList(BExImage.QD_ELEMENT, "QD_ELEMENT.bmp")
        AddImageToImageList(BExImage.QD_EQUAL, "QD_EQUAL.bmp")
        AddImageToImageList(BExImage.QD_INSERT_FAVORITES, "QD_INSERT_FAVORITES.bmp")
        AddImageToImageList(BExImage.QD_IO_ATTRIBUTE, "QD_IO_ATTRIBUTE.bmp")
        AddImageToImageList(BExImage.QD_IO_PREDEFINED_VALUE, "QD_IO_PREDEFINED_VALUE.bmp")
        AddImageToImageList(BExImage.QD_KEYFIGURE_ACT, "QD_KEYFIGURE_ACT.bmp")
        AddImageToImageList(BExImage.QD_KEYFIGURE_FML, "QD_KEYFIGURE_FML.bmp")
        AddImageToImageList(BExImage.QD_KEYFIGURE_INA, "QD_KEYFIGURE_INA.bmp")
        AddImageToImageList(BExImage.QD_NEXT_OBJECT, "QD_NEXT_OBJECT.bmp")
        AddImageToImageList(BExImage.QD_NEXT_PAGE, "QD_NEXT_PAGE.bmp")
        AddImageToImageList(BExImage.QD_OPEN_FOLDER, "QD_OPEN_FOLDER.bmp")
        AddImageToImageList(BExImage.QD_OTHER_OBJECT, "QD_OTHER_OBJECT.bmp")
        AddImageToImageList(BExImage.QD_POSITION_HR, "QD_POSITION_HR.bmp")
        AddImageToImageList(BExImage.QD_RANKING, "QD_RANKING.bmp")
        AddImageToImageList(BExImage.QD_SAP, "QD_SAP.bmp")
        AddImageToImageList(BExImage.QD_STRUCTURE, "QD_STRUCTURE.bmp")
        AddImageToImageList(BExImage.QD_SYSTEM_CANCEL, "QD_SYSTEM_CANCEL.bmp")
        AddImageToImageList(BExImage.QD_SYSTEM_OKAY, "QD_SYSTEM_OKAY.bmp")
        AddImageToImageList(BExImage.QD_SYSTEM_USER_MENU, "QD_SYSTEM_USER_MENU.bmp")
        AddImageToImageList(BExImage.QD_TOGGLE_DISPLAY_CHANGE, "QD_TOGGLE_DISPLAY_CHANGE.bmp")
        AddImageToImageList(BExImage.QD_TOOLS, "QD_TOOLS.bmp")
        AddImageToImageList(BExImage.QD_VARIABLE, "QD_VARIABLE.bmp")
        AddImageToImageList(BExImage.QD_ENUM_1, "OT_DUMMY.bmp")
        AddImageToImageList(BExImage.QD_ENUM_2, "OT_DUMMY.bmp")
        AddImageToImageList(BExImage.QD_ENUM_3, "OT_DUMMY.bmp")
        AddImageToImageList(BExImage.QD_ENUM_4, "OT_DUMMY.bmp")
        AddImageToImageList(BExImage.QD_ENUM_5, "OT_DUMMY.bmp")
        AddImageToImageList(BExImage.QD_ENUM_6, "OT_DUMMY.bmp")
        AddImageToImageList(BExImage.QD_ENUM_7, "OT_DUMMY.bmp")
        AddImageToImageList(BExImage.QD_ENUM_8, "OT_DUMMY.bmp")
        AddImageToImageList(BExImage.QD_ENUM_9, "OT_DUMMY.bmp")
        AddImageToImageList(BExImage.QD_ENUM_10, "OT_DUMMY.bmp")
        ' XLA images
        AddImageToImageList(BExImage.XLA_Abort, "SM_ABORT.bmp")
        AddImageToImageList(BExImage.XLA_About, "CMD_HELP.bmp")
        AddImageToImageList(BExImage.XLA_AnalysisGrid, "i_analysis.bmp")
        AddImageToImageList(BExImage.XLA_BottomActive, "BottomActive.gif")
        AddImageToImageList(BExImage.XLA_BottomInactive, "BottomInactive.gif")
        AddImageToImageList(BExImage.XLA_Button, "button_group_prev.gif")
        AddImageToImageList(BExImage.XLA_ButtonIcon, "i_button.bmp")
        AddImageToImageList(BExImage.XLA_CheckBox, "Checkboxgroup_prev.gif")
        AddImageToImageList(BExImage.XLA_CheckBoxIcon, "i_checkbox.bmp")
        AddImageToImageList(BExImage.XLA_Collapsed, "Collapsed.gif")
        AddImageToImageList(BExImage.XLA_CollapseNew, "CMD_COLLAPSE.bmp")
        AddImageToImageList(BExImage.XLA_ExpandNew, "CMD_EXPAND.bmp")
        AddImageToImageList(BExImage.XLA_Condition, "ConditionList_prev.gif")
        AddImageToImageList(BExImage.XLA_Connected, "connected.bmp")
        AddImageToImageList(BExImage.XLA_ConditionIcon, "i_conditions.bmp")
        AddImageToImageList(BExImage.XLA_Delete, "CMD_DELETE.bmp")
        AddImageToImageList(BExImage.XLA_NewDelete, "CMD_DELETE.gif")
        AddImageToImageList(BExImage.XLA_Disconnected, "disconnected.bmp")
        AddImageToImageList(BExImage.XLA_DesignMode, "design_mode.bmp")
        AddImageToImageList(BExImage.XLA_Document, "Document.gif")
        AddImageToImageList(BExImage.XLA_Down, "arrow_down.gif")
        AddImageToImageList(BExImage.XLA_DownActive, "DownActive.gif")
        AddImageToImageList(BExImage.XLA_DownInactive, "DownInactive.gif")
        AddImageToImageList(BExImage.XLA_DrillCol, "DrillCol.gif")
        AddImageToImageList(BExImage.XLA_DrillRow, "DrillRow.gif")
        AddImageToImageList(BExImage.XLA_DropDownBox, "dropdown_prev.gif")
        AddImageToImageList(BExImage.XLA_DropDownBoxIcon, "i_ddown.bmp")
        AddImageToImageList(BExImage.XLA_Error, "SM_ERROR.bmp")
        AddImageToImageList(BExImage.XLA_ExceptionIcon, "i_exceptions.bmp")
        AddImageToImageList(BExImage.XLA_Exceptions, "ExceptionList_prev.gif")
        AddImageToImageList(BExImage.XLA_Expanded, "Expanded.gif")
        AddImageToImageList(BExImage.XLA_Filter, "filter_prev.gif")
        AddImageToImageList(BExImage.XLA_FilterIcon, "i_filter.bmp")
        AddImageToImageList(BExImage.XLA_NewFilterIcon, "i_filter.gif")


        AddImageToImageList(BExImage.XLA_Grid, "analysis_prev.gif")
        AddImageToImageList(BExImage.XLA_IconWizard, "ICON_WIZARD.gif")
        AddImageToImageList(BExImage.XLA_IconWorkingPlan, "ICON_WORKING_PLAN.gif")
        AddImageToImageList(BExImage.XLA_Info, "SM_INFORMATION.bmp")
        AddImageToImageList(BExImage.XLA_InfoProvider, "OT_INFOCUBE.bmp")
        AddImageToImageList(BExImage.XLA_Left, "arrow_left.gif")
        AddImageToImageList(BExImage.XLA_LeftActive, "LeftActive.gif")
        AddImageToImageList(BExImage.XLA_LeftBorderActive, "LeftBorderActive.gif")
        AddImageToImageList(BExImage.XLA_LeftBorderInactive, "LeftBorderInactive.gif")
        AddImageToImageList(BExImage.XLA_MessageList, "messagelist_prev.gif")
        AddImageToImageList(BExImage.XLA_MessageListIcon, "i_messages.bmp")
        AddImageToImageList(BExImage.XLA_NavBlock, "NavBlock_prev.gif")
        AddImageToImageList(BExImage.XLA_NavBlockIcon, "i_navpanel.bmp")
        AddImageToImageList(BExImage.XLA_OpenIcon, "open.bmp")
        AddImageToImageList(BExImage.XLA_PageBottom, "page_bottom.GIF")
        AddImageToImageList(BExImage.XLA_PageBottomDisabled, "page_bottom_disabled.GIF")
        AddImageToImageList(BExImage.XLA_PageDown, "page_down.GIF")
        AddImageToImageList(BExImage.XLA_PageDownDisabled, "page_down_disabled.GIF")
        AddImageToImageList(BExImage.XLA_PageLeft, "page_left.GIF")
        AddImageToImageList(BExImage.XLA_PageLeftDisabled, "page_left_disabled.GIF")
        AddImageToImageList(BExImage.XLA_PageLeftMost, "page_leftmost.GIF")
        AddImageToImageList(BExImage.XLA_PageLeftMostDisabled, "page_leftmost_disabled.GIF")
        AddImageToImageList(BExImage.XLA_PageRight, "page_right.GIF")
        AddImageToImageList(BExImage.XLA_PageRightDisabled, "page_right_disabled.GIF")
        AddImageToImageList(BExImage.XLA_PageRightMost, "page_rightmost.GIF")
        AddImageToImageList(BExImage.XLA_PageRightMostDisabled, "page_rightmost_disabled.GIF")
        AddImageToImageList(BExImage.XLA_PageTop, "page_top.GIF")
        AddImageToImageList(BExImage.XLA_PageTopDisabled, "page_top_disabled.GIF")
        AddImageToImageList(BExImage.XLA_PageUp, "page_up.GIF")
        AddImageToImageList(BExImage.XLA_PageUpDisabled, "page_up_disabled.GIF")
        ' CMD_PRINT_PREVIEW.bmp also serves TLB_RD_PRINT_PREVIEW, so both values show the same
        ' picture from separate decoded copies.
        AddImageToImageList(BExImage.XLA_PDF, "CMD_PRINT_PREVIEW.bmp")
        AddImageToImageList(BExImage.XLA_QueryIcon, "QueryIcon.bmp")
        AddImageToImageList(BExImage.XLA_RadioButton, "radiobutton_prev.gif")
        AddImageToImageList(BExImage.XLA_RadioButtonIcon, "i_radiogrp.bmp")
        AddImageToImageList(BExImage.XLA_Refresh, "CMD_REFRESH.bmp")
        AddImageToImageList(BExImage.XLA_RemoveDrillDown, "RemoveDrillDownd.gif")
        AddImageToImageList(BExImage.XLA_Right, "arrow_right.gif")
        AddImageToImageList(BExImage.XLA_RightActive, "RightActive.gif")
        AddImageToImageList(BExImage.XLA_RightBorderActive, "RightBorderActive.gif")
        AddImageToImageList(BExImage.XLA_RightBorderInactive, "RightBorderInactiv.gif")
        AddImageToImageList(BExImage.XLA_Save, "save_16.bmp")
        AddImageToImageList(BExImage.XLA_SaveAs, "save_as_16.bmp")
        AddImageToImageList(BExImage.XLA_Settings, "settings.bmp")
        AddImageToImageList(BExImage.XLA_SortAscending, "SortAscending.gif")
        AddImageToImageList(BExImage.XLA_SortDescending, "SortDescending.gif")
        AddImageToImageList(BExImage.XLA_SortDescendingT, "SortDescendingT.gif")
        AddImageToImageList(BExImage.XLA_TextElements, "infofield_prev.gif")
        AddImageToImageList(BExImage.XLA_TextElementsIcon, "i_text.bmp")
        AddImageToImageList(BExImage.XLA_ToggleActive, "ToggleActive.gif")
        AddImageToImageList(BExImage.XLA_TopActive, "TopActive.gif")
        AddImageToImageList(BExImage.XLA_TopInactive, "TopInactive.gif")
        AddImageToImageList(BExImage.XLA_ToolsIcon, "tools.bmp")
        AddImageToImageList(BExImage.XLA_Up, "arrow_up.gif")
        AddImageToImageList(BExImage.XLA_UpActive, "UpActive.gif")
        AddImageToImageList(BExImage.XLA_UpInactive, "UpInactive.gif")
        ' This entry loads the .bmp form of the query-view picture, while OT_QUERYVIEW loads the
        ' .gif. Both resources must be embedded, or type initialization fails.
        AddImageToImageList(BExImage.XLA_View, "OT_QUERYVIEW.bmp")
        AddImageToImageList(BExImage.XLA_Warning, "SM_WARNING.bmp")
        AddImageToImageList(BExImage.XLA_VariableValues, "show_var_screen.bmp")
        ' new icon concept needs this icon to be used.
        AddImageToImageList(BExImage.XLA_WorkbookIcon, "WorkbookIcon.bmp")
        AddImageToImageList(BExImage.XLA_NewWorkbook, "New.gif")
        AddImageToImageList(BExImage.XLA_NEW, "TLB_STD_NEW.bmp")
        AddImageToImageList(BExImage.XLA_RENAME, "CMD_RENAME.gif")
        AddImageToImageList(BExImage.XLA_Toggle_Tech, "CMD_TOGGLE_KEYTEXT_DISPLAY.bmp")
        AddImageToImageList(BExImage.XLA_ENUM_4, "OT_DUMMY.bmp")
        AddImageToImageList(BExImage.XLA_ENUM_5, "OT_DUMMY.bmp")
        AddImageToImageList(BExImage.XLA_ENUM_6, "OT_DUMMY.bmp")
        AddImageToImageList(BExImage.XLA_ENUM_7, "OT_DUMMY.bmp")
        AddImageToImageList(BExImage.XLA_ENUM_8, "OT_DUMMY.bmp")
        AddImageToImageList(BExImage.XLA_ENUM_9, "OT_DUMMY.bmp")
        AddImageToImageList(BExImage.XLA_ENUM_10, "OT_DUMMY.bmp")


        ' analyzer icons
        AddImageToImageList(BExImage.RD_BLOCK, "RD_BLOCK.gif")
        AddImageToImageList(BExImage.RD_CELL, "RD_CELL.gif")
        AddImageToImageList(BExImage.RD_CUSTOMTEXT, "RD_CUSTOMTEXT.gif")
        AddImageToImageList(BExImage.RD_GROUP_DETAIL, "RD_GROUP_DETAIL.bmp")
        AddImageToImageList(BExImage.RD_GROUP_FOOT, "RD_GROUP_FOOT.bmp")
        AddImageToImageList(BExImage.RD_GROUP_HEAD, "RD_GROUP_HEAD.bmp")
        AddImageToImageList(BExImage.RD_GROUP_LEVEL, "RD_GROUP_LEVEL.bmp")
        AddImageToImageList(BExImage.RD_PAGEFOOTER, "RD_PAGEFOOTER.gif")
        AddImageToImageList(BExImage.RD_PAGEHEADER, "RD_PAGEHEADER.gif")
        AddImageToImageList(BExImage.RD_QUERYFIELD, "RD_QUERYFIELD.gif")
        AddImageToImageList(BExImage.RD_ROW, "RD_ROW.gif")
        AddImageToImageList(BExImage.RD_ROWPATTERN, "RD_ROWPATTERN.gif")
        AddImageToImageList(BExImage.RD_DP_SECTION, "RD_DP_SECTION.bmp")
        AddImageToImageList(BExImage.RD_CHART, "RD_CHART.gif")
        AddImageToImageList(BExImage.RD_COND_FORMAT, "RD_COND_FORMAT.bmp")
        AddImageToImageList(BExImage.RD_DATAPROVIDER, "RD_DATAPROVIDER.bmp")
        AddImageToImageList(BExImage.RD_EXPANDER_COLLAPSED, "RD_EXPANDER_COLLAPSED.gif")
        AddImageToImageList(BExImage.RD_REPORT_FIELDS, "RD_REPORTFIELDS.gif")
        ' These placeholders reuse RD_BLOCK.gif, not OT_DUMMY.bmp. A name lookup of RD_BLOCK.gif
        ' can therefore return any of five keys.
        AddImageToImageList(BExImage.RD_ENUM_7, "RD_BLOCK.gif")
        AddImageToImageList(BExImage.RD_ENUM_8, "RD_BLOCK.gif")
        AddImageToImageList(BExImage.RD_ENUM_9, "RD_BLOCK.gif")
        AddImageToImageList(BExImage.RD_ENUM_10, "RD_BLOCK.gif")

        ' wad icons
        AddImageToImageList(BExImage.WAD_ADD_LINE, "WAD_ADD_LINE.gif")
        AddImageToImageList(BExImage.WAD_DATAPROV, "WAD_DATAPROV.gif")
        AddImageToImageList(BExImage.WAD_DELETE_LINE, "WAD_DELETE_LINE.gif")
        AddImageToImageList(BExImage.WAD_HELP, "CMD_HELP.bmp")
        AddImageToImageList(BExImage.WAD_LAYOUT, "WAD_LAYOUT.BMP")
        AddImageToImageList(BExImage.WAD_NEW_DATAPROV, "WAD_NEW_DATAPROV.gif")

        AddImageToImageList(BExImage.WAD_OVERVIEW, "WAD_OVERVIEW.gif")
        AddImageToImageList(BExImage.WAD_RENAME, "CMD_RENAME.gif")
        AddImageToImageList(BExImage.WAD_SAVE, "TLB_STD_SAVE.bmp")
        AddImageToImageList(BExImage.WAD_SAVE_AS, "TLB_STD_SAVE_AS.bmp")
        AddImageToImageList(BExImage.WAD_WEBTEMPLATE, "WAD_WEBTEMPLATE.gif")
        AddImageToImageList(BExImage.WAD_XMLVIEW, "WAD_XMLVIEW.gif")
        AddImageToImageList(BExImage.WAD_PRESENCE, "WAD_PRESENCE.GIF")
        AddImageToImageList(BExImage.WAD_CHANGE, "WAD_CHANGE.gif")
        AddImageToImageList(BExImage.WAD_CHANGE_TEXT, "WAD_CHANGE_TEXT.gif")
        AddImageToImageList(BExImage.WAD_SYSTEM_DESELECT, "WAD_SYSTEM_DESELECT.GIF")
        AddImageToImageList(BExImage.WAD_EXTENDED_HELP, "WAD_EXTENDED_HELP.GIF")
        AddImageToImageList(BExImage.WAD_FAVOURITES, "WAD_FAVOURITES.GIF")
        AddImageToImageList(BExImage.WAD_DISTRIBUTE, "WAD_DISTRIBUTE.GIF")
        AddImageToImageList(BExImage.WAD_REPLACE_WORKITEM, "WAD_REPLACE_WORKITEM.GIF")
        AddImageToImageList(BExImage.WAD_WORKITEM_RESERVED, "WAD_WORKITEM_RESERVED.GIF")
        AddImageToImageList(BExImage.WAD_PARAGRAPH, "WAD_PARAGRAPH.GIF")

        '  many icon changes in 17900
        AddImageToImageList(BExImage.XLA_PageDown1Page, "page_down1page.gif")
        AddImageToImageList(BExImage.XLA_PageDown1PageDisabled, "page_down1page_disabled.gif")
        AddImageToImageList(BExImage.XLA_PageLeft1Page, "page_left1page.gif")
        AddImageToImageList(BExImage.XLA_PageLeft1PageDisabled, "page_left1page_disabled.gif")
        AddImageToImageList(BExImage.XLA_PageUp1Page, "page_up1page.gif")
        AddImageToImageList(BExImage.XLA_PageUp1PageDisabled, "page_up1page_disabled.gif")
        AddImageToImageList(BExImage.XLA_PageRight1Page, "page_right1page.gif")
        AddImageToImageList(BExImage.XLA_PageRight1PageDisabled, "page_right1page_disabled.gif")

        ' MIND 2003
        AddImageToImageList(BExImage.XLA2_ENUM_1, "OT_DUMMY.bmp")
        ' Forty placeholder slots reserve values, so later members keep their indexes when a
        ' placeholder is renamed in place.
        AddImageToImageList(BExImage.XLA2_ENUM_2, "OT_DUMMY.bmp")
        AddImageToImageList(BExImage.XLA2_ENUM_3, "OT_DUMMY.bmp")
        AddImageToImageList(BExImage.XLA2_ENUM_4, "OT_DUMMY.bmp")
        AddImageToImageList(BExImage.XLA2_ENUM_5, "OT_DUMMY.bmp")
        AddImageToImageList(BExImage.XLA2_ENUM_6, "OT_DUMMY.bmp")
        AddImageToImageList(BExImage.XLA2_ENUM_7, "OT_DUMMY.bmp")
        AddImageToImageList(BExImage.XLA2_ENUM_8, "OT_DUMMY.bmp")
        AddImageToImageList(BExImage.XLA2_ENUM_9, "OT_DUMMY.bmp")
        AddImageToImageList(BExImage.XLA2_ENUM_10, "OT_DUMMY.bmp")
        AddImageToImageList(BExImage.XLA2_ENUM_11, "OT_DUMMY.bmp")
        AddImageToImageList(BExImage.XLA2_ENUM_12, "OT_DUMMY.bmp")
        AddImageToImageList(BExImage.XLA2_ENUM_13, "OT_DUMMY.bmp")
        AddImageToImageList(BExImage.XLA2_ENUM_14, "OT_DUMMY.bmp")
        AddImageToImageList(BExImage.XLA2_ENUM_15, "OT_DUMMY.bmp")
        AddImageToImageList(BExImage.XLA2_ENUM_16, "OT_DUMMY.bmp")
        AddImageToImageList(BExImage.XLA2_ENUM_17, "OT_DUMMY.bmp")
        AddImageToImageList(BExImage.XLA2_ENUM_18, "OT_DUMMY.bmp")
        AddImageToImageList(BExImage.XLA2_ENUM_19, "OT_DUMMY.bmp")
        AddImageToImageList(BExImage.XLA2_ENUM_20, "OT_DUMMY.bmp")
        AddImageToImageList(BExImage.XLA2_ENUM_21, "OT_DUMMY.bmp")
        AddImageToImageList(BExImage.XLA2_ENUM_22, "OT_DUMMY.bmp")
        AddImageToImageList(BExImage.XLA2_ENUM_23, "OT_DUMMY.bmp")
        AddImageToImageList(BExImage.XLA2_ENUM_24, "OT_DUMMY.bmp")
        AddImageToImageList(BExImage.XLA2_ENUM_25, "OT_DUMMY.bmp")
        AddImageToImageList(BExImage.XLA2_ENUM_26, "OT_DUMMY.bmp")
        AddImageToImageList(BExImage.XLA2_ENUM_27, "OT_DUMMY.bmp")
        AddImageToImageList(BExImage.XLA2_ENUM_28, "OT_DUMMY.bmp")
        AddImageToImageList(BExImage.XLA2_ENUM_29, "OT_DUMMY.bmp")
        AddImageToImageList(BExImage.XLA2_ENUM_30, "OT_DUMMY.bmp")
        AddImageToImageList(BExImage.XLA2_ENUM_31, "OT_DUMMY.bmp")
        AddImageToImageList(BExImage.XLA2_ENUM_32, "OT_DUMMY.bmp")
        AddImageToImageList(BExImage.XLA2_ENUM_33, "OT_DUMMY.bmp")
        AddImageToImageList(BExImage.XLA2_ENUM_34, "OT_DUMMY.bmp")
        AddImageToImageList(BExImage.XLA2_ENUM_35, "OT_DUMMY.bmp")
        AddImageToImageList(BExImage.XLA2_ENUM_36, "OT_DUMMY.bmp")
        AddImageToImageList(BExImage.XLA2_ENUM_37, "OT_DUMMY.bmp")
        AddImageToImageList(BExImage.XLA2_ENUM_38, "OT_DUMMY.bmp")
        AddImageToImageList(BExImage.XLA2_ENUM_39, "OT_DUMMY.bmp")
        AddImageToImageList(BExImage.XLA2_ENUM_40, "OT_DUMMY.bmp")

        ' BEx EX Plus icons
        AddImageToImageList(BExImage.WAD_ACTIVATE, "WAD_ACTIVATE.GIF")
        AddImageToImageList(BExImage.WAD_SYSTEM_SHORTCUT, "WAD_SYSTEM_SHORTCUT.GIF")

        ' ET 10 Newly introduced (Fiori-related)
        AddImageToImageList(BExImage.WAD_GIS, "WAD_GIS.GIF")
        AddImageToImageList(BExImage.WAD_RELATIONSHIP, "WAD_RELATIONSHIP.GIF")
        AddImageToImageList(BExImage.WAD_ABAP, "WAD_ABAP.GIF")
        AddImageToImageList(BExImage.WAD_COLOR, "WAD_COLOR.GIF")
        AddImageToImageList(BExImage.WAD_COMMAND, "WAD_COMMAND.GIF")
        AddImageToImageList(BExImage.WAD_INFORMATION, "WAD_INFORMATION.GIF")
        AddImageToImageList(BExImage.WAD_FAILURE, "WAD_FAILURE.GIF")
        AddImageToImageList(BExImage.WAD_OPERATION, "WAD_OPERATION.GIF")
        AddImageToImageList(BExImage.WAD_ACTION_FAULT, "WAD_ACTION_FAULT.GIF")
        ' The resource name is matched literally, so this string must stay identical to the
        ' embedded file's name, whatever the enum member is called.
        AddImageToImageList(BExImage.WAD_ABSENCE, "WAD_ABESENCE.GIF")
        AddImageToImageList(BExImage.WAD_CHANGE_PASSWORD, "WAD_CHANGE_PASSWORD.GIF")
        AddImageToImageList(BExImage.WAD_WORKITEM_CANCEL, "WAD_WORKITEM_CANCEL.GIF")
        AddImageToImageList(BExImage.WAD_MAIN_GRID, "WAD_MAIN_GRID.GIF")
        AddImageToImageList(BExImage.WAD_SNAP_TO_GRID, "WAD_SNAP_TO_GRID.GIF")
        AddImageToImageList(BExImage.WAD_OO_CLASS_EVENT, "WAD_OO_CLASS_EVENT.GIF")
        AddImageToImageList(BExImage.WAD_SET_STATE, "WAD_SET_STATE.GIF")
        AddImageToImageList(BExImage.WAD_COLLAPSE, "WAD_COLLAPSE.GIF")
        AddImageToImageList(BExImage.WAD_EXPAND, "WAD_EXPAND.GIF")
        AddImageToImageList(BExImage.WAD_PAW_ITEM, "WAD_PAW_ITEM.GIF")
        AddImageToImageList(BExImage.WAD_NEXT_VALUE, "WAD_NEXT_VALUE.GIF")
        AddImageToImageList(BExImage.WAD_PREVIOUS_VALUE, "WAD_PREVIOUS_VALUE.GIF")
        AddImageToImageList(BExImage.WAD_EXTRA, "WAD_EXTRA.GIF")
        AddImageToImageList(BExImage.WAD_WORKFLOW_ACTIVITY, "WAD_WORKFLOW_ACTIVITY.GIF")
        AddImageToImageList(BExImage.WAD_DISPLAY_TEXT, "WAD_DISPLAY_TEXT.GIF")
        AddImageToImageList(BExImage.WAD_SELECTION, "WAD_SELECTION.GIF")
        AddImageToImageList(BExImage.WAD_REPLACE, "WAD_REPLACE.GIF")
        ' The trailing WAD placeholders keep the enum and this list the same length. Every value
        ' up to the last enum member needs an entry, or the ImageList positions stop matching the
        ' enum.
        AddImageToImageList(BExImage.WAD_ENUM_9, "OT_DUMMY.bmp")
        AddImageToImageList(BExImage.WAD_ENUM_10, "OT_DUMMY.bmp")
        AddImageToImageList(BExImage.WAD_ENUM_11, "OT_DUMMY.bmp")
        AddImageToImageList(BExImage.WAD_ENUM_12, "OT_DUMMY.bmp")
        AddImageToImageList(BExImage.WAD_ENUM_13, "OT_DUMMY.bmp")
        AddImageToImageList(BExImage.WAD_ENUM_14, "OT_DUMMY.bmp")
        AddImageToImageList(BExImage.WAD_ENUM_15, "OT_DUMMY.bmp")
        AddImageToImageList(BExImage.WAD_ENUM_16, "OT_DUMMY.bmp")
        AddImageToImageList(BExImage.WAD_ENUM_17, "OT_DUMMY.bmp")
        AddImageToImageList(BExImage.WAD_ENUM_18, "OT_DUMMY.bmp")
        AddImageToImageList(BExImage.WAD_ENUM_19, "OT_DUMMY.bmp")
        AddImageToImageList(BExImage.WAD_ENUM_20, "OT_DUMMY.bmp")
    End Sub


    ''' ---------------------------------------------------------------------------------------------
    ''' <summary>
    ''' So called XLA and specific cursors are loaded from the development library.
    ''' See <c>BExCursor</c> for more information about shipped cursors. If you change this hardcoded
    ''' resource list always change the <c>BExCursor</c> enumeration.<br/>
    ''' Cursors are unique to a component. So cursors load into client by using custom draw or mouse tracking
    ''' development can be supported. Cursors have a nice container health. Usually a simple resource file
    ''' are sufficient. But due to alunched cursor style for development decision cursors load and unload
    ''' resources like icons/images by own themselve. Cursor resources are checked for propper language mappings
    ''' (=enum <c>BExcursor</c>) but not double instantiation.
    ''' </summary>
    ''' ---------------------------------------------------------------------------------------------
    Private Shared Sub FillCursorList()

        ' Added cursor strings (otherwise not initialized)
        AddCursorToCursorList(BExCursor.XLA_Drop, "Drop.CUR")
        AddCursorToCursorList(BExCursor.XLA_DropDrillRow, "DropDrillRow.CUR")
        AddCursorToCursorList(BExCursor.XLA_DropDrillCol, "DropDrillCol.CUR")
        AddCursorToCursorList(BExCursor.XLA_DropFilter, "DropFilter.CUR")
        AddCursorToCursorList(BExCursor.XLA_DropRemoveDrillDown, "DropRemoveDrill.CUR")
        AddCursorToCursorList(BExCursor.XLA_DropExchange, "DropExchange.CUR")
        AddCursorToCursorList(BExCursor.XLA_DropFilterExclude, "DropFilterExclude.CUR")
        AddCursorToCursorList(BExCursor.XLA_DropPlace, "DropPlace.CUR")
        AddCursorToCursorList(BExCursor.XLA_NoDrop, "NoDropII.CUR")

    End Sub
#End Region

#Region "New BWShared 'N' Icons"
    ' And here are the handlings of the new 'N' Icons:

    ''' ---------------------------------------------------------------------------------------------
    ''' <summary>
    ''' Adds an image file as icon to the client usage of this class. Modify cursor list by adding
    ''' the cursor to the server variables. This method makes the element accessible by cursor list.
    ''' </summary>
    ''' <param name="iCursor">The icon resource as enum to be added.</param>
    ''' <param name="iName">The cursor resource name as string e.g. "bex_queryview.cur" to be added</param>
    ''' ---------------------------------------------------------------------------------------------
    Private Shared Sub AddCursorToCursorList( _
         ByVal iCursor As BExCursor, ByVal iName As String)


        ' We need a new assembly handle for the BEx_etLib assembly
        Dim lAssembly As System.Reflection.Assembly = _
          [Assembly].GetExecutingAssembly()
        Dim lStream As Stream
        Dim lCursor As Cursor

        ' Making the cursor from the resource stream in the assembly
        lStream = lAssembly.GetManifestResourceStream(iName)
        ' Question: GetManifestResourceInfo throws an Exception in case of "small I" instead of "large i" in
        ' the resource name
        If lAssembly.GetManifestResourceInfo(iName) Is Nothing Then
            ' Thrown from inside the type initializer, so one misspelled cursor name makes the
            ' whole class unusable.
            Throw New Exception("Invalid Image (probably spelling mistake): " + iName)
        Else
            ' OK, the Resource lies inside the Assembly
            If lStream Is Nothing Then
                ' This sometimes happens, when the Cursor file in the resource file is broken
                Throw New Exception("Invalid Cursor  (probably corrupt image file):  " + iName)
            Else
                ' Manufacturing Time...
                lCursor = New Cursor(lStream)
                ' Hashtable.Add throws an ArgumentException for a BExCursor registered twice. The
                ' resource stream stays open, and the Cursor is built from it.
                psCursorList.Add(CInt(iCursor), lCursor)
            End If
        End If
    End Sub


    ''' ---------------------------------------------------------------------------------------------
    ''' <summary>
    ''' Proofs by System reflection that all enum elements exist and are loaded to
    ''' <c>psOrderedSmallImageList</c> and <c>psOrderedLargeImageList</c>.<br/>
    ''' The user will be informed if any images from the enum element are not in the
    ''' dictionaries. Define enum incomplete (which would be no problem) and ship at least 2
    ''' images incomplete will lead to an exception during development.
    ''' </summary>
    ''' ---------------------------------------------------------------------------------------------
    Private Shared Sub Check()
        ' Every BExImage value must have an ordered-list entry under its own Integer value. The
        ' first value without one raises an exception naming the member.
        Dim lEnumRef As System.Type = GetType(BExImage)
        Dim lEnumElement As Integer
        Dim lEnum As IEnumerator

        lEnum = System.Enum.GetValues(lEnumRef).GetEnumerator()
        While lEnum.MoveNext()
            ' Current is a boxed BExImage, and assigning it to an Integer converts it. The
            ' Contains call below then compares Integer with Integer. Passing the boxed enum
            ' straight into the SortedList search would make the key comparison throw.
            lEnumElement = lEnum.Current
            ' Both the key and the argument are Integer at this point, so SortedList can compare
            ' them.
            If Not psOrderedSmallImageList.Contains(lEnumElement) Then
                Throw New Exception(CType(lEnumElement, BExImage).ToString() + " is not contained in the image list!")
            End If
        End While
        lEnum = System.Enum.GetValues(lEnumRef).GetEnumerator()
        While lEnum.MoveNext()
            lEnumElement = lEnum.Current
            If Not psOrderedLargeImageList.Contains(lEnumElement) Then
                Throw New Exception(CType(lEnumElement, BExImage).ToString() + " is not contained in the image list!")
            End If
        End While
    End Sub


    ''' ---------------------------------------------------------------------------------------------
    ''' <summary>
    ''' Adds an image file as icon to the client usage of this class. It is added to the next 
    ''' free element index for each small and large dictionary. Modify image list by adding
    ''' the image to the server variables. This method makes the element accessible by bwurn.
    ''' </summary>
    ''' <param name="iName">The image resource name as string e.g. "bex_queryview.bmp" to be added</param>
    ''' ---------------------------------------------------------------------------------------------
    Private Shared Sub AddImageToImageList( _
        ByVal iImage As Image, _
        ByVal iName As String)

        ' The next key is the current count. This is a free slot only because the keys are exactly
        ' 0 to Count-1. The new key then equals the position that Images.Add gives the image in
        ' the ImageList. With N built-in values (keys 0 to N-1), the first file image gets key N
        ' and ImageList index N.
        Dim lKey As Integer = psOrderedSmallImageList.Count

        psOrderedSmallImageList.Add(lKey, iImage)
        ' This overload writes straight into the ImageLists. It can only run after the shared
        ' constructor has created them, which is why FillImageList never calls it.
        psSmallImageList.Images.Add(iImage)

        ' The large key is recomputed. It equals the small key only while both ordered lists hold
        ' the same number of entries.
        lKey = psOrderedLargeImageList.Count
        psOrderedLargeImageList.Add(lKey, iImage)
        psLargeImageList.Images.Add(iImage)
        ' The file name is stored under an Integer key, unlike the enum overload, which stores it
        ' under a boxed BExImage. FileName(Integer) and ImageIndex both have to handle the two key
        ' forms living side by side in this table.
        psFileNames.Add(lKey, iName)
    End Sub

    ''' ---------------------------------------------------------------------------------------------
    ''' <summary>
    ''' Adds an image file as icon to the client usage of this class. Modify cursor list by adding
    ''' the icon to the server variables. This method makes the element accessible by enum.
    ''' </summary>
    ''' <param name="iImage">The icon resource as enum to be added.</param>
    ''' <param name="iName">The image resource name as string e.g. "bex_queryview.bmp" to be added</param>
    ''' ---------------------------------------------------------------------------------------------
    Private Shared Sub AddImageToImageList( _
        ByVal iImage As BExImage, _
        ByVal iName As String)

        Dim lImage As Image
        Dim lAssembly As System.Reflection.Assembly = _
          [Assembly].GetExecutingAssembly()
        Dim lStream As Stream
        ' Making the icon from the resource stream in the assembly
        lStream = lAssembly.GetManifestResourceStream(iName)
        ' Question: GetManifestResourceInfo throws an Exception in case of "small I" instead of "large i" in
        ' the resource name
        If lAssembly.GetManifestResourceInfo(iName) Is Nothing Then
            Throw New Exception("Invalid Image (probably spelling mistake): " + iName)
        Else
            ' OK, the Resource lies inside the Assembly
            If lStream Is Nothing Then
                ' This sometimes happens, when the icon file in the resource file is broken
                Throw New Exception("Invalid Image  (probably corrupt image file):  " + iName)
            Else
                ' Manufacturing Time...
                lImage = System.Drawing.Image.FromStream(lStream)
                ' CInt keeps every key in the ordered lists an Integer, so keys added by the Image
                ' overload and by ReplaceImageInImageList compare cleanly with these. The resource
                ' stream is not closed because GDI+ needs the stream of an image created by
                ' Image.FromStream to stay open for the image's lifetime.
                psOrderedSmallImageList.Add(CInt(iImage), lImage)
                ' The same Image object sits in both ordered lists. A change to one through a
                ' shared reference shows in both.
                psOrderedLargeImageList.Add(CInt(iImage), lImage)
                ' The key here is the boxed BExImage, not an Integer. Hashtable treats BExImage 5
                ' and Integer 5 as different keys, which is why FileName(Integer) tries the
                ' Integer form first and then the enum form. A second registration of the same
                ' value throws an ArgumentException from Hashtable.Add.
                psFileNames.Add(iImage, iName)
            End If
        End If
    End Sub

    ''' ---------------------------------------------------------------------------------------------
    ''' <summary>
    ''' Adds an image file as icon to the client usage of this class. Modify cursor list by adding
    ''' the icon to the server variables. This method makes the element accessible by enum.
    ''' </summary>
    ''' <param name="iImage">The icon resource as enum to be added.</param>
    ''' <param name="iSmallName">The small icon resource name as string e.g. "bex_queryview.bmp" to be added</param>
    ''' <param name="iLargeName">The large icon resource name as string e.g. "bex_queryview_large.bmp" to be added</param>
    ''' ---------------------------------------------------------------------------------------------
    Private Shared Sub AddImageToImageList( _
         ByVal iImage As BExImage, _
         ByVal iSmallName As String, _
          ByVal iLargeName As String)

        Dim lImage As Image
        Dim lAssembly As System.Reflection.Assembly = _
          [Assembly].GetExecutingAssembly()
        Dim lStream As Stream
        ' Making the icon from the resource stream in the assembly
        lStream = lAssembly.GetManifestResourceStream(iSmallName)
        ' Question: GetManifestResourceInfo throws an Exception in case of "small I" instead of "large i" in
        ' the resource name
        If lAssembly.GetManifestResourceInfo(iSmallName) Is Nothing Then
            Throw New Exception("Invalid Image (probably spelling mistake): " + iSmallName)
        Else
            ' OK, the Resource lies inside the Assembly
            If lStream Is Nothing Then
                ' This sometimes happens, when the icon file in the resource file is broken
                Throw New Exception("Invalid Image  (probably corrupt image file):  " + iSmallName)
            Else
                ' Manufacturing Time...
                lImage = System.Drawing.Image.FromStream(lStream)
                ' The small picture is stored before the large one is read. If the large resource
                ' then fails, the small entry stays registered and the exception still propagates.
                psOrderedSmallImageList.Add(CInt(iImage), lImage)
            End If
        End If

        ' We need a new assembly handle for the BEx_etLib assembly
        lAssembly = [Assembly].GetExecutingAssembly()
        lStream = lAssembly.GetManifestResourceStream(iLargeName)
        ' Question: GetManifestResourceInfo throws an Exception in case of "small I" instead of "large i" in
        ' the resource name
        If lAssembly.GetManifestResourceInfo(iLargeName) Is Nothing Then
            Throw New Exception("Invalid Image (probably spelling mistake): " + iLargeName)
        Else
            ' OK, the Resource lies inside the Assembly
            If lStream Is Nothing Then
                ' This sometimes happens, when the icon file in the resource file is broken
                Throw New Exception("Invalid Image  (probably corrupt image file):  " + iLargeName)
            Else
                ' Manufacturing Time...
                lImage = System.Drawing.Image.FromStream(lStream)
                ' The large picture goes only into the ordered large list, under the same Integer
                ' key as the small one.
                psOrderedLargeImageList.Add(CInt(iImage), lImage)
            End If
        End If


        ' Only the large name is recorded, so FileName, ImageStream and Image for this value
        ' return the large resource.
        psFileNames.Add(iImage, iLargeName)


    End Sub


    ''' ---------------------------------------------------------------------------------------------
    ''' <summary>
    ''' Modifies the small image list by replacing an existing bitmap belonging to an
    ''' enum with the same index.
    ''' </summary>
    ''' <param name="iImage">The icon resource as enum to be replaced.</param>
    ''' <param name="iBitmap">The icon bitmap to be stored at same index replacing existing entry with this enum</param>
    ''' ---------------------------------------------------------------------------------------------
    Private Shared Sub ReplaceImageInImageList(ByVal iImage As BExImage, ByVal iBitmap As Bitmap)
        ' An enum value that was never registered leaves both the ordered list and the ImageList
        ' unchanged, and no error is raised.
        If psOrderedSmallImageList.Contains(CInt(iImage)) Then
            psOrderedSmallImageList.Remove(CInt(iImage))
            psOrderedSmallImageList.Add(CInt(iImage), iBitmap)
            ' The key is used directly as the ImageList position, so this relies on key and
            ' position being equal. LargeImageList is not touched and keeps the previous picture.
            psSmallImageList.Images.Item(CInt(iImage)) = iBitmap
        End If
    End Sub

    ''' ---------------------------------------------------------------------------------------------
    ''' <summary>
    ''' Modifies the small image list by replacing an existing bitmap belonging to an
    ''' enum with the same index.
    ''' </summary>
    ''' <param name="iImageIndex">The icon resource index used as key</param>
    ''' <param name="iBitmap">The icon bitmap to be stored at same index replacing existing entry with this enum</param>
    ''' ---------------------------------------------------------------------------------------------
    Private Shared Sub ReplaceImageInImageList(ByVal iImageIndex As Integer, ByVal iBitmap As Bitmap)
        If psOrderedSmallImageList.Contains(iImageIndex) Then
            psOrderedSmallImageList.Remove(iImageIndex)
            psOrderedSmallImageList.Add(iImageIndex, iBitmap)
            ' Any key in the ordered small list is accepted here, including Integer keys of images
            ' loaded from files. The key doubles as the ImageList position, just as in the enum
            ' overload. A key that is not present is ignored without any message.
            psSmallImageList.Images.Item(iImageIndex) = iBitmap
        End If
    End Sub


    ''' ---------------------------------------------------------------------------------------------
    ''' <summary>
    ''' Returns the embedded resource image stream for a given image index.
    ''' Throws exception if index leads to problems.
    ''' </summary>
    ''' <param name="iIndex">Resource index as integer index of the image list.</param>
    ''' <returns>The stream objects containing the resource</returns>
    ''' ---------------------------------------------------------------------------------------------
    Public Shared ReadOnly Property ImageStream(ByVal iIndex As Integer) As System.IO.Stream
        Get
            ' For an index loaded from a file, the stored name is a file path rather than a
            ' manifest resource name, so the stream comes back as Nothing. For an index with no
            ' stored name, GetManifestResourceStream receives Nothing and throws an
            ' ArgumentNullException.
            Return System.Reflection.Assembly.GetExecutingAssembly.GetManifestResourceStream(FileName(iIndex))
        End Get
    End Property


    ''' ---------------------------------------------------------------------------------------------
    ''' <summary>
    ''' Returns the embedded resource image stream for a given image index.
    ''' Throws exception if index leads to problems.
    ''' </summary>
    ''' <param name="iImage">The image resource as enum to be returned</param>
    ''' <returns>The stream objects containing the resource</returns>
    ''' ---------------------------------------------------------------------------------------------
    Public Shared ReadOnly Property ImageStream(ByVal iImage As BExImage) As System.IO.Stream
        Get
            ' This lookup uses the enum key only, with no Integer fallback. For a value registered
            ' with separate small and large names, the stored name is the large one, so the stream
            ' returned is the large resource.
            Return System.Reflection.Assembly.GetExecutingAssembly.GetManifestResourceStream(FileName(iImage))
        End Get
    End Property


    ''' ---------------------------------------------------------------------------------------------
    ''' <summary>
    ''' READ ONLY: return the server variable to this cursor list.
    ''' </summary>
    ''' ---------------------------------------------------------------------------------------------
    Public Shared ReadOnly Property SmallImageList() As ImageList
        Get
            ' All callers share this one instance. Adding or removing images from outside would
            ' break the rule that an image's position equals its key, which
            ' ReplaceImageInImageList and Image2BitmapByIndex rely on.
            Return psSmallImageList
        End Get
    End Property

    ''' ---------------------------------------------------------------------------------------------
    ''' <summary>
    ''' READ ONLY: return the server variable to this cursor list.
    ''' </summary>
    ''' ---------------------------------------------------------------------------------------------
    Public Shared ReadOnly Property LargeImageList() As ImageList
        Get
            ' This is the shared instance as well. It holds the same Image objects as the small
            ' list, stretched to 32 by 32 pixels, and is never updated by RepaintColor.
            Return psLargeImageList
        End Get
    End Property


    ''' ---------------------------------------------------------------------------------------------
    ''' <summary>
    ''' READ ONLY: Return image icon to by construction even returned on bwurn availability e.g.
    ''' implies that resources exists, is available as bwurn or loadable from file system.
    ''' </summary>
    ''' <param name="iIndex">The image resource as integer index to be returned</param>
    ''' <returns>The icon bitmap </returns>
    ''' ---------------------------------------------------------------------------------------------
    Public Shared ReadOnly Property Image(ByVal iIndex As Integer) As Image
        Get
            ' To be sure to get an Image here...
            Return System.Drawing.Image.FromStream(ImageStream(iIndex))
        End Get
    End Property

    ''' ---------------------------------------------------------------------------------------------
    ''' <summary>
    ''' READ ONLY: Return image icon to by construction even returned on bwurn availability e.g.
    ''' implies that resources exists, is available as bwurn or loadable from file system.
    ''' </summary>
    ''' <param name="iImage">The image resource as enum to be returned</param>
    ''' <returns>The icon bitmap </returns>
    ''' ---------------------------------------------------------------------------------------------
    Public Shared ReadOnly Property Image(ByVal iImage As BExImage) As Image
        Get
            ' To be sure to get an Image here...
            Return System.Drawing.Image.FromStream(ImageStream(iImage))
        End Get
    End Property


    ''' ---------------------------------------------------------------------------------------------
    ''' <summary>
    ''' READ ONLY: Return the resource name to an integer index, falling back to the enum key.
    ''' </summary>
    ''' <param name="iIndex">The name as integer index</param>
    ''' <returns>The resource name e.g. "OT_QUERYVIEW.bmp" which the image index represents. </returns>
    ''' ---------------------------------------------------------------------------------------------
    Public Shared ReadOnly Property FileName(ByVal iIndex As Integer) As String
        Get
            Dim lName As String
            Dim lImage As BExImage

            ' Images loaded from files are stored under an Integer key, so that form is tried
            ' first.
            lName = CType(psFileNames.Item(iIndex), String)
            If lName Is Nothing Then
                ' Built-in images are stored under the boxed enum, so the Integer is converted
                ' before the second lookup. For example, FileName(0) finds nothing under Integer
                ' 0, then finds "OT_DUMMY.bmp" under BExImage.NW_ANALYZER.
                lImage = CType(iIndex, BExImage)
                lName = CType(psFileNames.Item(lImage), String)
            End If

            ' Returns Nothing when the index has no entry in either key form.
            Return lName
        End Get
    End Property


    ''' ---------------------------------------------------------------------------------------------
    ''' <summary>
    ''' READ ONLY: Return the resource name to an enum icon resource
    ''' </summary>
    ''' <param name="iImage">The image resource as enum</param>
    ''' <returns>The resource name e.g. "OT_QUERYVIEW.bmp" which the image enum represents. </returns>
    ''' ---------------------------------------------------------------------------------------------
    Public Shared ReadOnly Property FileName(ByVal iImage As BExImage) As String
        Get
            ' Returns Nothing for a value that was never registered. Images loaded from files have
            ' no enum value and cannot be reached here.
            Return CType(psFileNames.Item(iImage), String)
        End Get
    End Property


    ''' ---------------------------------------------------------------------------------------------
    ''' <summary>
    ''' Case ignoring proofing whether image icon name exists in image resource collection.<br/>
    ''' This is not very eye-pleasing code but it is readable and woiks fine in the following
    ''' technical depth:<br/>
    ''' The loop seeks through all images added to this cursor list and tests whether there is an image
    ''' resource that has equal name. Not qualified user calls could break or give cluttish results,
    ''' better names are always "classname", but finally there are fulltext search tool in any BEx.
    ''' Though it returns a valid index equal 0 if any internal error occurs or element not found.<br/>
    ''' The search is constructed in case an user has been careless in typing and that listening key should contain
    ''' the correct image name but does not. We would waste our time to force the user to break reactivity just
    ''' because of not syncronous development. So proofing 90% and informing user is the best comfort we can gain.
    ''' </summary>
    ''' <param name="iFileName">The image resource name for testing existance in image list</param>
    ''' <returns>The index number of found image icon in image list otherwise 0</returns>
    ''' ---------------------------------------------------------------------------------------------
    Public Shared Function ImageIndex(ByVal iFileName As String, Optional ByRef iFound As Boolean = False) As Integer
        Dim lKey As Integer
        Dim lName As String
        Dim lEnum As IEnumerator

        ' ContainsValue scans all values with String.Equals, so a match needs exactly the same
        ' characters and case. It rejects unknown names before the key loop runs.
        If psFileNames.ContainsValue(iFileName) Then
            lEnum = psFileNames.Keys.GetEnumerator
            ' Hashtable enumeration order is not defined. When several keys share one file name,
            ' such as "OT_DUMMY.bmp" or "TLB_STD_CHECK.bmp", which of those keys is returned is
            ' not fixed.
            While lEnum.MoveNext
                ' The key may be a boxed BExImage or an Integer. Both convert to the same Integer
                ' index.
                lKey = lEnum.Current
                ' Key 0 is skipped, so 0 is never returned as a found match. A name stored only
                ' under index 0 is reported as not found. This keeps 0 free to serve as the
                ' not-found result.
                lName = FileName(lKey)
                If (Not lKey = 0) AndAlso (Not lName Is Nothing) AndAlso lName.Equals(iFileName) Then
                    iFound = True
                    Return lKey
                End If
            End While
        End If

        iFound = False
        ' Nothing in a function returning Integer yields 0, the same index as the dummy image
        ' registered for NW_ANALYZER. Callers must read iFound to tell a real hit from the
        ' fallback.
        Return Nothing

    End Function


    ''' ---------------------------------------------------------------------------------------------
    ''' <summary>
    ''' READ ONLY: return the server variable to this cursor list.
    ''' </summary>
    ''' <param name="iIndex">Cursor resource as enum to be returned</param>
    ''' <returns>Cursor</returns>
    ''' ---------------------------------------------------------------------------------------------
    Public Shared ReadOnly Property Cursor(ByVal iIndex As BExCursor) As Cursor
        Get
            ' A BExCursor with no entry yields Nothing rather than an exception.
            Return CType(psCursorList.Item(CInt(iIndex)), Cursor)
        End Get
    End Property


    ''' ---------------------------------------------------------------------------------------------
    ''' <summary>
    ''' Copys the existing icon to a new bitmap, replace the color and return. Color replacement
    ''' methdt uses pixel from 1,12 to 14 ,12 to verify the original icon's pixel. So icons can have
    ''' a border color and different background geradient colors. Generally, always keep maximum 3
    ''' diffferent colors to prevent grayscale effects.
    ''' </summary>
    ''' <param name="iImage">Image to be mapped and checked if its color can be replaced</param>
    ''' <param name="iColor">New color to be replaced inside this icon</param>
    ''' ---------------------------------------------------------------------------------------------
    Public Shared Sub RepaintColor(ByVal iImage As BExImage, ByVal iColor As Color)
        Dim lBmp As Bitmap
        ' Image(iImage) decodes a fresh copy from the embedded resource. Each call therefore
        ' starts from the original picture, never from an earlier repaint, and never from what the
        ' ImageList currently shows.
        Dim lSource As Image = Image(iImage)
        Dim lImg As Image = CType(lSource.Clone, Image)
        'Beobachtung: Der Hintergrund eines qv.-Icon ist: 
        '2. Farbbereich: Z.12 : X.1 bis X.14 
        '3. Farbbereich: Z.0 UND Z.15 
        '('1. Farbbereich' wäre die nicht einfarbige Umrandung)
        lBmp = New Bitmap(lImg)
        ' The new bitmap is a copy, so the decoded picture and its clone are released here.
        lImg.Dispose()
        lSource.Dispose()
        ' Rows 12 to 15 are the last four rows of a 16-pixel-high icon. In them, columns 1 to 14
        ' get the new color (4 × 14 = 56 pixels), and columns 0 and 15 become transparent (4 × 2 =
        ' 8 pixels). Images narrower or shorter than 16 pixels make SetPixel throw an
        ' ArgumentOutOfRangeException.
        For i As Integer = 12 To 15
            For j As Integer = 1 To 14
                ' SetPixel takes x first. j runs across the columns and i down the rows. The
                ' Bitmap built from the image by New Bitmap is 32-bit ARGB, so SetPixel accepts it
                ' even when the resource was a palette GIF.
                lBmp.SetPixel(j, i, iColor)
            Next
            lBmp.SetPixel(0, i, Color.Transparent)
            lBmp.SetPixel(15, i, Color.Transparent)

        Next
        ' Only the small list receives the recolored bitmap. Image(iImage) and ImageStream(iImage)
        ' keep returning the original resource.
        ReplaceImageInImageList(iImage, lBmp)

    End Sub


    ''' ---------------------------------------------------------------------------------------------
    ''' <summary>
    ''' Copys the existing icon to a new bitmap, replace the color and return. Color replacement
    ''' methdt uses pixel from 1,12 to 14 ,12 to verify the original icon's pixel. So icons can have
    ''' a border color and different background geradient colors. Generally, always keep maximum 3
    ''' diffferent colors to prevent grayscale effects.
    ''' </summary>
    ''' <param name="iImageIndex">Index of image to be mapped and checked if its color can be replaced</param>
    ''' <param name="iColor">New color to be replaced inside this icon</param>
    ''' ---------------------------------------------------------------------------------------------
    Public Shared Sub RepaintColor(ByVal iImageIndex As Integer, ByVal iColor As Color)
        Dim lBmp As Bitmap
        ' This overload works only where FileName(iImageIndex) names an embedded resource. For an
        ' image loaded from a file, or an unknown index, there is no resource stream and creating
        ' the image throws.
        Dim lSource As Image = Image(iImageIndex)
        Dim lImg As Image = CType(lSource.Clone, Image)
        'Beobachtung: Der Hintergrund eines qv.-Icon ist: 
        '2. Farbbereich: Z.12 : X.1 bis X.14 
        '3. Farbbereich: Z.0 UND Z.15 
        '('1. Farbbereich' wäre die nicht einfarbige Umrandung)
        lBmp = New Bitmap(lImg)
        ' The new bitmap is a copy, so the decoded picture and its clone are released here.
        lImg.Dispose()
        lSource.Dispose()
        ' Same region as the enum overload: rows 12 to 15, columns 1 to 14 recolored, columns 0
        ' and 15 made transparent. The source must be at least 16 by 16 pixels.
        For i As Integer = 12 To 15
            For j As Integer = 1 To 14
                lBmp.SetPixel(j, i, iColor)
            Next
            lBmp.SetPixel(0, i, Color.Transparent)
            lBmp.SetPixel(15, i, Color.Transparent)

        Next
        ' The index is used as both the SortedList key and the ImageList position, so it has to be
        ' one that already exists. Otherwise nothing is replaced.
        ReplaceImageInImageList(iImageIndex, lBmp)

    End Sub


#End Region

#Region "Converter"

    ''' ---------------------------------------------------------------------------------------------
    ''' <summary>
    ''' Converts an certain image to an Icon.
    ''' </summary>
    ''' <param name="iImg">Converting information</param>
    ''' <returns>The icon to be created or nothing if icon is corrupt/unloadable.</returns>
    ''' <remarks>This method is not in use save no icon/image file.</remarks>
    ''' ---------------------------------------------------------------------------------------------
    Public Shared Function Image2Icon(ByVal iImg As Image) As Icon
        ' The clone keeps the caller's image unchanged. The cast to Bitmap throws an
        ' InvalidCastException for an Image that is not a Bitmap, such as a Metafile.
        Dim lBmp As Bitmap = CType(iImg.Clone, Bitmap)
        ' Icon.FromHandle does not take ownership of the handle made by GetHicon. Disposing the
        ' returned Icon leaves that GDI icon handle alive.
        Return System.Drawing.Icon.FromHandle(lBmp.GetHicon)
    End Function


    ''' ---------------------------------------------------------------------------------------------
    ''' <summary>
    ''' Converts an certain image to an Icon using a given transparent color.
    ''' </summary>
    ''' <param name="iImg">Converting information</param>
    ''' <param name="iTransparentColor">Color of image to be handled as transparent if this value is not nothing.</param>
    ''' <returns>The icon to be created or nothing if icon is corrupt/unloadable.</returns>
    ''' <remarks>This method is not in use save no icon/image file. Note: Under WinXP white icons are forced by Shell to be
    ''' black when used as treeview icon, if the specified transparent color is white. Use for such icons custom transparent color
    ''' means null color.</remarks>
    ''' ---------------------------------------------------------------------------------------------
    Public Shared Function Image2Icon(ByVal iImg As Image, ByVal iTransparentColor As Color) As Icon
        Dim lBmp As Bitmap = CType(iImg.Clone, Bitmap)
        ' Color.Empty, the default Color value, means no transparency is applied.
        ' Color.Transparent is a named color whose IsEmpty is False, so passing it does call
        ' MakeTransparent.
        If Not iTransparentColor.IsEmpty Then
            ' MakeTransparent works on the clone only, so the caller's image keeps its original
            ' colors.
            lBmp.MakeTransparent(iTransparentColor)
        End If
        Return System.Drawing.Icon.FromHandle(lBmp.GetHicon)
    End Function

    ''' ---------------------------------------------------------------------------------------------
    ''' <summary>
    ''' Converts an certain bitmap to an Icon.
    ''' </summary>
    ''' <param name="iBmp">Converting information</param>
    ''' <returns>The icon to be created or nothing if icon is corrupt/unloadable.</returns>
    ''' <remarks>This method is not in use save no icon/image file.</remarks>
    ''' ---------------------------------------------------------------------------------------------
    Public Overloads Shared Function Bitmap2Icon( _
        ByVal iBmp As Bitmap, _
        ByVal iTransparentColor As Color) As Icon

        ' Unlike Image2Icon, no clone is made here. MakeTransparent changes the bitmap the caller
        ' passed in, and the caller sees the change afterwards.
        If Not iTransparentColor.IsEmpty Then
            iBmp.MakeTransparent(iTransparentColor)
        End If
        ' The handle from GetHicon is not owned by the returned Icon. Disposing the Icon leaves
        ' the handle alive.
        Return System.Drawing.Icon.FromHandle(iBmp.GetHicon)

    End Function

    ''' ---------------------------------------------------------------------------------------------
    ''' <summary>
    ''' Converts an certain bitmap to an Icon.
    ''' </summary>
    ''' <param name="iIndex">Index of the image list</param>
    ''' <returns>Bitmap of that index</returns>
    ''' ---------------------------------------------------------------------------------------------
    Public Shared Function Image2BitmapByIndex(ByVal iIndex As Integer) As Bitmap
        ' The bitmap is read from the small list, so it reflects RepaintColor and images loaded
        ' from files, not the raw resource. The index must be below SmallImageList.Images.Count,
        ' otherwise the indexer throws.
        Return CType(BExSharedImageList.SmallImageList.Images.Item(iIndex), System.Drawing.Bitmap)
    End Function


    ''' ---------------------------------------------------------------------------------------------
    ''' <summary>
    ''' Converts an certain bitmap to an Icon.
    ''' </summary>
    ''' <param name="iBmp">Converting information</param>
    ''' <returns>The icon to be created or nothing if icon is corrupt/unloadable.</returns>
    ''' ---------------------------------------------------------------------------------------------
    Public Overloads Shared Function Bitmap2Icon(ByVal iBmp As Bitmap) As Icon
        ' No color is made transparent here. A Fuchsia background, which the ImageLists hide,
        ' shows up in the icon.
        Return Icon.FromHandle(iBmp.GetHicon())
    End Function


    ''' ---------------------------------------------------------------------------------------------
    ''' <summary>
    ''' This method can be used from outside to add very specific images from File System.
    ''' If any error occurs the default image will be returned.
    ''' </summary>
    ''' <param name="iKey">KeyForFileList wird verwendet um das Bild bei existierendem Eintrag zu finden, 
    ''' sonst wird Dateiname verwendet</param>
    ''' <returns>The index of the image in the image list, otherwise 0</returns>
    ''' ---------------------------------------------------------------------------------------------
    Public Overloads Shared Function ImageListIndexOrLoadFromFile( _
      ByVal iKey As String _
      ) As Integer
        ' Every exception, including a failed load or a Nothing icon, is swallowed. The function
        ' then ends without a Return and yields 0, the index of the dummy image.
        Try
            Dim lIndex As Integer
            Dim lFound As Boolean

            ' A key accepted by IsBWURN is resolved first. The resolved name, not the key as
            ' given, is what gets searched and stored, so a URN and the plain name it resolves to
            ' share one entry.
            If BExFileServices.IsBWURN(iKey) Then
                Dim lFile As String = BExFileServices.ResolveBWURN(iKey)
                ' An entry found here was loaded by an earlier call, so each file is read only
                ' once per process.
                lIndex = BExSharedImageList.ImageIndex(lFile, lFound)
                If lFound Then
                    Return lIndex
                Else
                    ' Bild aus Datei laden und unter IndexAsFileName einfügen
                    BExSharedImageList.AddImageToImageList(BExSharedImageList.FileLoadIconSafe(lFile).ToBitmap, lFile)
                    ' The Image overload has just stored the resolved name under a new Integer
                    ' key, so this lookup finds that key. If FileLoadIconSafe returned Nothing,
                    ' the ToBitmap call above has already thrown, and the Catch below turns that
                    ' into 0.
                    lIndex = BExSharedImageList.ImageIndex(lFile, lFound)
                    If lFound Then
                        Return lIndex
                    End If
                End If
            Else
                ' A plain key is matched exactly, with case, against the names stored so far.
                ' Built-in resource names such as "OT_QUERY.bmp" match too, except when the only
                ' match is index 0.
                lIndex = BExSharedImageList.ImageIndex(iKey, lFound)
                If lFound Then
                    Return lIndex
                Else
                    ' Bild aus Datei laden und unter IndexAsFileName einfügen
                    BExSharedImageList.AddImageToImageList(BExSharedImageList.FileLoadIconSafe(iKey).ToBitmap, iKey)
                    ' As in the URN branch, the freshly added entry is found again under its new
                    ' Integer key. Should it not be found, control falls through to the end and 0
                    ' is returned.
                    lIndex = BExSharedImageList.ImageIndex(iKey, lFound)
                    If lFound Then
                        Return lIndex
                    End If
                End If
            End If

        Catch e As Exception
            ' nix MachMa
        End Try
    End Function


    ''' ---------------------------------------------------------------------------------------------
    ''' <summary>
    ''' This method can be used from outside.
    ''' </summary>
    ''' ---------------------------------------------------------------------------------------------
    Protected Overloads Shared Function FileLoadIconSafe(ByVal iFileName As String) As Icon
        ' BW URN detection
        Dim lFileName As String
        ' The resolved name is what is loaded and what decides between the Icon and Bitmap paths.
        If BExFileServices.IsBWURN(iFileName) Then
            lFileName = BExFileServices.ResolveBWURN(iFileName)
        Else
            lFileName = iFileName
        End If

        ' The trace line shows both the name as given and the resolved name, which tells a bad URN
        ' apart from a missing file.
        BExTrace.WriteLine("$ Accessing Icon from " & iFileName & "->" & lFileName)

        Dim lIcon As Icon = Nothing
        ' EndsWith is case-sensitive here, so a name ending in ".ICO" goes down the Bitmap path
        ' below instead of the Icon path.
        If lFileName.EndsWith(".ico") Then
            Try
                lIcon = New Icon(lFileName)
                ' The Bitmap from ToBitmap is discarded. The call only makes the icon data decode
                ' inside the Try.
                lIcon.ToBitmap()
            Catch e As Exception
                ' nix MachMa
            End Try


        Else
            Try
                ' No transparent color is passed, so the bitmap's pixels go into the icon
                ' unchanged. The icon is a copy, so the bitmap is disposed to release the file.
                Using lBitmap As New Bitmap(lFileName)
                    lIcon = Bitmap2Icon(lBitmap)
                End Using

            Catch e As Exception
                ' nix MachMa
            End Try
        End If
        ' Nothing is returned when the file could not be opened or decoded.
        ' ImageListIndexOrLoadFromFile relies on the resulting exception to fall back to index 0.
        Return lIcon
    End Function

#End Region

End Class
