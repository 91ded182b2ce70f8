' Holds the program's shared state as module-level fields, with no methods of its own, so other
' code reads and writes these fields directly. The fields cover scratch strings, numbers, flags
' and characters; two SQL connection and command pairs with two reader slots; one WebClient and
' two lock objects; fixed-size object grids and small tables; and a large set of strings. Most of
' those strings are computed once by passing a numeric key through StringTable.bla and then
' CodeResolver.mf. Every initializer runs top to bottom the first time any member is touched.
' Fields built from earlier fields, such as the DefaultText values, PageList and ConnectionString,
' therefore take whatever those earlier fields held at that moment.
Imports System.IO
Imports System.Net
Imports System.Data.SqlClient

''' <summary>
''' The module has no access modifier, so it is Friend. Its Public members can therefore be reached
''' only from inside this assembly, the same as its Friend members. Every member is shared, and
''' there is no instance to create or reset, so values persist for the whole life of the process.
''' </summary>
Module AppState
    ''' <summary>
    ''' VB applies the trailing As String to every name in the list, so all four parts are strings
    ''' that start as Nothing. They are read only once, when ConnectionString is built during module
    ''' initialization. Assigning a part later does not change ConnectionString. The order of
    ''' declaration here does not matter; the concatenation uses Part1, Part2, Part3, Part4 in that
    ''' order.
    ''' </summary>
    Friend ConnectionPart4, ConnectionPart3, ConnectionPart1, ConnectionPart2 As String
    ''' <summary>
    ''' Every name in the list shares the As String type and starts as Nothing. Concatenating one
    ''' with &amp; treats Nothing as an empty string and does not throw. Calling a member on it,
    ''' such as Length or Trim, throws NullReferenceException until the field has been assigned.
    ''' </summary>
    Friend Text1, Text2, Text3, Text4, Text5, Text6, Text7, Text8, Text9, Text10, Text11, Text12, Text13 As String
    Friend Text14, Text15, Text16, Text17 As String
    ''' <summary>
    ''' An Integer with no initializer, so it starts at 0 and has no other value until some caller
    ''' assigns one.
    ''' </summary>
    Friend Number1 As Integer
    Friend Text18, Text19 As String
    ''' <summary>
    ''' If InputReader is built over InputStream, disposing the reader also closes this stream,
    ''' which is StreamReader's default behavior. The stream cannot be reused afterwards. Closing
    ''' only the stream instead leaves the reader unable to refill its buffer, so its next read past
    ''' buffered data throws.
    ''' </summary>
    Friend InputStream As Stream
    Friend InputReader As StreamReader
    Friend Text20 As String
    Friend Number2, Number3, Number4 As Integer
    Friend Text21, Text22, Text23, Text24, Text25, Text26 As String
    ''' <summary>
    ''' A SqlDataReader keeps its connection busy until the reader is closed. On a connection
    ''' without MultipleActiveResultSets, running another command while this reader is open throws
    ''' InvalidOperationException. The reader must be closed before its connection issues a new
    ''' command.
    ''' </summary>
    Friend ActiveReader As SqlDataReader
    Friend Text27 As String
    ''' <summary>
    ''' A second reader slot, with the same rule as ActiveReader. If both are open at once, they can
    ''' only be on different connections, such as Connection and SecondConnection below, unless
    ''' multiple active result sets are enabled.
    ''' </summary>
    Friend PendingReader As SqlDataReader
    Friend Text28, Text29, Text30, Text31, Text32, Text33 As String
    Friend Text34, Text35 As String
    ''' <summary>
    ''' Booleans without initializers start False.
    ''' </summary>
    Friend Flag1, Flag2 As Boolean
    Friend Number5 As Integer
    Friend Text36 As String
    Friend Number6, Number7 As Integer
    Friend Text37, Text38, Text39 As String
    ''' <summary>
    ''' A Char with no initializer starts as the null character, ChrW(0), not a space. A test such
    ''' as Char1 = " "c is therefore False until the field is assigned.
    ''' </summary>
    Friend Char1, Char2 As Char
    ''' <summary>
    ''' These eighteen strings start as Nothing like the other Text fields. Nothing in this module
    ''' gives any of them a value.
    ''' </summary>
    Friend Text40, Text41, Text42, Text43, Text44, Text45, Text46, Text47, Text48, Text49, Text50, Text51, Text52, Text53, Text54, Text55, Text56, Text57 As String
    Friend Flag3 As Boolean
    Friend Text58, Text59, Text60 As String
    ''' <summary>
    ''' String arrays start as Nothing, not as empty arrays. Reading Length, indexing, or running
    ''' For Each on TextList1 throws NullReferenceException until an array, for example one from
    ''' String.Split, has been assigned.
    ''' </summary>
    Friend TextList1 As String()
    Friend Text61, Text62 As String
    ''' <summary>
    ''' The form "TextList2() As String" declares the same type as "As String()" on the neighboring
    ''' lines. It also starts as Nothing.
    ''' </summary>
    Friend TextList2() As String
    Friend TextList3 As String()
    Friend Text63, Text64, Text65, Text66, Text67, Text68, Text69, Text70, Text71, Text72, Text73, Text74, Text75, Text76, Text77, Text78, Text79 As String
    Friend Text80, Text81, Text82, Text83, Text84, Text85 As String
    Friend Text86, Text87, Text88, Text89, Text90, Text91, Text92, Text93 As String
    Friend Text94, Text95, Text96, Text97, Text98, Text99, Text100, Text101, Text102 As String
    ''' <summary>
    ''' Integer fields start at 0. Because they are shared module fields, a value written by one
    ''' caller stays visible to every later reader until it is overwritten.
    ''' </summary>
    Friend Number8, Number9, Number10, Number11, Number12, Number13, Number14, Number15 As Integer
    Friend Flag4 As Boolean
    Friend Char3 As Char
    Friend Text103 As String
    ''' <summary>
    ''' More Integer fields, which start at 0 and are shared by all callers.
    ''' </summary>
    Friend Number16, Number17, Number18, Number19, Number20, Number21 As Integer
    Friend Char4 As Char
    Friend Text104, Text105, Text106 As String
    Friend Number22 As Integer
    Friend Text107, Text108 As String
    Friend Flag5, Flag6 As Boolean
    Friend Text109, Text110 As String
    ''' <summary>
    ''' These three are marked Public but, because the module itself is Friend, they are no more
    ''' visible than the Friend fields above. They start at 0.
    ''' </summary>
    Public Number23, Number24, Number25 As Integer
    ''' <summary>
    ''' Ten counters, Table1Count through Table10Count, each starting at 0. No code in this module
    ''' ties a counter to the Table array of the same number. Any such link is kept only by the code
    ''' that updates them.
    ''' </summary>
    Public Table1Count, Table2Count, Table3Count, Table4Count, Table5Count As Integer
    Public Table6Count, Table7Count, Table8Count, Table9Count, Table10Count As Integer
    ''' <summary>
    ''' Starts False, the Boolean default.
    ''' </summary>
    Public Flag7 As Boolean

    ''' <summary>
    ''' This is the first initializer that calls other code. If StringTable.bla or CodeResolver.mf
    ''' throws here or in any later initializer, the runtime raises TypeInitializationException.
    ''' After that, every later access to any AppState member fails the same way for the rest of the
    ''' process, not only access to this field.
    ''' </summary>
    Friend Literal1 As String = CodeResolver.mf(StringTable.bla(311913205))
    ''' <summary>
    ''' A single WebClient is created during initialization and shared by all callers. Headers,
    ''' BaseAddress, QueryString and Credentials live on the instance, so a value set by one caller
    ''' is still present for the next request made by anyone. WebClient rejects a second operation
    ''' while an asynchronous one is still running on the same instance. Overlapping downloads
    ''' therefore need separate instances or must be serialized.
    ''' </summary>
    Friend Downloader As New WebClient()
    ''' <summary>
    ''' These are fresh Object instances whose only possible role is their identity, for example as
    ''' SyncLock targets. Locking works only if every thread locks the very same instance.
    ''' Reassigning either field while a thread holds the old object would let another thread enter.
    ''' If any code takes both locks, it has to take them in one fixed order everywhere to avoid a
    ''' deadlock.
    ''' </summary>
    Friend CacheLock As Object = New Object()
    Friend ConnectionLock As Object = New Object()
    ''' <summary>
    ''' An explicit "= False" gives the same value as leaving the initializer out. These six flags
    ''' start False, like the flags above.
    ''' </summary>
    Friend Flag8 As Boolean = False
    Friend Flag9 As Boolean = False
    Friend Flag10 As Boolean = False
    Friend Flag11 As Boolean = False
    Friend Flag12 As Boolean = False
    Friend Flag13 As Boolean = False
    ''' <summary>
    ''' Assigning Nothing matches the default value of a String field, so Text111 starts exactly
    ''' like the uninitialized Text fields.
    ''' </summary>
    Friend Text111 As String = Nothing
    ''' <summary>
    ''' Unlike the other Integer fields, Number26 starts at 21 rather than 0.
    ''' </summary>
    Friend Number26 As Integer = 21
    ''' <summary>
    ''' Each NumberText field holds the decimal digits of an integer, made by CStr, with no padding:
    ''' CStr(9) gives "9" and CStr(26) gives "26". A comparison with "09" is therefore False.
    ''' Compared as strings, "9" sorts after "26", so any ordering of these must convert them back
    ''' to integers first.
    ''' </summary>
    Friend NumberText1 As String = CStr(9)
    Friend NumberText2 As String = CStr(26)
    Friend NumberText3 As String = CStr(33)
    Friend NumberText4 As String = CStr(6)
    Friend NumberText5 As String = CStr(34)
    Friend NumberText6 As String = CStr(32)
    Friend NumberText7 As String = CStr(5)
    Friend NumberText8 As String = CStr(39)
    Friend NumberText9 As String = CStr(8)
    Friend NumberText10 As String = CStr(7)
    Friend NumberText11 As String = CStr(13)
    Friend NumberText12 As String = CStr(35)
    Friend NumberText13 As String = CStr(43)
    Friend NumberText14 As String = CStr(28)
    Friend NumberText15 As String = CStr(17)
    Friend NumberText16 As String = CStr(38)
    Friend NumberText17 As String = CStr(2)
    ''' <summary>
    ''' A Double explicitly set to 0, the same as its default.
    ''' </summary>
    Friend DoubleValue1 As Double = 0
    Friend Flag14 As Boolean = False
    Friend Flag15 As Boolean = False
    Friend Flag16 As Boolean = False
    Friend Flag17 As Boolean = False
    ''' <summary>
    ''' Resolved the same way as Literal1: the key goes through StringTable.bla and the result
    ''' through CodeResolver.mf, once, during initialization.
    ''' </summary>
    Friend Literal2 As String = CodeResolver.mf(StringTable.bla(311903716))
    ''' <summary>
    ''' The connection is created with no ConnectionString, so calling Open throws
    ''' InvalidOperationException until one is set. ConnectionString can only be changed while the
    ''' connection is closed. Command is created with no Connection and no CommandText, and
    ''' executing it throws until both are assigned. Nothing here links Command to Connection.
    ''' </summary>
    Friend Connection As New SqlConnection()
    Friend Command As New SqlCommand()
    ''' <summary>
    ''' A second, independent connection and command pair with the same starting state as the first.
    ''' Each one opens its own physical connection, so a reader can stay open on one while a command
    ''' runs on the other.
    ''' </summary>
    Friend SecondConnection As New SqlConnection()
    Friend SecondCommand As New SqlCommand()
    ''' <summary>
    ''' Starts False, the same as the flags above and below it.
    ''' </summary>
    Friend Flag18 As Boolean = False
    Friend Text112 As String = Nothing
    Friend Flag19 As Boolean = False
    Friend Flag20 As Boolean = False
    Friend Flag21 As Boolean = False
    Friend Flag22 As Boolean = False
    ''' <summary>
    ''' VB array bounds are upper indices, not lengths. Grid1(18, 500) therefore has 19 rows by 501
    ''' columns, or 9519 Object cells, indexed 0..18 and 0..500. Index 501 throws
    ''' IndexOutOfRangeException. Every cell starts as Nothing.
    ''' </summary>
    Friend Grid1(18, 500) As Object
    ''' <summary>
    ''' Grid2 has the same shape as Grid1 but is a separate array. A plain assignment such as Grid2
    ''' = Grid1 would make both names refer to one array; copying the cells needs Array.Copy or
    ''' Clone.
    ''' </summary>
    Friend Grid2(18, 500) As Object
    ''' <summary>
    ''' Grid3 has 19 rows but only one column, index 0. ReDim Preserve can change only the last
    ''' dimension. ReDim Preserve Grid3(18, 4), for example, gives five columns and keeps column 0,
    ''' but changing the 18 while preserving raises an error at run time.
    ''' </summary>
    Friend Grid3(18, 0) As Object
    ''' <summary>
    ''' Grid4 through Grid8 have 4 or 5 rows (upper bound 3 or 4) and one column each. They follow
    ''' the same rule: with ReDim Preserve only the column count can change.
    ''' </summary>
    Friend Grid4(3, 0) As Object
    Friend Grid5(4, 0) As Object
    Friend Grid6(3, 0) As Object
    Friend Grid7(4, 0) As Object
    Friend Grid8(3, 0) As Object
    ''' <summary>
    ''' Grid9 is the reverse shape: one row, index 0, and 11 columns, indices 0..10. The columns are
    ''' the last dimension, so ReDim Preserve can add columns but can never add a row.
    ''' </summary>
    Friend Grid9(0, 10) As Object
    ''' <summary>
    ''' Grid10 and Grid11 each hold 6 rows by 101 columns, or 606 Object cells, indexed 0..5 and
    ''' 0..100. Both start empty and are separate arrays.
    ''' </summary>
    Friend Grid10(5, 100) As Object
    Friend Grid11(5, 100) As Object
    ''' <summary>
    ''' Starts at 0, explicitly.
    ''' </summary>
    Friend Number27 As Integer = 0
    ''' <summary>
    ''' The string alternates five resolved pieces with the four parts: piece, Part1, piece, Part2,
    ''' piece, Part3, piece, Part4, piece. It is evaluated once, during module initialization. It
    ''' holds the parts as they were at that moment, and &amp; treats a part that is Nothing as
    ''' empty text. Assigning the parts later does not rebuild it. The expression must be evaluated
    ''' again for new parts to take effect. It is not assigned to Connection or SecondConnection
    ''' here.
    ''' </summary>
    Friend ConnectionString As String = CodeResolver.mf(StringTable.bla(311903732)) & ConnectionPart1 & CodeResolver.mf(StringTable.bla(311903650)) & ConnectionPart2 & CodeResolver.mf(StringTable.bla(311903673)) & ConnectionPart3 & CodeResolver.mf(StringTable.bla(311903573)) & ConnectionPart4 & CodeResolver.mf(StringTable.bla(311903597))
    ''' <summary>
    ''' Each Literal field from here on is a mutable field, not a constant. It is filled once at
    ''' initialization from mf(bla(key)), and any code in the assembly may overwrite it afterwards.
    ''' </summary>
    Public Literal3 As String = CodeResolver.mf(StringTable.bla(311903496))
    Public Literal4 As String = CodeResolver.mf(StringTable.bla(311903513))
    Public Literal5 As String = CodeResolver.mf(StringTable.bla(311903526))
    Public Literal6 As String = CodeResolver.mf(StringTable.bla(311903543))
    Public Literal7 As String = CodeResolver.mf(StringTable.bla(311903428))
    Public Literal8 As String = CodeResolver.mf(StringTable.bla(311903441))
    Public Literal9 As String = CodeResolver.mf(StringTable.bla(311903452))
    Public Literal10 As String = CodeResolver.mf(StringTable.bla(311903467))
    Public Literal11 As String = CodeResolver.mf(StringTable.bla(311903479))
    Public Literal12 As String = CodeResolver.mf(StringTable.bla(311903360))
    Public Literal13 As String = CodeResolver.mf(StringTable.bla(311903374))
    Public Literal14 As String = CodeResolver.mf(StringTable.bla(311903388))
    Public Literal15 As String = CodeResolver.mf(StringTable.bla(311903403))
    Public Literal16 As String = CodeResolver.mf(StringTable.bla(311903414))
    Public Literal17 As String = CodeResolver.mf(StringTable.bla(311903299))
    Public Literal18 As String = CodeResolver.mf(StringTable.bla(311903313))
    Public Literal19 As String = CodeResolver.mf(StringTable.bla(311903322))
    Public Literal20 As String = CodeResolver.mf(StringTable.bla(311903332))
    Public Literal21 As String = CodeResolver.mf(StringTable.bla(311903342))
    Public Literal22 As String = CodeResolver.mf(StringTable.bla(311903352))
    ''' <summary>
    ''' The keys are not in any sorted order. Each field simply receives the result for its own key,
    ''' so reordering these declarations does not change any field's value.
    ''' </summary>
    Public Literal23 As String = CodeResolver.mf(StringTable.bla(311913400))
    Public Literal24 As String = CodeResolver.mf(StringTable.bla(311913282))
    Public Literal25 As String = CodeResolver.mf(StringTable.bla(311903234))
    Public Literal26 As String = CodeResolver.mf(StringTable.bla(311903244))
    Public Literal27 As String = CodeResolver.mf(StringTable.bla(311903254))
    Public Literal28 As String = CodeResolver.mf(StringTable.bla(311903264))
    Public Literal29 As String = CodeResolver.mf(StringTable.bla(311903279))
    Public Literal30 As String = CodeResolver.mf(StringTable.bla(311904201))
    Public Literal31 As String = CodeResolver.mf(StringTable.bla(311904225))
    Public Literal32 As String = CodeResolver.mf(StringTable.bla(311904239))
    Public Literal33 As String = CodeResolver.mf(StringTable.bla(311904132))
    Public Literal34 As String = CodeResolver.mf(StringTable.bla(311904161))
    Public Literal35 As String = CodeResolver.mf(StringTable.bla(311904178))
    Public Literal36 As String = CodeResolver.mf(StringTable.bla(311904190))
    Public Literal37 As String = CodeResolver.mf(StringTable.bla(311904074))
    Public Literal38 As String = CodeResolver.mf(StringTable.bla(311904091))
    Public Literal39 As String = CodeResolver.mf(StringTable.bla(311904117))
    Public Literal40 As String = CodeResolver.mf(StringTable.bla(311904126))
    Public Literal41 As String = CodeResolver.mf(StringTable.bla(311904022))
    Public Literal42 As String = CodeResolver.mf(StringTable.bla(311904040))
    Public Literal43 As String = CodeResolver.mf(StringTable.bla(311904062))
    Public Literal44 As String = CodeResolver.mf(StringTable.bla(311903952))
    Public Literal45 As String = CodeResolver.mf(StringTable.bla(311904421))
    Public Literal46 As String = CodeResolver.mf(StringTable.bla(311903976))
    Public Literal47 As String = CodeResolver.mf(StringTable.bla(311903996))
    Public Literal48 As String = CodeResolver.mf(StringTable.bla(311903898))
    Public Literal49 As String = CodeResolver.mf(StringTable.bla(311903912))
    Public Literal50 As String = CodeResolver.mf(StringTable.bla(311903925))
    Public Literal51 As String = CodeResolver.mf(StringTable.bla(311903815))
    Public Literal52 As String = CodeResolver.mf(StringTable.bla(311903840))
    Public Literal53 As String = CodeResolver.mf(StringTable.bla(311904322))
    Public Literal54 As String = CodeResolver.mf(StringTable.bla(311903855))
    Public Literal55 As String = CodeResolver.mf(StringTable.bla(311903871))
    Public Literal56 As String = CodeResolver.mf(StringTable.bla(311904338))
    Public Literal57 As String = CodeResolver.mf(StringTable.bla(311903759))
    Public Literal58 As String = CodeResolver.mf(StringTable.bla(311903776))
    Public Literal59 As String = CodeResolver.mf(StringTable.bla(311904357))
    Public Literal60 As String = CodeResolver.mf(StringTable.bla(311903797))
    ''' <summary>
    ''' Same pattern as above: one key, one table lookup, one pass through CodeResolver.mf, done at
    ''' initialization.
    ''' </summary>
    Public Literal61 As String = CodeResolver.mf(StringTable.bla(311902663))
    Public Literal62 As String = CodeResolver.mf(StringTable.bla(311902683))
    Public Literal63 As String = CodeResolver.mf(StringTable.bla(311902717))
    Public Literal64 As String = CodeResolver.mf(StringTable.bla(311902606))
    Public Literal65 As String = CodeResolver.mf(StringTable.bla(311902627))
    Public Literal66 As String = CodeResolver.mf(StringTable.bla(311902643))
    Public Literal67 As String = CodeResolver.mf(StringTable.bla(311902530))
    Public Literal68 As String = CodeResolver.mf(StringTable.bla(311902552))
    Public Literal69 As String = CodeResolver.mf(StringTable.bla(311902580))
    Public Literal70 As String = CodeResolver.mf(StringTable.bla(311902474))
    Public Literal71 As String = CodeResolver.mf(StringTable.bla(311902496))
    Public Literal72 As String = CodeResolver.mf(StringTable.bla(311902523))
    Public Literal73 As String = CodeResolver.mf(StringTable.bla(311902416))
    Public Literal74 As String = CodeResolver.mf(StringTable.bla(311902443))
    Public Literal75 As String = CodeResolver.mf(StringTable.bla(311902345))
    Public Literal76 As String = CodeResolver.mf(StringTable.bla(311902368))
    Public Literal77 As String = CodeResolver.mf(StringTable.bla(311902397))
    Public Literal78 As String = CodeResolver.mf(StringTable.bla(311902293))
    Public Literal79 As String = CodeResolver.mf(StringTable.bla(311902316))
    Public Literal80 As String = CodeResolver.mf(StringTable.bla(311902212))
    Public Literal81 As String = CodeResolver.mf(StringTable.bla(311902241))
    ''' <summary>
    ''' SettingValue1 and SettingValue2 copy AppSettings.zs and AppSettings.zq once, during
    ''' initialization. Later changes to those AppSettings members are not seen here unless these
    ''' fields are assigned again. If reading them throws, the error surfaces as a
    ''' TypeInitializationException for AppState.
    ''' </summary>
    Public SettingValue1 As String = AppSettings.zs
    Public SettingValue2 As String = AppSettings.zq
    Public Literal82 As String = CodeResolver.mf(StringTable.bla(311902269))
    Public Literal83 As String = CodeResolver.mf(StringTable.bla(311903186))
    Public Literal84 As String = CodeResolver.mf(StringTable.bla(311903204))
    Public Literal85 As String = CodeResolver.mf(StringTable.bla(311903105))
    Public Literal86 As String = CodeResolver.mf(StringTable.bla(311903126))
    Public Literal87 As String = CodeResolver.mf(StringTable.bla(311903153))
    Public Literal88 As String = CodeResolver.mf(StringTable.bla(311903048))
    Public Literal89 As String = CodeResolver.mf(StringTable.bla(311903063))
    Public Literal90 As String = CodeResolver.mf(StringTable.bla(311903084))
    Public Literal91 As String = CodeResolver.mf(StringTable.bla(311903103))
    Public Literal92 As String = CodeResolver.mf(StringTable.bla(311902990))
    Public Literal93 As String = CodeResolver.mf(StringTable.bla(311903013))
    Public Literal94 As String = CodeResolver.mf(StringTable.bla(311903032))
    Public Literal95 As String = CodeResolver.mf(StringTable.bla(311902920))
    Public Literal96 As String = CodeResolver.mf(StringTable.bla(311902941))
    Public Literal97 As String = CodeResolver.mf(StringTable.bla(311902969))
    Public Literal98 As String = CodeResolver.mf(StringTable.bla(311902873))
    Public Literal99 As String = CodeResolver.mf(StringTable.bla(311902905))
    ''' <summary>
    ''' These literals are resolved exactly like the ones above. Their values are fixed at the first
    ''' access to the module.
    ''' </summary>
    Public Literal100 As String = CodeResolver.mf(StringTable.bla(311902809))
    Public Literal101 As String = CodeResolver.mf(StringTable.bla(311902724))
    Public Literal102 As String = CodeResolver.mf(StringTable.bla(311902768))
    Public Literal103 As String = CodeResolver.mf(StringTable.bla(311909846))
    Public Literal104 As String = CodeResolver.mf(StringTable.bla(311909760))
    Public Literal105 As String = CodeResolver.mf(StringTable.bla(311909798))
    Public Literal106 As String = CodeResolver.mf(StringTable.bla(311909712))
    Public Literal107 As String = CodeResolver.mf(StringTable.bla(311909733))
    Public Literal108 As String = CodeResolver.mf(StringTable.bla(311909753))
    Public Literal109 As String = CodeResolver.mf(StringTable.bla(311909644))
    Public Literal110 As String = CodeResolver.mf(StringTable.bla(311909666))
    Public Literal111 As String = CodeResolver.mf(StringTable.bla(311909691))
    Public Literal112 As String = CodeResolver.mf(StringTable.bla(311909587))
    Public Literal113 As String = CodeResolver.mf(StringTable.bla(311909607))
    Public Literal114 As String = CodeResolver.mf(StringTable.bla(311909624))
    Public Literal115 As String = CodeResolver.mf(StringTable.bla(311909516))
    Public Literal116 As String = CodeResolver.mf(StringTable.bla(311909532))
    Public Literal117 As String = CodeResolver.mf(StringTable.bla(311909548))
    Public Literal118 As String = CodeResolver.mf(StringTable.bla(311909442))
    Public Literal119 As String = CodeResolver.mf(StringTable.bla(311909465))
    Public Literal120 As String = CodeResolver.mf(StringTable.bla(311909500))
    Public Literal121 As String = CodeResolver.mf(StringTable.bla(311909406))
    ''' <summary>
    ''' Same single-key pattern, once at initialization.
    ''' </summary>
    Public Literal122 As String = CodeResolver.mf(StringTable.bla(311910339))
    Public Literal123 As String = CodeResolver.mf(StringTable.bla(311910366))
    Public Literal124 As String = CodeResolver.mf(StringTable.bla(311910384))
    Public Literal125 As String = CodeResolver.mf(StringTable.bla(311910273))
    Public Literal126 As String = CodeResolver.mf(StringTable.bla(311910215))
    Public Literal127 As String = CodeResolver.mf(StringTable.bla(311910229))
    Public Literal128 As String = CodeResolver.mf(StringTable.bla(311910257))
    Public Literal129 As String = CodeResolver.mf(StringTable.bla(311910166))
    Public Literal130 As String = CodeResolver.mf(StringTable.bla(311910207))
    Public Literal131 As String = CodeResolver.mf(StringTable.bla(311910114))
    Public Literal132 As String = CodeResolver.mf(StringTable.bla(311910027))
    Public Literal133 As String = CodeResolver.mf(StringTable.bla(311910064))
    Public Literal134 As String = CodeResolver.mf(StringTable.bla(311909979))
    Public Literal135 As String = CodeResolver.mf(StringTable.bla(311909950))
    Public Literal136 As String = CodeResolver.mf(StringTable.bla(311908737))
    Public Literal137 As String = CodeResolver.mf(StringTable.bla(311908675))
    Public Literal138 As String = CodeResolver.mf(StringTable.bla(311908699))
    Public Literal139 As String = CodeResolver.mf(StringTable.bla(311908670))
    Public Literal140 As String = CodeResolver.mf(StringTable.bla(311908517))
    Public Literal141 As String = CodeResolver.mf(StringTable.bla(311908469))
    ''' <summary>
    ''' Unlike its neighbors, Literal142 takes the table result directly, with no CodeResolver.mf
    ''' step. It holds whatever StringTable.bla returns for that key.
    ''' </summary>
    Public Literal142 As String = StringTable.bla(311905778)
    Public Literal143 As String = CodeResolver.mf(StringTable.bla(311908381))
    ''' <summary>
    ''' Literal144, 145 and 146 also skip CodeResolver.mf and store StringTable.bla's result as is.
    ''' </summary>
    Public Literal144 As String = StringTable.bla(311908397)
    Public Literal145 As String = StringTable.bla(311908407)
    Public Literal146 As String = StringTable.bla(311909322)
    ''' <summary>
    ''' String.Empty is a real zero-length string rather than Nothing, so members such as Length
    ''' work on Literal147 immediately.
    ''' </summary>
    Public Literal147 As String = String.Empty
    Public Literal148 As String = CodeResolver.mf(StringTable.bla(311909341))
    Public Literal149 As String = CodeResolver.mf(StringTable.bla(311909352))
    Public Literal150 As String = CodeResolver.mf(StringTable.bla(311909367))
    Public Literal151 As String = CodeResolver.mf(StringTable.bla(311909250))
    Public Literal152 As String = CodeResolver.mf(StringTable.bla(311909265))
    ''' <summary>
    ''' Joins three pieces: the outer two go through CodeResolver.mf and the middle one, key
    ''' 311909300, is taken straight from the table. The same raw middle piece also separates the
    ''' parts of Literal232, Literal234 and Literal235.
    ''' </summary>
    Public Literal153 As String = CodeResolver.mf(StringTable.bla(311909284)) & StringTable.bla(311909300) & CodeResolver.mf(StringTable.bla(311909185))
    Public Literal154 As String = CodeResolver.mf(StringTable.bla(311909242))
    ''' <summary>
    ''' Also joins three pieces with a raw middle, this one from key 311909079. The concatenation
    ''' order is fixed, so moving a piece changes the result.
    ''' </summary>
    Public Literal155 As String = CodeResolver.mf(StringTable.bla(311909133)) & StringTable.bla(311909079) & CodeResolver.mf(StringTable.bla(311909086))
    Public Literal156 As String = CodeResolver.mf(StringTable.bla(311909016))
    Public Literal157 As String = CodeResolver.mf(StringTable.bla(311909043))
    Public Literal158 As String = CodeResolver.mf(StringTable.bla(311908939))
    Public Literal159 As String = CodeResolver.mf(StringTable.bla(311908955))
    Public Literal160 As String = CodeResolver.mf(StringTable.bla(311908987))
    Public Literal161 As String = CodeResolver.mf(StringTable.bla(311908902))
    Public Literal162 As String = CodeResolver.mf(StringTable.bla(311907794))
    ''' <summary>
    ''' The raw piece for key 311907774 appears twice, between three resolved pieces, giving five
    ''' parts concatenated left to right.
    ''' </summary>
    Public Literal163 As String = CodeResolver.mf(StringTable.bla(311907716)) & StringTable.bla(311907774) & CodeResolver.mf(StringTable.bla(311907654)) & StringTable.bla(311907774) & CodeResolver.mf(StringTable.bla(311907610))
    Public Literal164 As String = CodeResolver.mf(StringTable.bla(311907537))
    Public Literal165 As String = CodeResolver.mf(StringTable.bla(311907578))
    Public Literal166 As String = CodeResolver.mf(StringTable.bla(311907388))
    Public Literal167 As String = CodeResolver.mf(StringTable.bla(311908320))
    Public Literal168 As String = CodeResolver.mf(StringTable.bla(311908258))
    Public Literal169 As String = CodeResolver.mf(StringTable.bla(311908141))
    Public Literal170 As String = CodeResolver.mf(StringTable.bla(311908018))
    Public Literal171 As String = CodeResolver.mf(StringTable.bla(311907958))
    Public Literal172 As String = CodeResolver.mf(StringTable.bla(311907857))
    Public Literal173 As String = CodeResolver.mf(StringTable.bla(311907887))
    ''' <summary>
    ''' Literal174, Literal176 and Literal178 all receive the result for key 311906769. They are
    ''' still independent fields, so assigning one leaves the other two unchanged.
    ''' </summary>
    Public Literal174 As String = CodeResolver.mf(StringTable.bla(311906769))
    Public Literal175 As String = CodeResolver.mf(StringTable.bla(311906785))
    Public Literal176 As String = CodeResolver.mf(StringTable.bla(311906769))
    Public Literal177 As String = CodeResolver.mf(StringTable.bla(311906693))
    Public Literal178 As String = CodeResolver.mf(StringTable.bla(311906769))
    Public Literal179 As String = CodeResolver.mf(StringTable.bla(311906729))
    Public Literal180 As String = CodeResolver.mf(StringTable.bla(311906656))
    Public Literal181 As String = CodeResolver.mf(StringTable.bla(311906673))
    Public Literal182 As String = CodeResolver.mf(StringTable.bla(311906587))
    Public Literal183 As String = CodeResolver.mf(StringTable.bla(311906603))
    ''' <summary>
    ''' Literal184 and Literal186 share key 311906505 and are separate fields.
    ''' </summary>
    Public Literal184 As String = CodeResolver.mf(StringTable.bla(311906505))
    Public Literal185 As String = CodeResolver.mf(StringTable.bla(311906516))
    Public Literal186 As String = CodeResolver.mf(StringTable.bla(311906505))
    ''' <summary>
    ''' Literal187 to Literal190 and Literal191 to Literal194 use the same four keys in the same
    ''' order. Literal214 and Literal220 reuse key 311906477, and Literal221 reuses key 311906488.
    ''' Each is its own field, initialized from the same key.
    ''' </summary>
    Public Literal187 As String = CodeResolver.mf(StringTable.bla(311906442))
    Public Literal188 As String = CodeResolver.mf(StringTable.bla(311906458))
    Public Literal189 As String = CodeResolver.mf(StringTable.bla(311906477))
    Public Literal190 As String = CodeResolver.mf(StringTable.bla(311906488))
    Public Literal191 As String = CodeResolver.mf(StringTable.bla(311906442))
    Public Literal192 As String = CodeResolver.mf(StringTable.bla(311906458))
    Public Literal193 As String = CodeResolver.mf(StringTable.bla(311906477))
    Public Literal194 As String = CodeResolver.mf(StringTable.bla(311906488))
    Public Literal195 As String = CodeResolver.mf(StringTable.bla(311906377))
    Public Literal196 As String = CodeResolver.mf(StringTable.bla(311906390))
    Public Literal197 As String = CodeResolver.mf(StringTable.bla(311906405))
    Public Literal198 As String = CodeResolver.mf(StringTable.bla(311906428))
    Public Literal199 As String = CodeResolver.mf(StringTable.bla(311906328))
    Public Literal200 As String = CodeResolver.mf(StringTable.bla(311906351))
    Public Literal201 As String = CodeResolver.mf(StringTable.bla(311907270))
    Public Literal202 As String = CodeResolver.mf(StringTable.bla(311907292))
    Public Literal203 As String = CodeResolver.mf(StringTable.bla(311907315))
    Public Literal204 As String = CodeResolver.mf(StringTable.bla(311907207))
    Public Literal205 As String = CodeResolver.mf(StringTable.bla(311907228))
    Public Literal206 As String = CodeResolver.mf(StringTable.bla(311907242))
    Public Literal207 As String = CodeResolver.mf(StringTable.bla(311907259))
    Public Literal208 As String = CodeResolver.mf(StringTable.bla(311907145))
    Public Literal209 As String = CodeResolver.mf(StringTable.bla(311907154))
    Public Literal210 As String = CodeResolver.mf(StringTable.bla(311907169))
    Public Literal211 As String = CodeResolver.mf(StringTable.bla(311907180))
    Public Literal212 As String = CodeResolver.mf(StringTable.bla(311897344))
    Public Literal213 As String = CodeResolver.mf(StringTable.bla(311907194))
    ''' <summary>
    ''' Key 311906477 again, the same one used by Literal189 and Literal193.
    ''' </summary>
    Public Literal214 As String = CodeResolver.mf(StringTable.bla(311906477))
    Public Literal215 As String = CodeResolver.mf(StringTable.bla(311907082))
    Public Literal216 As String = CodeResolver.mf(StringTable.bla(311907099))
    Public Literal217 As String = CodeResolver.mf(StringTable.bla(311907115))
    Public Literal218 As String = CodeResolver.mf(StringTable.bla(311907130))
    Public Literal219 As String = CodeResolver.mf(StringTable.bla(311907014))
    Public Literal220 As String = CodeResolver.mf(StringTable.bla(311906477))
    Public Literal221 As String = CodeResolver.mf(StringTable.bla(311906488))
    Public Literal222 As String = CodeResolver.mf(StringTable.bla(311907029))
    Public Literal223 As String = CodeResolver.mf(StringTable.bla(311907040))
    Public Literal224 As String = CodeResolver.mf(StringTable.bla(311906962))
    Public Literal225 As String = CodeResolver.mf(StringTable.bla(311906996))
    Public Literal226 As String = CodeResolver.mf(StringTable.bla(311906885))
    Public Literal227 As String = CodeResolver.mf(StringTable.bla(311906903))
    Public Literal228 As String = CodeResolver.mf(StringTable.bla(311906919))
    Public Literal229 As String = CodeResolver.mf(StringTable.bla(311906938))
    Public Literal230 As String = CodeResolver.mf(StringTable.bla(311906823))
    Public Literal231 As String = CodeResolver.mf(StringTable.bla(311906836))
    ''' <summary>
    ''' Five pieces: three resolved through CodeResolver.mf, separated by two copies of the raw key
    ''' 311909300 piece.
    ''' </summary>
    Public Literal232 As String = CodeResolver.mf(StringTable.bla(311906857)) & StringTable.bla(311909300) & CodeResolver.mf(StringTable.bla(311930137)) & StringTable.bla(311909300) & CodeResolver.mf(StringTable.bla(311929955))
    ''' <summary>
    ''' Three pieces with a raw middle from key 311896212. That piece also appears as the last
    ''' separator in Literal235.
    ''' </summary>
    Public Literal233 As String = CodeResolver.mf(StringTable.bla(311930761)) & StringTable.bla(311896212) & CodeResolver.mf(StringTable.bla(311930688))
    ''' <summary>
    ''' Nine pieces: five resolved pieces separated by four copies of the raw key 311909300 piece.
    ''' </summary>
    Public Literal234 As String = CodeResolver.mf(StringTable.bla(311930722)) & StringTable.bla(311909300) & CodeResolver.mf(StringTable.bla(311930500)) & StringTable.bla(311909300) & CodeResolver.mf(StringTable.bla(311930444)) & StringTable.bla(311909300) & CodeResolver.mf(StringTable.bla(311929178)) & StringTable.bla(311909300) & CodeResolver.mf(StringTable.bla(311928902))
    ''' <summary>
    ''' Nine pieces: five resolved, with three raw key 311909300 separators and one raw key
    ''' 311896212 separator before the last piece.
    ''' </summary>
    Public Literal235 As String = CodeResolver.mf(StringTable.bla(311929837)) & StringTable.bla(311909300) & CodeResolver.mf(StringTable.bla(311929766)) & StringTable.bla(311909300) & CodeResolver.mf(StringTable.bla(311929603)) & StringTable.bla(311909300) & CodeResolver.mf(StringTable.bla(311929582)) & StringTable.bla(311896212) & CodeResolver.mf(StringTable.bla(311929422))
    Public Literal236 As String = CodeResolver.mf(StringTable.bla(311929369))
    ''' <summary>
    ''' Literal237 is marked Friend among Public neighbors. Because the module is Friend, this makes
    ''' no difference to which code can reach it.
    ''' </summary>
    Friend Literal237 As String = CodeResolver.mf(StringTable.bla(311928315))
    Public Literal238 As String = CodeResolver.mf(StringTable.bla(311928245))
    Public Literal239 As String = CodeResolver.mf(StringTable.bla(311928131))
    Public Literal240 As String = CodeResolver.mf(StringTable.bla(311928142))
    ''' <summary>
    ''' Literal241, 242, 243, 246 and 248 are the sources for the DefaultText fields below. They
    ''' must stay above those fields: initializers run top to bottom, and a DefaultText declared
    ''' first would copy Nothing.
    ''' </summary>
    Public Literal241 As String = CodeResolver.mf(StringTable.bla(311904832))
    Public Literal242 As String = CodeResolver.mf(StringTable.bla(311904923))
    Public Literal243 As String = CodeResolver.mf(StringTable.bla(311904810))
    Public Literal244 As String = CodeResolver.mf(StringTable.bla(311903694))
    Public Literal245 As String = CodeResolver.mf(StringTable.bla(311904831))
    Public Literal246 As String = CodeResolver.mf(StringTable.bla(311904857))
    Public Literal247 As String = CodeResolver.mf(StringTable.bla(311904895))
    Public Literal248 As String = CodeResolver.mf(StringTable.bla(311904938))
    Public Literal249 As String = CodeResolver.mf(StringTable.bla(311904873))
    Public Literal250 As String = CodeResolver.mf(StringTable.bla(311904790))
    Public Literal251 As String = CodeResolver.mf(StringTable.bla(311928162))
    ''' <summary>
    ''' Strings are immutable, so each DefaultText field holds the same string its source held
    ''' during initialization. Reassigning Literal242 later does not update DefaultText1.
    ''' Reassigning a DefaultText field does not touch its source or its siblings.
    ''' </summary>
    Public DefaultText1 As String = Literal242
    ''' <summary>
    ''' DefaultText2 through DefaultText11 all start as copies of Literal248.
    ''' </summary>
    Public DefaultText2 As String = Literal248
    Public DefaultText3 As String = Literal248
    Public DefaultText4 As String = Literal248
    Public DefaultText5 As String = Literal248
    Public DefaultText6 As String = Literal248
    Public DefaultText7 As String = Literal248
    Public DefaultText8 As String = Literal248
    Public DefaultText9 As String = Literal248
    Public DefaultText10 As String = Literal248
    Public DefaultText11 As String = Literal248
    ''' <summary>
    ''' DefaultText12 through DefaultText17 all start as copies of Literal241.
    ''' </summary>
    Public DefaultText12 As String = Literal241
    Public DefaultText13 As String = Literal241
    Public DefaultText14 As String = Literal241
    Public DefaultText15 As String = Literal241
    Public DefaultText16 As String = Literal241
    Public DefaultText17 As String = Literal241
    ''' <summary>
    ''' DefaultText18 through DefaultText31 start from Literal246, except for DefaultText24.
    ''' </summary>
    Public DefaultText18 As String = Literal246
    Public DefaultText19 As String = Literal246
    Public DefaultText20 As String = Literal246
    Public DefaultText21 As String = Literal246
    Public DefaultText22 As String = Literal246
    Public DefaultText23 As String = Literal246
    ''' <summary>
    ''' DefaultText24 is the one break in the run. It copies Literal243, while its neighbors copy
    ''' Literal246.
    ''' </summary>
    Public DefaultText24 As String = Literal243
    Public DefaultText25 As String = Literal246
    Public DefaultText26 As String = Literal246
    Public DefaultText27 As String = Literal246
    Public DefaultText28 As String = Literal246
    Public DefaultText29 As String = Literal246
    Public DefaultText30 As String = Literal246
    Public DefaultText31 As String = Literal246
    ''' <summary>
    ''' Holds 190 entries, indices 0 to 189, each resolved at initialization. Several entries use
    ''' the same keys as Literal fields. For example, index 3 uses the key of Literal10 and index 5
    ''' the key of Literal7, but the array elements and those fields are separate storage. The array
    ''' is Public, so callers may replace its elements.
    ''' </summary>
    Public Messages As String() = New String() {
        CodeResolver.mf(StringTable.bla(311928191)), CodeResolver.mf(StringTable.bla(311928080)), CodeResolver.mf(StringTable.bla(311928098)), CodeResolver.mf(StringTable.bla(311903467)),
        CodeResolver.mf(StringTable.bla(311928112)), CodeResolver.mf(StringTable.bla(311903428)), CodeResolver.mf(StringTable.bla(311928000)), CodeResolver.mf(StringTable.bla(311928016)),
        CodeResolver.mf(StringTable.bla(311928030)), CodeResolver.mf(StringTable.bla(311928045)), CodeResolver.mf(StringTable.bla(311928059)), CodeResolver.mf(StringTable.bla(311927942)),
        CodeResolver.mf(StringTable.bla(311927957)), CodeResolver.mf(StringTable.bla(311927971)), CodeResolver.mf(StringTable.bla(311927985)), CodeResolver.mf(StringTable.bla(311927999)),
        CodeResolver.mf(StringTable.bla(311927885)), CodeResolver.mf(StringTable.bla(311927899)), CodeResolver.mf(StringTable.bla(311927910)), CodeResolver.mf(StringTable.bla(311927925)),
        CodeResolver.mf(StringTable.bla(311927808)), CodeResolver.mf(StringTable.bla(311927823)), CodeResolver.mf(StringTable.bla(311927837)), CodeResolver.mf(StringTable.bla(311927848)),
        CodeResolver.mf(StringTable.bla(311927863)), CodeResolver.mf(StringTable.bla(311928773)), CodeResolver.mf(StringTable.bla(311928788)), CodeResolver.mf(StringTable.bla(311928805)),
        CodeResolver.mf(StringTable.bla(311928818)), CodeResolver.mf(StringTable.bla(311928705)), CodeResolver.mf(StringTable.bla(311928716)), CodeResolver.mf(StringTable.bla(311928730)),
        CodeResolver.mf(StringTable.bla(311928744)), CodeResolver.mf(StringTable.bla(311928758)), CodeResolver.mf(StringTable.bla(311928646)), CodeResolver.mf(StringTable.bla(311928661)),
        CodeResolver.mf(StringTable.bla(311928677)), CodeResolver.mf(StringTable.bla(311928693)), CodeResolver.mf(StringTable.bla(311928581)), CodeResolver.mf(StringTable.bla(311928596)),
        CodeResolver.mf(StringTable.bla(311928608)), CodeResolver.mf(StringTable.bla(311928629)), CodeResolver.mf(StringTable.bla(311928638)), CodeResolver.mf(StringTable.bla(311928527)),
        CodeResolver.mf(StringTable.bla(311928538)), CodeResolver.mf(StringTable.bla(311928553)), CodeResolver.mf(StringTable.bla(311904178)), CodeResolver.mf(StringTable.bla(311928566)),
        CodeResolver.mf(StringTable.bla(311928452)), CodeResolver.mf(StringTable.bla(311928467)), CodeResolver.mf(StringTable.bla(311928481)), CodeResolver.mf(StringTable.bla(311928495)),
        CodeResolver.mf(StringTable.bla(311928509)), CodeResolver.mf(StringTable.bla(311928392)), CodeResolver.mf(StringTable.bla(311928406)), CodeResolver.mf(StringTable.bla(311928422)),
        CodeResolver.mf(StringTable.bla(311928434)), CodeResolver.mf(StringTable.bla(311928323)), CodeResolver.mf(StringTable.bla(311928338)), CodeResolver.mf(StringTable.bla(311928350)),
        CodeResolver.mf(StringTable.bla(311928366)), CodeResolver.mf(StringTable.bla(311927238)), CodeResolver.mf(StringTable.bla(311927255)), CodeResolver.mf(StringTable.bla(311927269)),
        CodeResolver.mf(StringTable.bla(311927280)), CodeResolver.mf(StringTable.bla(311927168)), CodeResolver.mf(StringTable.bla(311927181)), CodeResolver.mf(StringTable.bla(311927198)),
        CodeResolver.mf(StringTable.bla(311927214)), CodeResolver.mf(StringTable.bla(311927227)), CodeResolver.mf(StringTable.bla(311927114)), CodeResolver.mf(StringTable.bla(311927130)),
        CodeResolver.mf(StringTable.bla(311927148)), CodeResolver.mf(StringTable.bla(311927161)), CodeResolver.mf(StringTable.bla(311927047)), CodeResolver.mf(StringTable.bla(311927059)),
        CodeResolver.mf(StringTable.bla(311927071)), CodeResolver.mf(StringTable.bla(311927082)), CodeResolver.mf(StringTable.bla(311927097)), CodeResolver.mf(StringTable.bla(311926980)),
        CodeResolver.mf(StringTable.bla(311926993)), CodeResolver.mf(StringTable.bla(311927005)), CodeResolver.mf(StringTable.bla(311927018)), CodeResolver.mf(StringTable.bla(311927038)),
        CodeResolver.mf(StringTable.bla(311926933)), CodeResolver.mf(StringTable.bla(311926946)), CodeResolver.mf(StringTable.bla(311926962)), CodeResolver.mf(StringTable.bla(311926852)),
        CodeResolver.mf(StringTable.bla(311926870)), CodeResolver.mf(StringTable.bla(311926882)), CodeResolver.mf(StringTable.bla(311926897)), CodeResolver.mf(StringTable.bla(311926909)),
        CodeResolver.mf(StringTable.bla(311926797)), CodeResolver.mf(StringTable.bla(311926818)), CodeResolver.mf(StringTable.bla(311926843)), CodeResolver.mf(StringTable.bla(311927752)),
        CodeResolver.mf(StringTable.bla(311903414)), CodeResolver.mf(StringTable.bla(311927765)), CodeResolver.mf(StringTable.bla(311927780)), CodeResolver.mf(StringTable.bla(311927797)),
        CodeResolver.mf(StringTable.bla(311903479)), CodeResolver.mf(StringTable.bla(311927684)), CodeResolver.mf(StringTable.bla(311927701)), CodeResolver.mf(StringTable.bla(311927719)),
        CodeResolver.mf(StringTable.bla(311927739)), CodeResolver.mf(StringTable.bla(311927629)), CodeResolver.mf(StringTable.bla(311927646)), CodeResolver.mf(StringTable.bla(311927662)),
        CodeResolver.mf(StringTable.bla(311927678)), CodeResolver.mf(StringTable.bla(311927569)), CodeResolver.mf(StringTable.bla(311927587)), CodeResolver.mf(StringTable.bla(311927600)),
        CodeResolver.mf(StringTable.bla(311927493)), CodeResolver.mf(StringTable.bla(311927508)), CodeResolver.mf(StringTable.bla(311927522)), CodeResolver.mf(StringTable.bla(311927534)),
        CodeResolver.mf(StringTable.bla(311927428)), CodeResolver.mf(StringTable.bla(311927445)), CodeResolver.mf(StringTable.bla(311927458)), CodeResolver.mf(StringTable.bla(311903496)),
        CodeResolver.mf(StringTable.bla(311904190)), CodeResolver.mf(StringTable.bla(311927472)), CodeResolver.mf(StringTable.bla(311927360)), CodeResolver.mf(StringTable.bla(311927377)),
        CodeResolver.mf(StringTable.bla(311927391)), CodeResolver.mf(StringTable.bla(311927404)), CodeResolver.mf(StringTable.bla(311927421)), CodeResolver.mf(StringTable.bla(311927304)),
        CodeResolver.mf(StringTable.bla(311927319)), CodeResolver.mf(StringTable.bla(311927332)), CodeResolver.mf(StringTable.bla(311927350)), CodeResolver.mf(StringTable.bla(311934402)),
        CodeResolver.mf(StringTable.bla(311934421)), CodeResolver.mf(StringTable.bla(311934432)), CodeResolver.mf(StringTable.bla(311934446)), CodeResolver.mf(StringTable.bla(311934459)),
        CodeResolver.mf(StringTable.bla(311934342)), CodeResolver.mf(StringTable.bla(311934354)), CodeResolver.mf(StringTable.bla(311934370)), CodeResolver.mf(StringTable.bla(311934387)),
        CodeResolver.mf(StringTable.bla(311934275)), CodeResolver.mf(StringTable.bla(311934286)), CodeResolver.mf(StringTable.bla(311934305)), CodeResolver.mf(StringTable.bla(311934319)),
        CodeResolver.mf(StringTable.bla(311934332)), CodeResolver.mf(StringTable.bla(311934218)), CodeResolver.mf(StringTable.bla(311934233)), CodeResolver.mf(StringTable.bla(311934247)),
        CodeResolver.mf(StringTable.bla(311934262)), CodeResolver.mf(StringTable.bla(311934149)), CodeResolver.mf(StringTable.bla(311934166)), CodeResolver.mf(StringTable.bla(311934184)),
        CodeResolver.mf(StringTable.bla(311934196)), CodeResolver.mf(StringTable.bla(311934085)), CodeResolver.mf(StringTable.bla(311934099)), CodeResolver.mf(StringTable.bla(311934115)),
        CodeResolver.mf(StringTable.bla(311934126)), CodeResolver.mf(StringTable.bla(311934138)), CodeResolver.mf(StringTable.bla(311934028)), CodeResolver.mf(StringTable.bla(311934043)),
        CodeResolver.mf(StringTable.bla(311934058)), CodeResolver.mf(StringTable.bla(311934073)), CodeResolver.mf(StringTable.bla(311933958)), CodeResolver.mf(StringTable.bla(311933974)),
        CodeResolver.mf(StringTable.bla(311933991)), CodeResolver.mf(StringTable.bla(311934006)), CodeResolver.mf(StringTable.bla(311934919)), CodeResolver.mf(StringTable.bla(311903452)),
        CodeResolver.mf(StringTable.bla(311934934)), CodeResolver.mf(StringTable.bla(311934953)), CodeResolver.mf(StringTable.bla(311903441)), CodeResolver.mf(StringTable.bla(311934970)),
        CodeResolver.mf(StringTable.bla(311934858)), CodeResolver.mf(StringTable.bla(311903403)), CodeResolver.mf(StringTable.bla(311934875)), CodeResolver.mf(StringTable.bla(311934887)),
        CodeResolver.mf(StringTable.bla(311934899)), CodeResolver.mf(StringTable.bla(311934911)), CodeResolver.mf(StringTable.bla(311934798)), CodeResolver.mf(StringTable.bla(311934817)),
        CodeResolver.mf(StringTable.bla(311934828)), CodeResolver.mf(StringTable.bla(311934721)), CodeResolver.mf(StringTable.bla(311934734)), CodeResolver.mf(StringTable.bla(311934749)),
        CodeResolver.mf(StringTable.bla(311934766)), CodeResolver.mf(StringTable.bla(311934781)), CodeResolver.mf(StringTable.bla(311934669)), CodeResolver.mf(StringTable.bla(311903360)),
        CodeResolver.mf(StringTable.bla(311934683)), CodeResolver.mf(StringTable.bla(311934707))}
    ''' <summary>
    ''' The ArrayList constructor copies Messages' elements at initialization, so PageList starts
    ''' with 190 items. After that the two are independent: adding, removing or replacing items in
    ''' PageList leaves Messages unchanged, and changes to Messages do not reach PageList. PageList
    ''' must stay below Messages. Declared above it, the constructor would receive Nothing and
    ''' throw, and initialization would fail.
    ''' </summary>
    Public PageList As New ArrayList(Messages)
    ''' <summary>
    ''' Table1(5, 1) has 6 rows by 2 columns, or 12 cells. Table3 through Table10 have the same
    ''' shape. All cells start as Nothing, and only the column dimension can grow with ReDim
    ''' Preserve.
    ''' </summary>
    Public Table1(5, 1) As Object
    ''' <summary>
    ''' Table2 has one more row than its siblings: 7 rows by 2 columns, or 14 cells.
    ''' </summary>
    Public Table2(6, 1) As Object
    Public Table3(5, 1) As Object
    Public Table4(5, 1) As Object
    Public Table5(5, 1) As Object
    Public Table6(5, 1) As Object
    Public Table7(5, 1) As Object
    Public Table8(5, 1) As Object
    Public Table9(5, 1) As Object
    Public Table10(5, 1) As Object
    ''' <summary>
    ''' More strings resolved once from single keys, with the same mutable-field and
    ''' initialization-order rules as the earlier literals.
    ''' </summary>
    Public Literal252 As String = CodeResolver.mf(StringTable.bla(311934595))
    Public Literal253 As String = CodeResolver.mf(StringTable.bla(311934611))
    Public Literal254 As String = CodeResolver.mf(StringTable.bla(311934475))
    Public Literal255 As String = CodeResolver.mf(StringTable.bla(311933349))
    Public Literal256 As String = CodeResolver.mf(StringTable.bla(311933253))
    Public Literal257 As String = CodeResolver.mf(StringTable.bla(311933273))
    Public Literal258 As String = CodeResolver.mf(StringTable.bla(311933295))
    Public Literal259 As String = CodeResolver.mf(StringTable.bla(311933195))
    Public Literal260 As String = CodeResolver.mf(StringTable.bla(311933214))
    Public Literal261 As String = CodeResolver.mf(StringTable.bla(311933226))
    Public Literal262 As String = CodeResolver.mf(StringTable.bla(311933127))
    Public Literal263 As String = CodeResolver.mf(StringTable.bla(311933138))
    Public Literal264 As String = CodeResolver.mf(StringTable.bla(311933158))
    Public Literal265 As String = CodeResolver.mf(StringTable.bla(311933063))
    Public Literal266 As String = CodeResolver.mf(StringTable.bla(311933080))
    Public Literal267 As String = CodeResolver.mf(StringTable.bla(311933116))
    Public Literal268 As String = CodeResolver.mf(StringTable.bla(311933009))
    Public Literal269 As String = CodeResolver.mf(StringTable.bla(311933039))
    Public Literal270 As String = CodeResolver.mf(StringTable.bla(311933050))
    Public Literal271 As String = CodeResolver.mf(StringTable.bla(311932953))
    Public Literal272 As String = CodeResolver.mf(StringTable.bla(311932985))
    ''' <summary>
    ''' Resolved the same way as its neighbors. The key's position outside the surrounding sequence
    ''' has no effect on the value.
    ''' </summary>
    Public Literal273 As String = CodeResolver.mf(StringTable.bla(311913033))
    Public Literal274 As String = CodeResolver.mf(StringTable.bla(311933908))
    Public Literal275 As String = CodeResolver.mf(StringTable.bla(311933941))
    Public Literal276 As String = CodeResolver.mf(StringTable.bla(311933841))
    Public Literal277 As String = CodeResolver.mf(StringTable.bla(311933854))
    Public Literal278 As String = CodeResolver.mf(StringTable.bla(311933875))
    Public Literal279 As String = CodeResolver.mf(StringTable.bla(311933763))
    Public Literal280 As String = CodeResolver.mf(StringTable.bla(311933780))
    Public Literal281 As String = CodeResolver.mf(StringTable.bla(311933792))
    Public Literal282 As String = CodeResolver.mf(StringTable.bla(311933813))
    Public Literal283 As String = CodeResolver.mf(StringTable.bla(311933731))
    Public Literal284 As String = CodeResolver.mf(StringTable.bla(311933752))
    Public Literal285 As String = CodeResolver.mf(StringTable.bla(311933649))
    Public Literal286 As String = CodeResolver.mf(StringTable.bla(311933680))
    Public Literal287 As String = CodeResolver.mf(StringTable.bla(311933592))
    Public Literal288 As String = CodeResolver.mf(StringTable.bla(311933615))
    Public Literal289 As String = CodeResolver.mf(StringTable.bla(311933518))
    Public Literal290 As String = CodeResolver.mf(StringTable.bla(311933541))
    Public Literal291 As String = CodeResolver.mf(StringTable.bla(311933560))
    Public Literal292 As String = CodeResolver.mf(StringTable.bla(311933460))
    Public Literal293 As String = CodeResolver.mf(StringTable.bla(311933487))
    Public Literal294 As String = CodeResolver.mf(StringTable.bla(311932361))
    Public Literal295 As String = CodeResolver.mf(StringTable.bla(311904387))
    Public Literal296 As String = CodeResolver.mf(StringTable.bla(311932372))
    Public Literal297 As String = CodeResolver.mf(StringTable.bla(311913060))
    Public Literal298 As String = CodeResolver.mf(StringTable.bla(311932386))
    Public Literal299 As String = CodeResolver.mf(StringTable.bla(311932405))
    ''' <summary>
    ''' Literal300 skips CodeResolver.mf and keeps StringTable.bla's result as is, like Literal142.
    ''' </summary>
    Public Literal300 As String = StringTable.bla(311932292)
    Public Literal301 As String = CodeResolver.mf(StringTable.bla(311932323))
    Public Literal302 As String = CodeResolver.mf(StringTable.bla(311932340))
    Public Literal303 As String = CodeResolver.mf(StringTable.bla(311932242))
    Public Literal304 As String = CodeResolver.mf(StringTable.bla(311932261))
    Public Literal305 As String = CodeResolver.mf(StringTable.bla(311932276))
    Public Literal306 As String = CodeResolver.mf(StringTable.bla(311932182))
    Public Literal307 As String = CodeResolver.mf(StringTable.bla(311932205))
    Public Literal308 As String = CodeResolver.mf(StringTable.bla(311932097))
    Public Literal309 As String = CodeResolver.mf(StringTable.bla(311932115))
    Public Literal310 As String = CodeResolver.mf(StringTable.bla(311932130))
    Public Literal311 As String = CodeResolver.mf(StringTable.bla(311932148))
    Public Literal312 As String = CodeResolver.mf(StringTable.bla(311932038))
    Public Literal313 As String = CodeResolver.mf(StringTable.bla(311932057))
    Public Literal314 As String = CodeResolver.mf(StringTable.bla(311932087))
    Public Literal315 As String = CodeResolver.mf(StringTable.bla(311931989))
    Public Literal316 As String = CodeResolver.mf(StringTable.bla(311932016))
    Public Literal317 As String = CodeResolver.mf(StringTable.bla(311931916))
    Public Literal318 As String = CodeResolver.mf(StringTable.bla(311931940))
    Public Literal319 As String = CodeResolver.mf(StringTable.bla(311931965))
    Public Literal320 As String = CodeResolver.mf(StringTable.bla(311932879))
    Public Literal321 As String = CodeResolver.mf(StringTable.bla(311932899))
    Public Literal322 As String = CodeResolver.mf(StringTable.bla(311932919))
    Public Literal323 As String = CodeResolver.mf(StringTable.bla(311932811))
    Public Literal324 As String = CodeResolver.mf(StringTable.bla(311932831))
    Public Literal325 As String = CodeResolver.mf(StringTable.bla(311932854))
    Public Literal326 As String = CodeResolver.mf(StringTable.bla(311932749))
    Public Literal327 As String = CodeResolver.mf(StringTable.bla(311932773))
    Public Literal328 As String = CodeResolver.mf(StringTable.bla(311897985))
    Public Literal329 As String = CodeResolver.mf(StringTable.bla(311932787))
    Public Literal330 As String = CodeResolver.mf(StringTable.bla(311932797))
    Public Literal331 As String = CodeResolver.mf(StringTable.bla(311932686))
    Public Literal332 As String = CodeResolver.mf(StringTable.bla(311932712))
    Public Literal333 As String = CodeResolver.mf(StringTable.bla(311932729))
    Public Literal334 As String = CodeResolver.mf(StringTable.bla(311932620))
    ''' <summary>
    ''' Literal335 uses the same key as Literal113. The two fields start from the same key but are
    ''' changed independently.
    ''' </summary>
    Public Literal335 As String = CodeResolver.mf(StringTable.bla(311909607))
    Public Literal336 As String = CodeResolver.mf(StringTable.bla(311932641))
    Public Literal337 As String = CodeResolver.mf(StringTable.bla(311932663))
    Public Literal338 As String = CodeResolver.mf(StringTable.bla(311932554))
    Public Literal339 As String = CodeResolver.mf(StringTable.bla(311932576))
    Public Literal340 As String = CodeResolver.mf(StringTable.bla(311932590))
    Public Literal341 As String = CodeResolver.mf(StringTable.bla(311932489))
    Public Literal342 As String = CodeResolver.mf(StringTable.bla(311912947))
    Public Literal343 As String = CodeResolver.mf(StringTable.bla(311912764))
    Public Literal344 As String = CodeResolver.mf(StringTable.bla(311905254))
    Public Literal345 As String = CodeResolver.mf(StringTable.bla(311905131))
    Public Literal346 As String = CodeResolver.mf(StringTable.bla(311905045))
    Public Literal347 As String = CodeResolver.mf(StringTable.bla(311905059))
    Public Literal348 As String = CodeResolver.mf(StringTable.bla(311905142))
    Public Literal349 As String = CodeResolver.mf(StringTable.bla(311932515))
    Public Literal350 As String = CodeResolver.mf(StringTable.bla(311932532))
    ''' <summary>
    ''' Literal351, 354, 357 and 359 share key 311931247, and Literal353 and 356 share key
    ''' 311930973. Each remains a separate field.
    ''' </summary>
    Public Literal351 As String = CodeResolver.mf(StringTable.bla(311931247))
    Public Literal352 As String = CodeResolver.mf(StringTable.bla(311931167))
    Public Literal353 As String = CodeResolver.mf(StringTable.bla(311930973))
    Public Literal354 As String = CodeResolver.mf(StringTable.bla(311931247))
    Public Literal355 As String = CodeResolver.mf(StringTable.bla(311930901))
    Public Literal356 As String = CodeResolver.mf(StringTable.bla(311930973))
    Public Literal357 As String = CodeResolver.mf(StringTable.bla(311931247))
    Public Literal358 As String = CodeResolver.mf(StringTable.bla(311931767))
    Public Literal359 As String = CodeResolver.mf(StringTable.bla(311931247))
    Public Literal360 As String = CodeResolver.mf(StringTable.bla(311931505))
    Public Literal361 As String = CodeResolver.mf(StringTable.bla(311931409))
    Public Literal362 As String = CodeResolver.mf(StringTable.bla(311922132))
    Public Literal363 As String = CodeResolver.mf(StringTable.bla(311922075))
    Public Literal364 As String = CodeResolver.mf(StringTable.bla(311921925))
    Public Literal365 As String = CodeResolver.mf(StringTable.bla(311921961))
    Public Literal366 As String = CodeResolver.mf(StringTable.bla(311921915))
    Public Literal367 As String = CodeResolver.mf(StringTable.bla(311921707))
    Public Literal368 As String = CodeResolver.mf(StringTable.bla(311922685))
    Public Literal369 As String = CodeResolver.mf(StringTable.bla(311922480))
    Public Literal370 As String = CodeResolver.mf(StringTable.bla(311922382))
    Public Literal371 As String = CodeResolver.mf(StringTable.bla(311922305))
    Public Literal372 As String = CodeResolver.mf(StringTable.bla(311922331))
    Public Literal373 As String = CodeResolver.mf(StringTable.bla(311922295))
    Public Literal374 As String = CodeResolver.mf(StringTable.bla(311921107))
    Public Literal375 As String = CodeResolver.mf(StringTable.bla(311921071))
    Public Literal376 As String = CodeResolver.mf(StringTable.bla(311920922))
    Public Literal377 As String = CodeResolver.mf(StringTable.bla(311920865))
    Public Literal378 As String = CodeResolver.mf(StringTable.bla(311920884))
    Public Literal379 As String = CodeResolver.mf(StringTable.bla(311920772))
    Public Literal380 As String = CodeResolver.mf(StringTable.bla(311920795))
    Public Literal381 As String = CodeResolver.mf(StringTable.bla(311921629))
    Public Literal382 As String = CodeResolver.mf(StringTable.bla(311921640))
    Public Literal383 As String = CodeResolver.mf(StringTable.bla(311921658))
    Public Literal384 As String = CodeResolver.mf(StringTable.bla(311921471))
    Public Literal385 As String = CodeResolver.mf(StringTable.bla(311920091))
    Public Literal386 As String = CodeResolver.mf(StringTable.bla(311919994))
    Public Literal387 As String = CodeResolver.mf(StringTable.bla(311920638))
    Public Literal388 As String = CodeResolver.mf(StringTable.bla(311920549))
    Public Literal389 As String = CodeResolver.mf(StringTable.bla(311920367))
    Public Literal390 As String = CodeResolver.mf(StringTable.bla(311920258))
    ''' <summary>
    ''' Literal391 uses the same key as Literal109.
    ''' </summary>
    Public Literal391 As String = CodeResolver.mf(StringTable.bla(311909644))
    ''' <summary>
    ''' This is the last initializer in the module. By the time it has run, every field above has
    ''' its starting value, and initialization has either finished or failed as a whole.
    ''' </summary>
    Friend Literal392 As String = CodeResolver.mf(StringTable.bla(311920276))
End Module
