' Describes how theme text is drawn: font, color, style flags, alignment and an optional shadow.
' The constructor first sets defaults (Arial, 12, black, regular), then parses a
' semicolon-separated style string, matching each property by its name prefix and converting its
' value. Each property has its own Try block, so a malformed entry is logged and skipped while the
' rest still apply. After parsing, FontStyleName is rebuilt from the combined style flags.
' AlignHorizontal and AlignVertical turn keyword strings into WPF alignment values, and TextAlign
' derives a TextAlignment from the horizontal one.
Option Explicit On
Imports System.Globalization
Imports System.Windows

<Serializable()> Public Class ThemeText

    Public Property TextShadowOffsetV As Integer
        Get
            Return m_TextShadowOffset(0)
        End Get
        Set(ByVal value As Integer)
            m_TextShadowOffset(0) = value
        End Set
    End Property

    Public Property TextShadowOffsetH As Integer
        Get
            Return m_TextShadowOffset(1)
        End Get
        Set(ByVal value As Integer)
            m_TextShadowOffset(1) = value
        End Set
    End Property

    Public Property TextShadowBlur As Integer
        Get
            Return m_TextShadowBlur
        End Get
        Set(value As Integer)
            m_TextShadowBlur = value
        End Set
    End Property

    Public Property TextShadowColor As Color
        Get
            Return m_TextShadowColor
        End Get
        Set(value As Color)
            m_TextShadowColor = value
        End Set
    End Property

    Public Property TextShadow As Boolean
        Get
            Return m_TextShadow
        End Get
        Set(value As Boolean)
            m_TextShadow = value
        End Set
    End Property

    Public Property FontFamily As String
        Get
            Return m_FontFamily
        End Get
        Set(value As String)
            m_FontFamily = value
        End Set
    End Property

    Public Property FontSize As Integer
        Get
            Return m_FontSize
        End Get
        Set(value As Integer)
            m_FontSize = value
        End Set
    End Property

    Public Property FontStyle As Drawing.FontStyle
        Get
            ' The style is stored as an Integer so flags combined with Or survive the round trip
            ' through this property; Regular is zero.
            Return CType(m_FontStyle, Drawing.FontStyle)
        End Get
        Set(ByVal Value As Drawing.FontStyle)
            m_FontStyle = CType(Value, Integer)
        End Set
    End Property

    Public Property FontStyleName As String
        Get
            Return m_FontStyleName
        End Get
        Set(value As String)
            m_FontStyleName = value
        End Set
    End Property

    Public Property FontName As String
        Get
            Return m_FontName
        End Get
        Set(value As String)
            m_FontName = value
        End Set
    End Property

    Public Property FontColor As Color
        Get
            Return m_FontColor
        End Get
        Set(value As Color)
            m_FontColor = value
        End Set
    End Property

    Public ReadOnly Property TextAlign As TextAlignment
        Get
            ' Left, Stretch and any other value map to Left; only Center and Right map to
            ' themselves.
            Select Case m_TextAlignH
                Case Windows.HorizontalAlignment.Center
                    Return TextAlignment.Center
                Case Windows.HorizontalAlignment.Right
                    Return TextAlignment.Right
                Case Else
                    Return TextAlignment.Left
            End Select
        End Get
    End Property

    Public Property TextAlignH As Windows.HorizontalAlignment
        Get
            Return m_TextAlignH
        End Get
        Set(value As Windows.HorizontalAlignment)
            m_TextAlignH = value
        End Set
    End Property

    Public Property TextAlignV As Windows.VerticalAlignment
        Get
            Return m_TextAlignV
        End Get
        Set(value As Windows.VerticalAlignment)
            m_TextAlignV = value
        End Set
    End Property

    Private m_TextShadowColor As Color
    ''' <summary>
    ''' Declared with upper bound 1, so it has two slots: index 0 holds the vertical offset and
    ''' index 1 the horizontal one.
    ''' </summary>
    Private m_TextShadowOffset(1) As Integer
    Private m_TextShadowBlur As Integer
    Private m_Font As Font
    Private m_FontSize As Integer
    Private m_FontFamily As String
    Private m_FontStyle As Integer
    Private m_FontStyleName As String
    Private m_FontName As String
    Private m_FontColor As Color
    ''' <summary>
    ''' New HorizontalAlignment is the enum's zero value, Left, and New VerticalAlignment below is
    ''' Top, so text starts top-left until a theme says otherwise.
    ''' </summary>
    Private m_TextAlignH As Windows.HorizontalAlignment = New Windows.HorizontalAlignment
    Private m_TextAlignV As Windows.VerticalAlignment = New Windows.VerticalAlignment
    Private m_TextShadow As Boolean

    Public Sub AlignHorizontal(alignment As String)
        ' Matching is exact and case-sensitive; any string other than left or right, including an
        ' empty string, gives Center.
        If alignment = "left" Then
            TextAlignH = Windows.HorizontalAlignment.Left
        ElseIf alignment = "right" Then
            TextAlignH = Windows.HorizontalAlignment.Right
        Else
            TextAlignH = Windows.HorizontalAlignment.Center
        End If
    End Sub

    Public Sub AlignVertical(alignment As String)
        ' Only top and bottom are matched; anything else, including the parser's middle keyword,
        ' becomes Center.
        If alignment = "top" Then
            TextAlignV = Windows.VerticalAlignment.Top
        ElseIf alignment = "bottom" Then
            TextAlignV = Windows.VerticalAlignment.Bottom
        Else
            TextAlignV = Windows.VerticalAlignment.Center
        End If
    End Sub

    Public Sub New(Optional themeData As String = "")
        'set default font style
        Me.FontStyle = FontStyle.Regular
        ' These defaults stand whether or not theme data is given, and any property missing from
        ' the string keeps them.
        Me.FontFamily = "Arial"
        Me.FontSize = 12
        Me.FontColor = Color.Black
        Me.FontStyle = Drawing.FontStyle.Regular
        Me.FontStyleName = "Regular"

        ' Properties are applied in the order they appear, so a repeated property overwrites the
        ' earlier value, except the font style flags, which only accumulate.
        If themeData <> "" Then
            'first split into properties list
            Dim aProps() As String = themeData.Split(";")

            'now for each one
            For Each propItem As String In aProps
                propItem = propItem.Replace(";", "").Trim()
                If propItem.StartsWith("text-shadow") Then
                    Try
                        ' set shadow params
                        'EG text-shadow: rgba(0,0,0,1) 1 0 2
                        ' RGBA : offset H : offset V : blur radius
                        Dim aShadow() As String = propItem.Split({" "c})
                        ' Splitting on single spaces means the rgba part must contain no spaces.
                        ' For rgba(0,0,0,1) the substring drops the leading rgba( and the closing
                        ' parenthesis, leaving 0,0,0,1 to split on commas. Alpha is the fourth
                        ' value scaled to 0-255, so 0.5 gives 127.5, which CInt rounds to 128.
                        Dim aColorParams() As String = aShadow(1).Trim.Substring(5, aShadow(1).Length - 6).Split({","c})

                        'include transparency
                        Me.TextShadowColor = Color.FromArgb(CInt(255 * Double.Parse(aColorParams(3).Trim(), CultureInfo.InvariantCulture)),
                                                            aColorParams(0).Trim(), aColorParams(1).Trim(), aColorParams(2).Trim())
                        ' Offsets and blur may carry a px suffix, which is stripped before
                        ' conversion; a missing field raises an index error that the Catch logs.
                        Me.TextShadowOffsetH = CInt(aShadow(2).Trim().Replace("px", ""))
                        Me.TextShadowOffsetV = CInt(aShadow(3).Trim().Replace("px", ""))
                        Me.TextShadowBlur = CInt(aShadow(4).Trim().Replace("px", ""))
                        ' TextShadow is set last, so it turns True only if every shadow value
                        ' parsed; a failure leaves it unchanged while assignments already made in
                        ' this block remain.
                        Me.TextShadow = True
                    Catch ex As Exception
                        WriteToLog("ERROR: Text 'text-shadow' theme style incorrectly formatted.", True)
                        WriteToLog(ex.ToString, True)
                    End Try

                ElseIf propItem.StartsWith("color") Then
                    Try
                        'color formats supported:
                        '   color:#ffffff
                        '   color:rgb(255,255,255)
                        Dim textColor As String = propItem.Substring(7).Trim

                        ' Accepted formats depend on ConvertGUIColor; when it throws, FontColor
                        ' keeps its previous value, black by default.
                        Me.FontColor = ConvertGUIColor(textColor)
                    Catch ex As Exception
                        WriteToLog("ERROR: Text 'color' theme style incorrectly formatted.", True)
                    End Try

                ElseIf propItem.StartsWith("font-size") Then
                    Try
                        ' font-size:16px
                        Me.FontSize = CInt(propItem.Substring(11).Replace("px", "").Trim)
                    Catch ex As Exception
                        WriteToLog("ERROR: Text 'font-size' theme style incorrectly formatted.", True)
                    End Try

                ElseIf propItem.StartsWith("font-name") Then
                    Try
                        ' Takes the text between the first and last single quote, so font-name:'My
                        ' Font' gives My Font. With no quotes both indexes are -1, the length
                        ' becomes -1 and Substring throws into the Catch.
                        Me.FontName = (propItem.Substring(propItem.IndexOf("'") + 1, propItem.LastIndexOf("'") - propItem.IndexOf("'") - 1)).Trim()
                    Catch ex As Exception
                        WriteToLog("ERROR: Text 'font-family' theme style incorrectly formatted.", True)
                    End Try

                ElseIf propItem.StartsWith("font-family") Then
                    Try
                        '  font-family:'Arial';
                        Me.FontFamily = (propItem.Substring(propItem.IndexOf("'") + 1, propItem.LastIndexOf("'") - propItem.IndexOf("'") - 1)).Trim()
                    Catch ex As Exception
                        WriteToLog("ERROR: Text 'font-family' theme style incorrectly formatted.", True)
                    End Try

                ElseIf propItem.StartsWith("font-weight") Then
                    Try
                        ' font-weight:bold;
                        Dim textWeight As String = (propItem.Substring(13).Trim())
                        ' Comparison is exact and case-sensitive; any value other than bold is
                        ' ignored rather than clearing an earlier Bold flag.
                        If textWeight = "bold" Then
                            Me.FontStyle = Me.FontStyle Or FontStyle.Bold
                        End If
                    Catch ex As Exception
                        WriteToLog("ERROR: Text 'font-weight' theme style incorrectly formatted.", True)
                    End Try

                ElseIf propItem.StartsWith("font-style") Then
                    Try
                        ' font-style:italics;
                        Dim textStyle As String = (propItem.Substring(12).Trim())
                        ' Only the exact word italics turns on Italic; the flag is OR-ed in, so it
                        ' keeps any Bold already set.
                        If textStyle = "italics" Then
                            Me.FontStyle = Me.FontStyle Or FontStyle.Italic
                        End If
                    Catch ex As Exception
                        WriteToLog("ERROR: Text 'font-style' theme style incorrectly formatted.", True)
                    End Try

                ElseIf propItem.StartsWith("text-decoration") Then
                    Try
                        ' text-decoration:underline;
                        Dim textDeco As String = (propItem.Substring(17).Trim())
                        If textDeco = "underline" Then
                            Me.FontStyle = Me.FontStyle Or FontStyle.Underline
                        End If
                    Catch ex As Exception
                        WriteToLog("ERROR: Text 'text-decoration' theme style incorrectly formatted.", True)
                    End Try

                ElseIf propItem.StartsWith("text-align") Then
                    'text-align:right;
                    Try
                        Dim textAlign As String = (propItem.Substring(12).Trim())
                        ' Unrecognized values, as well as a parse failure in the Catch below, fall
                        ' back to centered text.
                        If textAlign = "left" Or textAlign = "center" Or textAlign = "right" Then
                            Me.AlignHorizontal(textAlign)
                        Else
                            Me.AlignHorizontal("center")
                        End If

                    Catch ex As Exception
                        Me.AlignHorizontal("center")
                        WriteToLog("ERROR: Text 'text-align' theme style incorrectly formatted.", True)
                    End Try

                ElseIf propItem.StartsWith("vertical-align") Then
                    Try
                        Dim vertAlign As String = (propItem.Substring(16).Trim())
                        ' Unknown values and failures are normalized to middle, which ends up as
                        ' Center.
                        If vertAlign = "top" Or vertAlign = "middle" Or vertAlign = "bottom" Then
                            Me.AlignVertical(vertAlign)
                        Else
                            Me.AlignVertical("middle")
                        End If

                    Catch ex As Exception
                        Me.AlignVertical("middle")
                        WriteToLog("ERROR: Text 'vertical-align' theme style incorrectly formatted.", True)
                    End Try

                End If
            Next

            ' Enum.ToString joins set flags with commas, so Bold Or Italic becomes "Bold, Italic"
            ' and then "Bold Italic" once the comma is removed; with no flags it is Regular. This
            ' runs only when theme data was given, otherwise the default name stays.
            Me.FontStyleName = Me.FontStyle.ToString.Replace(",", "")

        End If

    End Sub

End Class
