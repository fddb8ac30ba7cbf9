''' <summary>
''' The running CorelDRAW, made once for the whole program, and what every window shares.
''' </summary>
Module a
    Public CorelApp As CorelDRAW.Application = CreateObject("CorelDRAW.Application")
    ' The other names the files use for the same Application.
    Public c_App As CorelDRAW.Application = CorelApp
    Public objApp As CorelDRAW.Application = CorelApp
    Public VG As CorelDRAW.Application = CorelApp
    Public vgapp As CorelDRAW.Application = CorelApp
    Public iApp As CorelDRAW.Application = CorelApp
    Public app As CorelDRAW.Application = CorelApp
    Public MainApplication As CorelDRAW.Application = CorelApp
    Public theAPP As CorelDRAW.Application = CorelApp
    Public moApp As CorelDRAW.Application = CorelApp

    ''' <summary>
    ''' The working unit: it starts as the document's and follows the rulers once the main window
    ''' has loaded.
    ''' </summary>
    Public UserUnit As CorelDRAW.cdrUnit = CorelApp.ActiveDocument.Unit

    ''' <summary>
    ''' Lets digits, the decimal separator, the minus sign and Backspace through; every other key
    ''' is marked handled, so the box never sees it.
    ''' </summary>
    Public Sub Rakam(ByVal box As Control, ByVal e As KeyPressEventArgs)
        Dim sep As String = Globalization.CultureInfo.CurrentCulture.NumberFormat.NumberDecimalSeparator
        If Not (Char.IsDigit(e.KeyChar) OrElse e.KeyChar = sep OrElse e.KeyChar = "-"c OrElse e.KeyChar = ChrW(Keys.Back)) Then
            e.Handled = True
        End If
    End Sub

    ''' <summary>The working unit under the names the module template and the fill tool read.</summary>
    Public ReadOnly Property Active_unit As CorelDRAW.cdrUnit
        Get
            Return UserUnit
        End Get
    End Property

    Public ReadOnly Property DefaultUnits As CorelDRAW.cdrUnit
        Get
            Return UserUnit
        End Get
    End Property

    ''' <summary>
    ''' The registration check. No key is registered with this build, so it answers unregistered and
    ''' the tools work as the unregistered program does.
    ''' </summary>
    Public Function yj() As Boolean
        Return False
    End Function

    Public Function WarningShown() As Boolean
        Return yj()
    End Function

    ''' <summary>
    ''' Reads a number as the settings files store it (a point before the decimals) into the text the
    ''' current culture reads; ToStoredNumber is its inverse.
    ''' </summary>
    Public Function FromStoredNumber(ByVal stored As String) As String
        Return stored.Replace(".", Globalization.CultureInfo.CurrentCulture.NumberFormat.NumberDecimalSeparator)
    End Function

    ''' <summary>Writes a number in the current culture's text as the settings files store it.</summary>
    Public Function ToStoredNumber(ByVal value As String) As String
        Return value.Replace(Globalization.CultureInfo.CurrentCulture.NumberFormat.NumberDecimalSeparator, ".")
    End Function

    ''' <summary>Names the files give the working unit: each reads and writes UserUnit.</summary>
    Public Property MYUNIT As CorelDRAW.cdrUnit
        Get
            Return UserUnit
        End Get
        Set(ByVal value As CorelDRAW.cdrUnit)
            UserUnit = value
        End Set
    End Property
    ''' <summary>The working unit under the name the shape-panel settings read.</summary>
    Public Property unitName As CorelDRAW.cdrUnit
        Get
            Return UserUnit
        End Get
        Set(ByVal value As CorelDRAW.cdrUnit)
            UserUnit = value
        End Set
    End Property
    Public Property mUnitCustom As CorelDRAW.cdrUnit
        Get
            Return UserUnit
        End Get
        Set(ByVal value As CorelDRAW.cdrUnit)
            UserUnit = value
        End Set
    End Property

    ''' <summary>The working unit under the name the laser settings write with.</summary>
    Public ReadOnly Property DefaultUnit As CorelDRAW.cdrUnit
        Get
            Return UserUnit
        End Get
    End Property
End Module
