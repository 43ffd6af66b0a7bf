Imports System

Public Enum ucMssgBoxTyp
    Fehler = &H10
    Sicher = &H4
    SicherAbrech = &H3
    Info = &H40
    ''' <summary>
    ''' Default-button values use bits separate from the other members, so they can be Or-ed.
    ''' </summary>
    DefaultButtonCancel = 512
    DefaultButtonNo = 256
    ''' <summary>
    ''' Other names the callers of the older twin (030_MelriTo) pass: error and info boxes.
    ''' </summary>
    Critical = Fehler
    ErrorOnlyOk = Fehler
    ucOk_Error = Fehler
    UserInfo = Info
    ucOk_Information = Info
    ''' <summary>
    ''' Names 013_LanreTo passes: error, important (OK only), info and yes/no boxes.
    ''' </summary>
    App_Error = Fehler
    FehlerOK = Fehler
    Wichtig = Fehler
    InformationOK = Info
    YesNo = Sicher
    WarnungF5F8 = Sicher
    ''' <summary>
    ''' Names 017_CalneRio passes: error, warning and info boxes, and yes/no questions.
    ''' </summary>
    Kritisch = Fehler
    consError = Fehler
    IconInformation = Info
    Highpriority = Fehler
    CancelCancel = Fehler
    OKCancel = Sicher
    allOkCancel = Fehler
    OKabbruch = Fehler
    ErrOk = Fehler
    Err = Fehler
    Abbruch = Fehler
    ShowExcl = Fehler
    Exclamation = Fehler
    Warnung = Fehler
    Warnen = Fehler
    CriticalError = Fehler
    OK = Info
    ok_ = Info
    OKOnly = Info
    Okay = Info
    Inf = Info
    Ihinweis = Info
    ynq = Sicher
    Warning_JaNein = Sicher
    Cancel = Fehler
    mssgbtbOK = Fehler
    Info_OK = Info
    Information = Info
    JaNein = Sicher
    Frage = Sicher
    Abfrage = Sicher
    [Error] = Fehler
    Achtung = Fehler
    MB_Stop = Fehler
    OK_Error = Fehler
    ucmssgboxERROR = Fehler
    PromoteError = Fehler
    STOPP = Fehler
    [Stop] = Fehler
    StopNull = Fehler
    IconError = Fehler
    omtFehler = Fehler
    omtFrage = Sicher
    mError = Fehler
    Warning = Fehler
    Exklamation = Fehler
    uMssgExclamation = Fehler
    Hinweis = Info
    Hinweiss = Info
    Hint = Info
    mInfo = Info
    InfoReadOnly = Info
    Question = Sicher
    Question_YesNo = Sicher
    Ja_Nein = Sicher
    bbsJaNein = Sicher
    MsgboxYesNo = Sicher
    [ReadOnly] = Info
    ''' <summary>
    ''' Names 028_ObneZo passes: a yes/no question, error and info boxes.
    ''' </summary>
    Warning_YesNo = Sicher
    OK_Only = Info
    ucOKKopieren = Fehler
    ''' <summary>
    ''' Names the address tabs pass: Disk is the plain OK button, added to an icon type.
    ''' </summary>
    Disk = 0
    MssgBoxError = Fehler
    OK_Information = Info
    YesNo_Warning = Sicher
    ucInformation = Info
    ucCritical = Fehler
    ASK_YES_NO = Sicher
    IDS_Critical = Fehler
    IDS_Information = Info
    ucMbJN = Sicher
    Fragen = Sicher
    MB_YesNo = Sicher
    MB_ExclamationCritical = Fehler
    Stop1 = Fehler
    ''' <summary>
    ''' Names the goods catalogue and history forms pass.
    ''' </summary>
    OKCancelDialog = Fehler
    ucMssgBoxInformation = Info
    ucMssgBoxExclamation = Fehler
    ucMssgBoxYesNo = Sicher
    WfpError = Fehler
    ScreenFehler = Fehler
    ''' <summary>
    ''' Names the contract, offer and import forms pass.
    ''' </summary>
    ERROR_ = Fehler
    YES_NO_QUESTION = Sicher
    ucError = Fehler
    ucMssgBoxTyp_Error = Fehler
    ucMssgBoxTyp_Information = Info
    ucMssgBoxTyp_YesNo = Sicher
    OkAbbrechen = Fehler
    TypError = Fehler
    TypYesNo = Sicher
    TypInformation = Info
    MB_ICO_STP = Fehler
    MB_ICO_FRG = Sicher
    ''' <summary>
    ''' Names 028's timber-store and time-recording forms pass: errors, and a yes/no question whether to save anyway.
    ''' </summary>
    MT_FEHLER = Fehler
    SmallError = Fehler
    CanSave = Sicher
    ''' <summary>
    ''' Names the invoice forms and classes pass: error, info and yes/no(/cancel) boxes.
    ''' </summary>
    Alert = Fehler
    Errr = Fehler
    errMsg = Fehler
    vbCritical = Fehler
    PROTECT = Fehler
    e_AngeforderterDialog = Fehler
    MssgBoxOk = Info
    OK_O = Info
    vbInformation = Info
    e_InfoType = Info
    UmsPosWarn = Info
    MssgBoxYesNo = Sicher
    QuestionYesNo = Sicher
    ucOkNo = Sicher
    ucYesNo = Sicher
    vbYesNo = Sicher
    e_YesNoTyp = Sicher
    YESNOCancel = SicherAbrech
    ''' <summary>
    ''' Names 028's interface forms (logistics, CIM, OBRINO) pass: error, info, yes/no and yes/no/cancel boxes.
    ''' </summary>
    Achtung_OK = Fehler
    Alarm = Fehler
    Ausrufungszeichen = Fehler
    Critical_OK = Fehler
    E = Fehler
    ErrorOK = Fehler
    Exception = Fehler
    FehlerAbbruch = Fehler
    FehlerOkAnzeigen = Fehler
    MssgWarning = Fehler
    ThrowError = Fehler
    Warningo = Fehler
    mbIconStop = Fehler
    StopError = Fehler
    ucExclamation_OK = Fehler
    ucMsgX = Fehler
    ucOK_Tmi = Fehler
    Hinweis_Ok = Info
    InfoOkAnzeigen = Info
    Information_OK = Info
    mbIconInformation = Info
    ucInfo = Info
    ucOkOnly = Info
    Frage_JaNein = Sicher
    JaNeinFrage = Sicher
    SicherJaNein = Sicher
    YN = Sicher
    Yes_No = Sicher
    mbYesNo = Sicher
    JaNeinAbbrechen = SicherAbrech
    JaNeinAbbruch = SicherAbrech
    ''' <summary>
    ''' Names the import and forest-plan forms pass; the yes/no/cancel ones ask with three buttons.
    ''' </summary>
    Severe = Fehler
    msB_Fehler = Fehler
    Excla = Fehler
    MsgBoxInfo = Info
    msB_YesNoCancel = SicherAbrech
    Ja_Nein_Abbrechen = SicherAbrech
    ''' <summary>
    ''' Names 028's forms pass (F_BM, F_OBRINO_Massnahme, F_Vertrag, F_Auftrag, ucKopf_edit).
    ''' </summary>
    tcInfo = Info
    Informations = Info
    ucMB_Info = Info
    vbQuestionMssgBox = Sicher
    vbExlameMssgBox = Fehler
    Ausrufezeichen = Fehler
    ''' <summary>
    ''' Names the invoice, quote and order forms of 028_ObneZo pass.
    ''' </summary>
    ExclamationCritical = Fehler
    FE_Ok = Fehler
    PromtWarningCancel = Fehler
    error16 = Fehler
    IN_Ok = Info
    Mssg_Ok_Info = Info
    Zeigen = Info
    ucMbOk = Info
    vbHinweiszu = Info
    vbhinweis = Info
    SI_Yes_No = Sicher
    YesNoQuestion = Sicher
    ucMbYesNo = Sicher
    yesNo4 = Sicher
    ''' <summary>
    ''' Names the contract, forest-plan and delivery forms and c_mdiRun pass.
    ''' </summary>
    ThrowExclamation = Fehler
    ucMssgError = Fehler
    ucMB_Fehler = Fehler
    tcYesNo = Sicher
    BtnJaNein = Sicher
    ucMB_Sicher = Sicher
    tcYesNoCancel = SicherAbrech
    YESNOCANC = SicherAbrech
    ''' <summary>
    ''' Names the main window (028 F_Main_Ribb) passes: error (arrow, exclamation) and info boxes.
    ''' </summary>
    vbExclamation = Fehler
    Pfeil = Fehler
    ucMssgBoxOK = Info
    ''' <summary>
    ''' Names the machine book, OBRINO, CSV export and GTO forms pass.
    ''' </summary>
    Mssg_Error = Fehler
    Mssg_Warning = Fehler
    Error_Message = Fehler
    Warning_2Button = Sicher
    PromoteInformation = Info
    Inform = Info
    ''' <summary>
    ''' Names the forms of the main program's cycle pass: error, info and yes/no(/cancel) boxes.
    ''' </summary>
    MB_FatalError = Fehler
    MsgError = Fehler
    Critic = Fehler
    Warnung_OK = Fehler
    Exclamat = Fehler
    vbAlert = Fehler
    mCritical = Fehler
    eStop = Fehler
    Att = Fehler
    Falsch = Fehler
    ucMssgstop = Fehler
    UnterbruchFehler = Fehler
    MsgWarn = Fehler
    MsgIcon_Exclamation = Fehler
    mssgOK = Info
    BoxOK = Info
    ucMssgBoxTyp_MsgOk = Info
    OKInformation = Info
    [Nothing] = Info
    InfoOk = Info
    mssgI = Info
    Success = Info
    MB_OK = Info
    mOkCancel = Sicher
    vbQuestion_YesNo = Sicher
    ucMssgJaNein = Sicher
    eYesNo = Sicher
    btYesNo = Sicher
    Yes = Sicher
    MsgYesNo = Sicher
    Fragestellung = Sicher
    ConfirmationYesNo = Sicher
    vbQuestion_YesNoCancel = SicherAbrech
End Enum
