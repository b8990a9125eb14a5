' Stands in for the generated My.Resources module: every image of the program is one blank placeholder (Blank.png).
Namespace My.Resources
    <Global.Microsoft.VisualBasic.HideModuleName()> _
    Friend Module Resources
        Private resourceMan As Global.System.Resources.ResourceManager
        Private resourceCulture As Global.System.Globalization.CultureInfo

        Friend ReadOnly Property ResourceManager() As Global.System.Resources.ResourceManager
            Get
                If resourceMan Is Nothing Then resourceMan = New Global.System.Resources.ResourceManager("TeltaVan.Resources", GetType(Resources).Assembly)
                Return resourceMan
            End Get
        End Property

        Friend Property Culture() As Global.System.Globalization.CultureInfo
            Get
                Return resourceCulture
            End Get
            Set(ByVal value As Global.System.Globalization.CultureInfo)
                resourceCulture = value
            End Set
        End Property

        Private Function Bmp(ByVal name As String) As Global.System.Drawing.Bitmap
            Return CType(ResourceManager.GetObject(name, resourceCulture), Global.System.Drawing.Bitmap)
        End Function

        Friend ReadOnly Property Back32() As Global.System.Drawing.Bitmap
            Get
                Return Bmp("Back32")
            End Get
        End Property

        Friend ReadOnly Property Button() As Global.System.Drawing.Bitmap
            Get
                Return Bmp("Button")
            End Get
        End Property

        Friend ReadOnly Property Car_Sports() As Global.System.Drawing.Bitmap
            Get
                Return Bmp("Car_Sports")
            End Get
        End Property

        Friend ReadOnly Property CategoryGreen16() As Global.System.Drawing.Bitmap
            Get
                Return Bmp("CategoryGreen16")
            End Get
        End Property

        Friend ReadOnly Property CategoryGreen32() As Global.System.Drawing.Bitmap
            Get
                Return Bmp("CategoryGreen32")
            End Get
        End Property

        Friend ReadOnly Property CategoryRed16() As Global.System.Drawing.Bitmap
            Get
                Return Bmp("CategoryRed16")
            End Get
        End Property

        Friend ReadOnly Property CategoryRed32() As Global.System.Drawing.Bitmap
            Get
                Return Bmp("CategoryRed32")
            End Get
        End Property

        Friend ReadOnly Property Close32() As Global.System.Drawing.Bitmap
            Get
                Return Bmp("Close32")
            End Get
        End Property

        Friend ReadOnly Property Close_Button16() As Global.System.Drawing.Bitmap
            Get
                Return Bmp("Close_Button16")
            End Get
        End Property

        Friend ReadOnly Property Close_Button32() As Global.System.Drawing.Bitmap
            Get
                Return Bmp("Close_Button32")
            End Get
        End Property

        Friend ReadOnly Property Columns2() As Global.System.Drawing.Bitmap
            Get
                Return Bmp("Columns2")
            End Get
        End Property

        Friend ReadOnly Property Company_Edit16() As Global.System.Drawing.Bitmap
            Get
                Return Bmp("Company_Edit16")
            End Get
        End Property

        Friend ReadOnly Property Company_List16() As Global.System.Drawing.Bitmap
            Get
                Return Bmp("Company_List16")
            End Get
        End Property

        Friend ReadOnly Property Company_List28() As Global.System.Drawing.Bitmap
            Get
                Return Bmp("Company_List28")
            End Get
        End Property

        Friend ReadOnly Property Company_New16() As Global.System.Drawing.Bitmap
            Get
                Return Bmp("Company_New16")
            End Get
        End Property

        Friend ReadOnly Property Compress16() As Global.System.Drawing.Bitmap
            Get
                Return Bmp("Compress16")
            End Get
        End Property

        Friend ReadOnly Property Copy_To() As Global.System.Drawing.Bitmap
            Get
                Return Bmp("Copy_To")
            End Get
        End Property

        Friend ReadOnly Property Copy_To32() As Global.System.Drawing.Bitmap
            Get
                Return Bmp("Copy_To32")
            End Get
        End Property

        Friend ReadOnly Property CurrencyNotes() As Global.System.Drawing.Bitmap
            Get
                Return Bmp("CurrencyNotes")
            End Get
        End Property

        Friend ReadOnly Property DB_Cancel_2() As Global.System.Drawing.Bitmap
            Get
                Return Bmp("DB_Cancel_2")
            End Get
        End Property

        Friend ReadOnly Property Database_Backup() As Global.System.Drawing.Bitmap
            Get
                Return Bmp("Database_Backup")
            End Get
        End Property

        Friend ReadOnly Property Database_Backup1() As Global.System.Drawing.Bitmap
            Get
                Return Bmp("Database_Backup1")
            End Get
        End Property

        Friend ReadOnly Property Database_New16() As Global.System.Drawing.Bitmap
            Get
                Return Bmp("Database_New16")
            End Get
        End Property

        Friend ReadOnly Property Database_Restore() As Global.System.Drawing.Bitmap
            Get
                Return Bmp("Database_Restore")
            End Get
        End Property

        Friend ReadOnly Property Database_Restore1() As Global.System.Drawing.Bitmap
            Get
                Return Bmp("Database_Restore1")
            End Get
        End Property

        Friend ReadOnly Property Database_Save16() As Global.System.Drawing.Bitmap
            Get
                Return Bmp("Database_Save16")
            End Get
        End Property

        Friend ReadOnly Property Database_Save32() As Global.System.Drawing.Bitmap
            Get
                Return Bmp("Database_Save32")
            End Get
        End Property

        Friend ReadOnly Property Database_Tools16() As Global.System.Drawing.Bitmap
            Get
                Return Bmp("Database_Tools16")
            End Get
        End Property

        Friend ReadOnly Property Database_Wizard32() As Global.System.Drawing.Bitmap
            Get
                Return Bmp("Database_Wizard32")
            End Get
        End Property

        Friend ReadOnly Property Desktop16() As Global.System.Drawing.Bitmap
            Get
                Return Bmp("Desktop16")
            End Get
        End Property

        Friend ReadOnly Property Download_ASCII() As Global.System.Drawing.Bitmap
            Get
                Return Bmp("Download_ASCII")
            End Get
        End Property

        Friend ReadOnly Property ErrExcl32() As Global.System.Drawing.Bitmap
            Get
                Return Bmp("ErrExcl32")
            End Get
        End Property

        Friend ReadOnly Property Export16() As Global.System.Drawing.Bitmap
            Get
                Return Bmp("Export16")
            End Get
        End Property

        Friend ReadOnly Property ExportCSV16() As Global.System.Drawing.Bitmap
            Get
                Return Bmp("ExportCSV16")
            End Get
        End Property

        Friend ReadOnly Property ExportCSV32() As Global.System.Drawing.Bitmap
            Get
                Return Bmp("ExportCSV32")
            End Get
        End Property

        Friend ReadOnly Property ExportText16() As Global.System.Drawing.Bitmap
            Get
                Return Bmp("ExportText16")
            End Get
        End Property

        Friend ReadOnly Property Export_HTML() As Global.System.Drawing.Bitmap
            Get
                Return Bmp("Export_HTML")
            End Get
        End Property

        Friend ReadOnly Property Export_HTML_16() As Global.System.Drawing.Bitmap
            Get
                Return Bmp("Export_HTML_16")
            End Get
        End Property

        Friend ReadOnly Property Flag_Green() As Global.System.Drawing.Bitmap
            Get
                Return Bmp("Flag_Green")
            End Get
        End Property

        Friend ReadOnly Property Flag_Green32() As Global.System.Drawing.Bitmap
            Get
                Return Bmp("Flag_Green32")
            End Get
        End Property

        Friend ReadOnly Property Flag_Red() As Global.System.Drawing.Bitmap
            Get
                Return Bmp("Flag_Red")
            End Get
        End Property

        Friend ReadOnly Property Flag_Red16() As Global.System.Drawing.Bitmap
            Get
                Return Bmp("Flag_Red16")
            End Get
        End Property

        Friend ReadOnly Property FolderSearch16() As Global.System.Drawing.Bitmap
            Get
                Return Bmp("FolderSearch16")
            End Get
        End Property

        Friend ReadOnly Property Format_Currency() As Global.System.Drawing.Bitmap
            Get
                Return Bmp("Format_Currency")
            End Get
        End Property

        Friend ReadOnly Property Format_Currency32() As Global.System.Drawing.Bitmap
            Get
                Return Bmp("Format_Currency32")
            End Get
        End Property

        Friend ReadOnly Property Forward32() As Global.System.Drawing.Bitmap
            Get
                Return Bmp("Forward32")
            End Get
        End Property

        Friend ReadOnly Property HTML_Page() As Global.System.Drawing.Bitmap
            Get
                Return Bmp("HTML_Page")
            End Get
        End Property

        Friend ReadOnly Property HTML_Page1() As Global.System.Drawing.Bitmap
            Get
                Return Bmp("HTML_Page1")
            End Get
        End Property

        Friend ReadOnly Property Help216() As Global.System.Drawing.Bitmap
            Get
                Return Bmp("Help216")
            End Get
        End Property

        Friend ReadOnly Property Help232() As Global.System.Drawing.Bitmap
            Get
                Return Bmp("Help232")
            End Get
        End Property

        Friend ReadOnly Property Home16() As Global.System.Drawing.Bitmap
            Get
                Return Bmp("Home16")
            End Get
        End Property

        Friend ReadOnly Property Home32() As Global.System.Drawing.Bitmap
            Get
                Return Bmp("Home32")
            End Get
        End Property

        Friend ReadOnly Property Import16() As Global.System.Drawing.Bitmap
            Get
                Return Bmp("Import16")
            End Get
        End Property

        Friend ReadOnly Property Import_HTML16() As Global.System.Drawing.Bitmap
            Get
                Return Bmp("Import_HTML16")
            End Get
        End Property

        Friend ReadOnly Property Import_HTML32() As Global.System.Drawing.Bitmap
            Get
                Return Bmp("Import_HTML32")
            End Get
        End Property

        Friend ReadOnly Property Information16() As Global.System.Drawing.Bitmap
            Get
                Return Bmp("Information16")
            End Get
        End Property

        Friend ReadOnly Property Information32() As Global.System.Drawing.Bitmap
            Get
                Return Bmp("Information32")
            End Get
        End Property

        Friend ReadOnly Property Internet_Link() As Global.System.Drawing.Bitmap
            Get
                Return Bmp("Internet_Link")
            End Get
        End Property

        Friend ReadOnly Property Internet_Link_16() As Global.System.Drawing.Bitmap
            Get
                Return Bmp("Internet_Link_16")
            End Get
        End Property

        Friend ReadOnly Property KostSt16() As Global.System.Drawing.Bitmap
            Get
                Return Bmp("KostSt16")
            End Get
        End Property

        Friend ReadOnly Property KostSt32() As Global.System.Drawing.Bitmap
            Get
                Return Bmp("KostSt32")
            End Get
        End Property

        Friend ReadOnly Property Kurse() As Global.System.Drawing.Bitmap
            Get
                Return Bmp("Kurse")
            End Get
        End Property

        Friend ReadOnly Property Mail16() As Global.System.Drawing.Bitmap
            Get
                Return Bmp("Mail16")
            End Get
        End Property

        Friend ReadOnly Property Mail32() As Global.System.Drawing.Bitmap
            Get
                Return Bmp("Mail32")
            End Get
        End Property

        Friend ReadOnly Property ManGreenPassword16() As Global.System.Drawing.Bitmap
            Get
                Return Bmp("ManGreenPassword16")
            End Get
        End Property

        Friend ReadOnly Property ManGreenPassword32() As Global.System.Drawing.Bitmap
            Get
                Return Bmp("ManGreenPassword32")
            End Get
        End Property

        Friend ReadOnly Property Monitor28() As Global.System.Drawing.Bitmap
            Get
                Return Bmp("Monitor28")
            End Get
        End Property

        Friend ReadOnly Property MoveTo16() As Global.System.Drawing.Bitmap
            Get
                Return Bmp("MoveTo16")
            End Get
        End Property

        Friend ReadOnly Property MoveTo32() As Global.System.Drawing.Bitmap
            Get
                Return Bmp("MoveTo32")
            End Get
        End Property

        Friend ReadOnly Property NewGr() As Global.System.Drawing.Bitmap
            Get
                Return Bmp("NewGr")
            End Get
        End Property

        Friend ReadOnly Property Numbering16() As Global.System.Drawing.Bitmap
            Get
                Return Bmp("Numbering16")
            End Get
        End Property

        Friend ReadOnly Property Numbering32() As Global.System.Drawing.Bitmap
            Get
                Return Bmp("Numbering32")
            End Get
        End Property

        Friend ReadOnly Property Open32() As Global.System.Drawing.Bitmap
            Get
                Return Bmp("Open32")
            End Get
        End Property

        Friend ReadOnly Property Preview32() As Global.System.Drawing.Bitmap
            Get
                Return Bmp("Preview32")
            End Get
        End Property

        Friend ReadOnly Property Print32() As Global.System.Drawing.Bitmap
            Get
                Return Bmp("Print32")
            End Get
        End Property

        Friend ReadOnly Property PrintOptions16() As Global.System.Drawing.Bitmap
            Get
                Return Bmp("PrintOptions16")
            End Get
        End Property

        Friend ReadOnly Property PrintTitles16() As Global.System.Drawing.Bitmap
            Get
                Return Bmp("PrintTitles16")
            End Get
        End Property

        Friend ReadOnly Property PrintTitles32() As Global.System.Drawing.Bitmap
            Get
                Return Bmp("PrintTitles32")
            End Get
        End Property

        Friend ReadOnly Property RKIcon() As Global.System.Drawing.Bitmap
            Get
                Return Bmp("RKIcon")
            End Get
        End Property

        Friend ReadOnly Property Save_As16() As Global.System.Drawing.Bitmap
            Get
                Return Bmp("Save_As16")
            End Get
        End Property

        Friend ReadOnly Property Server_Print() As Global.System.Drawing.Bitmap
            Get
                Return Bmp("Server_Print")
            End Get
        End Property

        Friend ReadOnly Property Server_Web() As Global.System.Drawing.Bitmap
            Get
                Return Bmp("Server_Web")
            End Get
        End Property

        Friend ReadOnly Property ShoppingCart16() As Global.System.Drawing.Bitmap
            Get
                Return Bmp("ShoppingCart16")
            End Get
        End Property

        Friend ReadOnly Property ShoppingCart32() As Global.System.Drawing.Bitmap
            Get
                Return Bmp("ShoppingCart32")
            End Get
        End Property

        Friend ReadOnly Property Tip() As Global.System.Drawing.Bitmap
            Get
                Return Bmp("Tip")
            End Get
        End Property

        Friend ReadOnly Property Tip16() As Global.System.Drawing.Bitmap
            Get
                Return Bmp("Tip16")
            End Get
        End Property

        Friend ReadOnly Property Uebersicht32() As Global.System.Drawing.Bitmap
            Get
                Return Bmp("Uebersicht32")
            End Get
        End Property

        Friend ReadOnly Property Undo32() As Global.System.Drawing.Bitmap
            Get
                Return Bmp("Undo32")
            End Get
        End Property

        Friend ReadOnly Property Unlock32() As Global.System.Drawing.Bitmap
            Get
                Return Bmp("Unlock32")
            End Get
        End Property

        Friend ReadOnly Property Upload_ASCII() As Global.System.Drawing.Bitmap
            Get
                Return Bmp("Upload_ASCII")
            End Get
        End Property

        Friend ReadOnly Property Upload_ASCII1() As Global.System.Drawing.Bitmap
            Get
                Return Bmp("Upload_ASCII1")
            End Get
        End Property

        Friend ReadOnly Property User16() As Global.System.Drawing.Bitmap
            Get
                Return Bmp("User16")
            End Get
        End Property

        Friend ReadOnly Property Users216() As Global.System.Drawing.Bitmap
            Get
                Return Bmp("Users216")
            End Get
        End Property

        Friend ReadOnly Property Users232() As Global.System.Drawing.Bitmap
            Get
                Return Bmp("Users232")
            End Get
        End Property

        Friend ReadOnly Property Versions16() As Global.System.Drawing.Bitmap
            Get
                Return Bmp("Versions16")
            End Get
        End Property

        Friend ReadOnly Property Warning() As Global.System.Drawing.Bitmap
            Get
                Return Bmp("Warning")
            End Get
        End Property

        Friend ReadOnly Property _exit() As Global.System.Drawing.Bitmap
            Get
                Return Bmp("_exit")
            End Get
        End Property

        Friend ReadOnly Property _new() As Global.System.Drawing.Bitmap
            Get
                Return Bmp("_new")
            End Get
        End Property

        Friend ReadOnly Property back() As Global.System.Drawing.Bitmap
            Get
                Return Bmp("back")
            End Get
        End Property

        Friend ReadOnly Property book_search() As Global.System.Drawing.Bitmap
            Get
                Return Bmp("book_search")
            End Get
        End Property

        Friend ReadOnly Property close() As Global.System.Drawing.Bitmap
            Get
                Return Bmp("close")
            End Get
        End Property

        Friend ReadOnly Property close1() As Global.System.Drawing.Bitmap
            Get
                Return Bmp("close1")
            End Get
        End Property

        Friend ReadOnly Property currency() As Global.System.Drawing.Bitmap
            Get
                Return Bmp("currency")
            End Get
        End Property

        Friend ReadOnly Property dbTableOptions16() As Global.System.Drawing.Bitmap
            Get
                Return Bmp("dbTableOptions16")
            End Get
        End Property

        Friend ReadOnly Property dbTableOptions32() As Global.System.Drawing.Bitmap
            Get
                Return Bmp("dbTableOptions32")
            End Get
        End Property

        Friend ReadOnly Property dbTableWizard16() As Global.System.Drawing.Bitmap
            Get
                Return Bmp("dbTableWizard16")
            End Get
        End Property

        Friend ReadOnly Property dbTableWizard32() As Global.System.Drawing.Bitmap
            Get
                Return Bmp("dbTableWizard32")
            End Get
        End Property

        Friend ReadOnly Property dbTable_Lock32() As Global.System.Drawing.Bitmap
            Get
                Return Bmp("dbTable_Lock32")
            End Get
        End Property

        Friend ReadOnly Property delete() As Global.System.Drawing.Bitmap
            Get
                Return Bmp("delete")
            End Get
        End Property

        Friend ReadOnly Property delete1() As Global.System.Drawing.Bitmap
            Get
                Return Bmp("delete1")
            End Get
        End Property

        Friend ReadOnly Property document_protect() As Global.System.Drawing.Bitmap
            Get
                Return Bmp("document_protect")
            End Get
        End Property

        Friend ReadOnly Property edit() As Global.System.Drawing.Bitmap
            Get
                Return Bmp("edit")
            End Get
        End Property

        Friend ReadOnly Property export() As Global.System.Drawing.Bitmap
            Get
                Return Bmp("export")
            End Get
        End Property

        Friend ReadOnly Property forward() As Global.System.Drawing.Bitmap
            Get
                Return Bmp("forward")
            End Get
        End Property

        Friend ReadOnly Property grid() As Global.System.Drawing.Bitmap
            Get
                Return Bmp("grid")
            End Get
        End Property

        Friend ReadOnly Property grid_select_all() As Global.System.Drawing.Bitmap
            Get
                Return Bmp("grid_select_all")
            End Get
        End Property

        Friend ReadOnly Property image_paint() As Global.System.Drawing.Bitmap
            Get
                Return Bmp("image_paint")
            End Get
        End Property

        Friend ReadOnly Property import() As Global.System.Drawing.Bitmap
            Get
                Return Bmp("import")
            End Get
        End Property

        Friend ReadOnly Property lock() As Global.System.Drawing.Bitmap
            Get
                Return Bmp("lock")
            End Get
        End Property

        Friend ReadOnly Property mail() As Global.System.Drawing.Bitmap
            Get
                Return Bmp("mail")
            End Get
        End Property

        Friend ReadOnly Property monitor() As Global.System.Drawing.Bitmap
            Get
                Return Bmp("monitor")
            End Get
        End Property

        Friend ReadOnly Property new1() As Global.System.Drawing.Bitmap
            Get
                Return Bmp("new1")
            End Get
        End Property

        Friend ReadOnly Property o_soft_smartphone() As Global.System.Drawing.Bitmap
            Get
                Return Bmp("o_soft_smartphone")
            End Get
        End Property

        Friend ReadOnly Property open() As Global.System.Drawing.Bitmap
            Get
                Return Bmp("open")
            End Get
        End Property

        Friend ReadOnly Property permission() As Global.System.Drawing.Bitmap
            Get
                Return Bmp("permission")
            End Get
        End Property

        Friend ReadOnly Property preview() As Global.System.Drawing.Bitmap
            Get
                Return Bmp("preview")
            End Get
        End Property

        Friend ReadOnly Property preview24() As Global.System.Drawing.Bitmap
            Get
                Return Bmp("preview24")
            End Get
        End Property

        Friend ReadOnly Property print_2() As Global.System.Drawing.Bitmap
            Get
                Return Bmp("print_2")
            End Get
        End Property

        Friend ReadOnly Property print_224() As Global.System.Drawing.Bitmap
            Get
                Return Bmp("print_224")
            End Get
        End Property

        Friend ReadOnly Property refresh() As Global.System.Drawing.Bitmap
            Get
                Return Bmp("refresh")
            End Get
        End Property

        Friend ReadOnly Property rights48() As Global.System.Drawing.Bitmap
            Get
                Return Bmp("rights48")
            End Get
        End Property

        Friend ReadOnly Property save16() As Global.System.Drawing.Bitmap
            Get
                Return Bmp("save16")
            End Get
        End Property

        Friend ReadOnly Property start() As Global.System.Drawing.Bitmap
            Get
                Return Bmp("start")
            End Get
        End Property

        Friend ReadOnly Property tick_green() As Global.System.Drawing.Bitmap
            Get
                Return Bmp("tick_green")
            End Get
        End Property

        Friend ReadOnly Property undo_16() As Global.System.Drawing.Bitmap
            Get
                Return Bmp("undo_16")
            End Get
        End Property

        Friend ReadOnly Property undo_161() As Global.System.Drawing.Bitmap
            Get
                Return Bmp("undo_161")
            End Get
        End Property

        Friend ReadOnly Property unlock() As Global.System.Drawing.Bitmap
            Get
                Return Bmp("unlock")
            End Get
        End Property

        Friend ReadOnly Property user() As Global.System.Drawing.Bitmap
            Get
                Return Bmp("user")
            End Get
        End Property

        Friend ReadOnly Property user_security() As Global.System.Drawing.Bitmap
            Get
                Return Bmp("user_security")
            End Get
        End Property

        Friend ReadOnly Property werbung1() As Global.System.Drawing.Bitmap
            Get
                Return Bmp("werbung1")
            End Get
        End Property

        Friend ReadOnly Property werbung3() As Global.System.Drawing.Bitmap
            Get
                Return Bmp("werbung3")
            End Get
        End Property

        Friend ReadOnly Property ziel() As Global.System.Drawing.Bitmap
            Get
                Return Bmp("ziel")
            End Get
        End Property
    End Module
End Namespace
