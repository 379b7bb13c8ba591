''' <summary>
''' The hundreds digit gives the modifier (1 none, 2 Ctrl, 3 Shift, 4 Alt) and the last two
''' digits give the key, e.g. EnterShift 308 = 300 + 08.
''' </summary>
Public Enum enKeyAccion

    ''' <summary>
    ''' Nada is the only member outside those blocks.
    ''' </summary>
    Nada = 0

    Left = 100
    Up = 101
    Right = 102
    Down = 103
    Inicial = 104
    Fin = 105
    PageUp = 106
    PageDown = 107
    Enter = 108
    Delete = 109
    Escape = 110
    Tab = 111
    [Space] = 112

    LeftCtrl = 200
    UpCtrl = 201
    RightCtrl = 202
    DownCtrl = 203
    InicialCtrl = 204
    FinCtrl = 205
    PageUpCtrl = 206
    PageDownCtrl = 207
    EnterCtrl = 208
    DeleteCtrl = 209
    EscapeCtrl = 210
    TabCtrl = 211
    SpaceCtrl = 212

    LeftShift = 300
    UpShift = 301
    RightShift = 302
    DownShift = 303
    InicialShift = 304
    FinShift = 305
    PageUpShift = 306
    PageDownShift = 307
    EnterShift = 308
    DeleteShift = 309
    EscapeShift = 310
    TabShift = 311
    SpaceShift = 312

    LeftAlt = 400
    UpAlt = 401
    RightAlt = 402
    DownAlt = 403
    InicialAlt = 404
    FinAlt = 405
    PageUpAlt = 406
    PageDownAlt = 407
    EnterAlt = 408
    DeleteAlt = 409
    EscapeAlt = 410
    TabAlt = 411
    SpaceAlt = 412


End Enum
