''' <summary>
''' Loads named icons and bitmaps from a resource set and fills a WinForms ImageList with them in a
''' fixed order. The public rm field starts on the embedded Iconset resources. Assigning
''' CurrentIconSet swaps rm for a file-based set under the startup folder. getIcon, getBitmap and
''' fillImageList all read through whichever rm is current when they run. The icon set must
''' therefore be chosen before fillImageList is called, because images already added are not
''' refreshed. The iconTypes values match the positions fillImageList adds, so callers can use a
''' member as an image index.
''' </summary>
Public Class IconSet
    ''' <summary>
    ''' Backing store for CurrentIconSet. It stays Nothing until the property is first set, even
    ''' though rm already serves the embedded set, so the getter cannot tell whether an icon set is
    ''' loaded.
    ''' </summary>
    Private v_CurrentIconSet As String
    ''' <summary>
    ''' Embedded default: it looks up the manifest resources with base name Iconset in this
    ''' assembly. Because the field is public, outside code can also replace it, which changes every
    ''' later lookup.
    ''' </summary>
    Public rm As System.Resources.ResourceManager = New System.Resources.ResourceManager("Iconset", System.Reflection.Assembly.GetExecutingAssembly)

    ''' <summary>
    ''' The property is untyped, so it holds Object, and the setter concatenates Value as a string.
    ''' Reading it returns exactly what was assigned, not the base name that was built from it.
    ''' </summary>
    Property CurrentIconSet()
        Get
            Return v_CurrentIconSet
        End Get
        Set(ByVal Value)
            v_CurrentIconSet = Value
            ' CreateFileBasedResourceManager is shared, so calling it through rm ignores the old
            ' manager and returns a new one that reads .resources files from the Icons folder.
            ' Example: setting Dark gives base name DarkIconset, looked up in
            ' StartupPath\Resources\Icons. Passing Nothing uses the default ResourceSet type.
            ' Icons already placed in an ImageList keep the old set.
            rm = rm.CreateFileBasedResourceManager(Value & "Iconset", System.Windows.Forms.Application.StartupPath & "\Resources\Icons", Nothing)
        End Set
    End Property

    ''' <summary>
    ''' Each value equals the index at which fillImageList adds the matching icon, so converting a
    ''' member to Integer selects that image. NONE is -1, outside the filled range 0 to 91, and an
    ''' ImageIndex of -1 means no image. Adding a member means adding a call at the same position in
    ''' fillImageList.
    ''' </summary>
    Public Enum iconTypes
        NONE = -1
        ICO_NEW = 0
        ICO_OPEN = 1
        ICO_SAVE = 2
        ICO_SAVEALL = 3
        ICO_PRINT = 4
        ICO_WORKSPACE = 5
        ICO_PROJECT = 6
        ICO_CUT = 7
        ICO_COPY = 8
        ICO_PASTE = 9
        ICO_REFRESH = 10
        ICO_UNDERLINE = 11
        ICO_BOLD = 12
        ICO_ITALIC = 13
        ICO_ALIGNJUSTIFY = 14
        ICO_ALIGNLEFT = 15
        ICO_ALIGNRIGHT = 16
        ICO_ALIGNCENTER = 17
        ICO_FONT = 18
        ICO_FORECOLOR = 19
        ICO_BGCOLOR = 20
        ICO_FIND = 21
        ICO_FINDREPLACE = 22
        ICO_SORTASC = 23
        ICO_SORTDESC = 24
        ICO_INSERTROWS = 25
        ICO_DELETEROWS = 26
        ICO_FONTSIZE = 27
        ICO_FILLDOWN = 28
        ICO_REFRESH2 = 29
        ICO_INSERTEFFECT = 30
        ICO_CAPTURECUES = 31
        ICO_RENUMBERCUES = 32
        ICO_OFFSETTIME = 33
        ICO_SHOWCOLUMN = 34
        ICO_HIDECOLUMN = 35
        ICO_RENUMBERADDRESSES = 36
        ICO_VALIDATEADDRESSES = 37
        ICO_RESETADDRESSES = 38
        ICO_FREEADDRESSES = 39
        ICO_MODULESLAYOUT = 40
        ICO_FIRINGTABLESMANAGER = 41
        ICO_CONFIGURETIMECODE = 42
        ICO_CONFIGUREWAVEDISPLAY = 43
        ICO_MANUALMODE = 44
        ICO_COUNTDOWNDISPLAY = 45
        ICO_VALIDATEWHITTOLERANCE = 46
        ICO_ADDPFT = 47
        ICO_SUBTRACTPFT = 48
        ICO_REPORTGENERATOR = 49
        ICO_REPORTCONFIGURATION = 50
        ICO_HELP = 51
        ICO_PREFERENCES = 52
        ICO_EXIT = 53
        ICO_SOUND = 54
        ICO_BEHAVIOR = 55
        ICO_DELAY = 56
        ICO_PARTICLE = 57
        ICO_SHELL = 58
        ICO_3DPOS_GETMEASURE = 59
        ICO_3DPOS_MAKEPOSITIONARRAY = 60
        ICO_3DPOS_MAKEPOSITIONCIRCLE = 61
        ICO_3DPOS_MAKEPOSITIONLINE = 62
        ICO_3DPOS_MAKEPOSITIONSINGLE = 63
        ICO_3DPOS_MOVEBACKGROUND = 64
        ICO_3DPOS_MOVEPOSITION = 65
        ICO_3DPOS_RESIZEBACKGROUND = 66
        ICO_3DPOS_ROTATEPOSITIONS = 67
        ICO_3DPOS_SELECTION = 68
        ICO_3DPOS_SETSTAGESIZE = 69
        ICO_ACCESS = 70
        ICO_EMAIL = 71
        ICO_EXCEL = 72
        ICO_FOLDER = 73
        ICO_FOLDERLINK = 74
        ICO_POWERPOINT = 75
        ICO_WORD = 76
        ICO_URL = 77
        ICO_IMAGE = 78
        ICO_PDF = 79
        ICO_MOVIE = 80
        ICO_TEXT = 81
        ICO_WMP = 82
        ICO_CONTACT = 83
        ICO_SUM = 84
        ICO_FILTER = 85
        ICO_FILTERMANAGER = 86
        ICO_FILTERNONE = 87
        ICO_FILTERQUICK = 88
        ICO_INFO = 89
        ICO_PIN = 90
        ICO_PIN_NO = 91
    End Enum

    ''' <summary>
    ''' Looks the name up in the current rm; GetObject returns Nothing for an unknown name. The
    ''' Object is converted implicitly to Icon, which fails with InvalidCastException if the
    ''' resource is some other type. The name is a plain string, not an iconTypes member.
    ''' </summary>
    Function getIcon(ByVal Icon As String) As System.Drawing.Icon
        Return rm.GetObject(Icon)
    End Function
    ''' <summary>
    ''' Same lookup as getIcon through the same rm, so bitmaps follow the chosen icon set too. The
    ''' resource under this name must actually be a Bitmap, since an Icon stored there fails the
    ''' implicit conversion.
    ''' </summary>
    Function getBitmap(ByVal BitmapName As String) As System.Drawing.Bitmap
        Return rm.GetObject(BitmapName)
    End Function

    ''' <summary>
    ''' Appends one icon per call, so each call's position becomes its image index, as the trailing
    ''' numbers record. Inserting or moving a line shifts every later index. IL is not cleared
    ''' first, so a second call appends after the 92 images already added. Returns no value.
    ''' </summary>
    Function fillImageList(ByRef IL As System.Windows.Forms.ImageList)
        ' *** fill the Imagelist with icons ***

        IL.Images.Add(getIcon("ICO_NEW"))                    '000
        ' Each getIcon call reads rm at that moment, so the icons come from the set that
        ' CurrentIconSet selected before this method ran.
        IL.Images.Add(getIcon("ICO_OPEN"))                  '001
        IL.Images.Add(getIcon("ICO_SAVE"))                  '002
        IL.Images.Add(getIcon("ICO_SAVEALL"))               '003
        IL.Images.Add(getIcon("ICO_PRINT"))                 '004
        IL.Images.Add(getIcon("ICO_WORKSPACE"))             '005
        IL.Images.Add(getIcon("ICO_PROJECT"))               '006
        IL.Images.Add(getIcon("ICO_CUT"))                   '007
        IL.Images.Add(getIcon("ICO_COPY"))                  '008
        IL.Images.Add(getIcon("ICO_PASTE"))                 '009
        IL.Images.Add(getIcon("ICO_REFRESH"))               '010
        IL.Images.Add(getIcon("ICO_UNDERLINE"))             '011
        IL.Images.Add(getIcon("ICO_BOLD"))                  '012
        IL.Images.Add(getIcon("ICO_ITALIC"))                '013
        IL.Images.Add(getIcon("ICO_ALIGNJUSTIFY"))          '014
        IL.Images.Add(getIcon("ICO_ALIGNLEFT"))             '015
        IL.Images.Add(getIcon("ICO_ALIGNRIGHT"))            '016
        IL.Images.Add(getIcon("ICO_ALIGNCENTER"))           '017
        IL.Images.Add(getIcon("ICO_FONT"))                  '018
        IL.Images.Add(getIcon("ICO_FORECOLOR"))             '019
        IL.Images.Add(getIcon("ICO_BGCOLOR"))               '020
        IL.Images.Add(getIcon("ICO_FIND"))                  '021
        IL.Images.Add(getIcon("ICO_FINDREPLACE"))           '022
        IL.Images.Add(getIcon("ICO_SORTASC"))               '023
        IL.Images.Add(getIcon("ICO_SORTDESC"))              '024
        IL.Images.Add(getIcon("ICO_INSERTROWS"))            '025
        IL.Images.Add(getIcon("ICO_DELETEROWS"))            '026
        IL.Images.Add(getIcon("ICO_FONTSIZE"))              '027
        IL.Images.Add(getIcon("ICO_FILLDOWN"))              '028
        IL.Images.Add(getIcon("ICO_REFRESH2"))              '029
        IL.Images.Add(getIcon("ICO_INSERTEFFECTS"))         '030
        IL.Images.Add(getIcon("ICO_CAPTURECUES"))           '031
        IL.Images.Add(getIcon("ICO_RENUMBERCUES"))          '032
        IL.Images.Add(getIcon("ICO_OFFSETTIME"))            '033
        IL.Images.Add(getIcon("ICO_SHOWCOLUMN"))            '034
        IL.Images.Add(getIcon("ICO_HIDECOLUMN"))            '035
        IL.Images.Add(getIcon("ICO_RENUMBERADDRESSES"))     '036
        IL.Images.Add(getIcon("ICO_VALIDATEADDRESSES"))     '037
        IL.Images.Add(getIcon("ICO_RESETADDRESSES"))        '038
        IL.Images.Add(getIcon("ICO_FREEADDRESSES"))         '039
        IL.Images.Add(getIcon("ICO_MODULESLAYOUT"))         '040
        IL.Images.Add(getIcon("ICO_FIRINGTABLESMANAGER"))   '041
        IL.Images.Add(getIcon("ICO_CONFIGURETIMECODE"))     '042
        IL.Images.Add(getIcon("ICO_CONFIGUREWAVEDISPLAY"))  '043
        IL.Images.Add(getIcon("ICO_MANUALMODE"))            '044
        IL.Images.Add(getIcon("ICO_COUNTDOWNDISPLAY"))      '045
        IL.Images.Add(getIcon("ICO_VALIDATEWITHTOLERANCE"))  '046
        IL.Images.Add(getIcon("ICO_ADDPFT"))                '047
        IL.Images.Add(getIcon("ICO_SUBTRACTPFT"))           '048
        IL.Images.Add(getIcon("ICO_REPORTGENERATOR"))       '049
        IL.Images.Add(getIcon("ICO_REPORTCONFIGURATION"))   '050
        IL.Images.Add(getIcon("ICO_HELP"))                  '051
        IL.Images.Add(getIcon("ICO_PREFERENCES"))           '052
        IL.Images.Add(getIcon("ICO_EXIT"))                  '053
        IL.Images.Add(getIcon("ICO_SOUND"))                 '054
        IL.Images.Add(getIcon("ICO_BEHAVIOR"))              '055
        IL.Images.Add(getIcon("ICO_DELAY"))                 '056
        IL.Images.Add(getIcon("ICO_PARTICLE"))              '057
        IL.Images.Add(getIcon("ICO_SHELL"))                '058
        ' The keys are literal strings, independent of the iconTypes names. Renaming an enum
        ' member therefore leaves the resource loaded here unchanged, and each spelling here must
        ' match a key in the resource file.
        IL.Images.Add(getIcon("ICO_3DPOS_GETMEASURE"))  '059
        IL.Images.Add(getIcon("ICO_3DPOS_MAKEPOSITIONARRAY"))  '060
        IL.Images.Add(getIcon("ICO_3DPOS_MAKEPOSITIONCIRCLE"))  '061
        IL.Images.Add(getIcon("ICO_3DPOS_MAKEPOSITIONLINE"))  '062
        IL.Images.Add(getIcon("ICO_3DPOS_MAKEPOSITIONSINGLE"))  '063
        IL.Images.Add(getIcon("ICO_3DPOS_MOVEBACKGROUND"))  '064
        IL.Images.Add(getIcon("ICO_3DPOS_MOVEPOSITIONS"))  '065
        IL.Images.Add(getIcon("ICO_3DPOS_RESIZEBACKGROUND"))  '066
        IL.Images.Add(getIcon("ICO_3DPOS_ROTATEPOSITIONS"))  '067
        IL.Images.Add(getIcon("ICO_3DPOS_SELECTION"))  '068
        IL.Images.Add(getIcon("ICO_3DPOS_SETSTAGESIZE"))  '069
        IL.Images.Add(getIcon("ICO_ACCESS"))  '070
        IL.Images.Add(getIcon("ICO_EMAIL"))  '071
        IL.Images.Add(getIcon("ICO_EXCEL"))  '072
        IL.Images.Add(getIcon("ICO_FOLDER"))  '073
        IL.Images.Add(getIcon("ICO_FOLDERLINK"))  '074
        IL.Images.Add(getIcon("ICO_POWERPOINT"))  '075
        IL.Images.Add(getIcon("ICO_WORD"))  '076
        IL.Images.Add(getIcon("ICO_URL"))  '077
        IL.Images.Add(getIcon("ICO_IMAGE"))  '078
        IL.Images.Add(getIcon("ICO_PDF"))  '079
        IL.Images.Add(getIcon("ICO_MOVIE"))  '080
        IL.Images.Add(getIcon("ICO_TEXT"))  '081
        IL.Images.Add(getIcon("ICO_WMP"))  '082
        IL.Images.Add(getIcon("ICO_CONTACT"))  '083
        IL.Images.Add(getIcon("ICO_SUM"))  '084
        IL.Images.Add(getIcon("ICO_FILTER"))  '085
        IL.Images.Add(getIcon("ICO_FILTERMANAGER"))  '086
        IL.Images.Add(getIcon("ICO_FILTERNONE"))  '087
        IL.Images.Add(getIcon("ICO_FILTERQUICK"))  '088
        IL.Images.Add(getIcon("ICO_INFO"))  '089
        IL.Images.Add(getIcon("ICO_PIN"))  '090
        ' Last entry, position 91, matching ICO_PIN_NO = 91 in iconTypes. A new icon goes after it
        ' as position 092, with a matching enum member.
        IL.Images.Add(getIcon("ICO_PIN_NO"))  '091

    End Function
End Class
