' Looks up a country name in a fixed table and, on a match, shows that country's flag from the
' embedded resources in the Main form's PicCountry picture box, then gives the box a tooltip with
' the same name. The single function reads only its argument but writes shared state on Main:
' PicCountry's Image and the ToolTip entry for PicCountry. It returns True when a flag was shown.
' It returns False when the name is not in the table or when any exception occurs, so callers can
' decide what to do with the picture box.
#Region "Imports"
Imports System.Data.OleDb
Imports System.Data.SqlClient
Imports Microsoft.Win32

Imports WatTmdb
Imports Microsoft.VisualBasic.FileIO
Imports HtmlAgilityPack
Imports Facebook
Imports System.Security.Cryptography
Imports System.Drawing.Imaging
#End Region

Partial Public Class Utils

#Region "Loading country image"
    ' ------------------------------------
    ' Display Country image if available
    ' ------------------------------------
    Public Function LoadCountry(ByVal Country As String) As Boolean
        ' The Try covers the whole lookup, so a Nothing argument, which makes ToUpper throw,
        ' becomes a False result instead of an error for the caller.
        Try
            With Main.PicCountry 'PictureBox to display country icon
                ' Matching is on the entire upper-cased string, so letter case does not matter but
                ' spelling and spacing do. For example, "united states" finds the USA flag, while
                ' "United States " with a trailing space, or "U.S.A.", falls through to Case Else.
                ' ToUpper uses the current culture's casing rules.
                Select Case Country.ToUpper
                    ' A Case line may list several names, and every name on it selects the same
                    ' image. This is how alternative spellings and former or neighbouring states
                    ' are folded onto one flag.
                    Case "USA", "UNITED STATES"
                        .Image = My.Resources.USA
                    ' Any of these five names, including "BRITTEN" and "ENGLISH" as spelled here,
                    ' shows the UK image.
                    Case "UK", "ENGLAND", "BRITTEN", "ENGLISH", "UNITED KINGDOM"
                        .Image = My.Resources.UK
                    Case "SPAIN"
                        .Image = My.Resources.SPAIN
                    Case "ISRAEL"
                        .Image = My.Resources.ISRAEL
                    Case "FRANCE"
                        .Image = My.Resources.FRANCE
                    ' Both historic German names map onto the same GERMANY image as the current
                    ' name.
                    Case "GERMANY", "WEST GERMANY", "EAST GERMANY"
                        .Image = My.Resources.GERMANY
                    Case "CANADA"
                        .Image = My.Resources.CANADA
                    ' LUXEMBOURG shares the NETHERLANDS image, since this table gives it no image
                    ' of its own.
                    Case "LUXEMBOURG", "NETHERLANDS"
                        .Image = My.Resources.NETHERLANDS
                    ' AUSTRALIA likewise shows the NEW_ZEALAND image.
                    Case "NEW ZEALAND", "AUSTRALIA"
                        .Image = My.Resources.NEW_ZEALAND
                    Case "ARUBA"
                        .Image = My.Resources.ARUBA
                    Case "MEXICO"
                        .Image = My.Resources.MEXICO
                    Case "INDIA"
                        .Image = My.Resources.INDIA
                    Case "IRELAND"
                        .Image = My.Resources.IRELAND
                    Case "JAPAN"
                        .Image = My.Resources.JAPAN
                    Case "THAILAND"
                        .Image = My.Resources.THAILAND
                    Case "ARGENTINA"
                        .Image = My.Resources.ARGENTINA
                    Case "DENMARK"
                        .Image = My.Resources.DENMARK
                    Case "SWEDEN"
                        .Image = My.Resources.SWEDEN
                    Case "CHINA"
                        .Image = My.Resources.CHINA
                    Case "ALGERIA"
                        .Image = My.Resources.ALGERIA
                    Case "MOROCCO"
                        .Image = My.Resources.MOROCCO
                    Case "RUSSIA"
                        .Image = My.Resources.RUSSIA
                    Case "ITALY"
                        .Image = My.Resources.ITALY
                    Case "SOUTH KOREA"
                        .Image = My.Resources.SOUTH_KOREA
                    Case "BELGIUM"
                        .Image = My.Resources.BELGIUM
                    Case "POLAND"
                        .Image = My.Resources.POLAND
                    Case "INDONESIA"
                        .Image = My.Resources.INDONESIA
                    ' Resource property names do not always mirror the case text. "HONG KONG"
                    ' reads HONGKONG and "SRI LANKA" reads SRILANKA, while other multi-word names
                    ' use an underscore, so check the exact resource name when adding a case.
                    Case "HONG KONG"
                        .Image = My.Resources.HONGKONG
                    Case "FINLAND"
                        .Image = My.Resources.FINLAND
                    Case "AUSTRIA"
                        .Image = My.Resources.AUSTRIA
                    Case "ICELAND"
                        .Image = My.Resources.ICELAND
                    Case "SOUTH AFRICA"
                        .Image = My.Resources.SOUTH_AFRICA
                    Case "GREECE"
                        .Image = My.Resources.GREECE
                    Case "PERU"
                        .Image = My.Resources.PERU
                    Case "CHILE"
                        .Image = My.Resources.CHILE
                    Case "SERBIA"
                        .Image = My.Resources.SERBIA
                    Case "CROATIA"
                        .Image = My.Resources.CROATIA
                    Case "TAIWAN"
                        .Image = My.Resources.TAIWAN
                    Case "SINGAPORE"
                        .Image = My.Resources.SINGAPORE
                    Case "TURKEY"
                        .Image = My.Resources.TURKEY
                    ' The former state name is folded onto the CZECH_REPUBLIC image, whereas
                    ' "SOVIET UNION" and "YUGOSLAVIA" below keep images of their own.
                    Case "CZECH REPUBLIC", "CZECHOSLOVAKIA"
                        .Image = My.Resources.CZECH_REPUBLIC
                    Case "NORWAY"
                        .Image = My.Resources.NORWAY
                    Case "IRAN"
                        .Image = My.Resources.IRAN
                    Case "ROMANIA"
                        .Image = My.Resources.ROMANIA
                    Case "PORTUGAL"
                        .Image = My.Resources.PORTUGAL
                    Case "NIGERIA"
                        .Image = My.Resources.NIGERIA
                    Case "BULGARIA"
                        .Image = My.Resources.BULGARIA
                    Case "MALAYSIA"
                        .Image = My.Resources.MALAYSIA
                    Case "SWITZERLAND"
                        .Image = My.Resources.SWITZERLAND
                    Case "LITHUANIA"
                        .Image = My.Resources.LITHUANIA
                    Case "SOVIET UNION"
                        .Image = My.Resources.SOVIET_UNION
                    Case "KAZAKHSTAN"
                        .Image = My.Resources.KAZAKHSTAN
                    Case "LEBANON"
                        .Image = My.Resources.LEBANON
                    Case "COLOMBIA"
                        .Image = My.Resources.COLOMBIA
                    Case "GEORGIA"
                        .Image = My.Resources.GEORGIA
                    Case "PHILIPPINES"
                        .Image = My.Resources.PHILIPPINES
                    Case "IRAQ"
                        .Image = My.Resources.IRAQ
                    Case "HUNGARY"
                        .Image = My.Resources.HUNGARY
                    Case "SLOVENIA"
                        .Image = My.Resources.SLOVENIA
                    Case "BRAZIL"
                        .Image = My.Resources.BRAZIL
                    Case "BOSNIA AND HERZEGOVINA"
                        .Image = My.Resources.BOSNIA_AND_HERZEGOVINA
                    Case "ISLE OF MAN"
                        .Image = My.Resources.ISLE_OF_MAN
                    Case "PUERTO RICO"
                        .Image = My.Resources.PUERTO_RICO
                    Case "BAHAMAS"
                        .Image = My.Resources.BAHAMAS
                    Case "BANGLADESH"
                        .Image = My.Resources.BANGLADESH
                    Case "DOMINICAN REPUBLIC"
                        .Image = My.Resources.DOMINICAN_REPUBLIC
                    Case "YUGOSLAVIA"
                        .Image = My.Resources.YUGOSLAVIA
                    Case "UNITED ARAB EMIRATES"
                        .Image = My.Resources.UNITED_ARAB_EMIRATES
                    Case "PAKISTAN"
                        .Image = My.Resources.PAKISTAN
                    Case "SRI LANKA"
                        .Image = My.Resources.SRILANKA
                    Case "VIETNAM"
                        .Image = My.Resources.VIETNAM
                    Case "AFGHANISTAN"
                        .Image = My.Resources.AFGHANISTAN
                    Case "GREENLAND"
                        .Image = My.Resources.GREENLAND
                    Case "URUGUAY"
                        .Image = My.Resources.URUGUAY
                    Case "ESTONIA"
                        .Image = My.Resources.ESTONIA
                    Case "EGYPT"
                        .Image = My.Resources.EGYPT
                    ' An unknown name returns at once and skips the tooltip update, so the picture
                    ' box keeps whatever image and tooltip it already had.
                    Case Else
                        Return False
                End Select
            End With
            ' This line is reached only after a match. The tooltip gets the caller's original
            ' text, not the upper-cased copy, so "United Kingdom" shows as typed even though the
            ' UK image was chosen.
            Main.ToolTip.SetToolTip(Main.PicCountry, Country)
            Return True
        Catch ex As Exception
            ' Every exception inside the Try is reduced to False without any message, not only the
            ' Nothing-argument case, for example one raised while reaching Main or a resource
            ' accessor. To the caller, such a failure looks the same as an unmatched name.
            Return False
        End Try
    End Function
#End Region

End Class
