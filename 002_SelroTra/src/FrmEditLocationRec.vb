' A dialog for editing one row of the shared locations view, chosen by the location list's
' selected row index. The latitude and longitude text boxes hold signed decimal degrees and are
' the stored values. The degree, minute and second combo boxes and the compass radio buttons are a
' second, derived view of those values. Edits on either side are converted to the other, and the
' NoEvents flag and Focused checks stop the conversions from triggering each other. Confirm writes
' every field back to the row and saves the table; OK and Apply then push the edited place to the
' main form.
Imports Zmanim_Info_2016
Imports Zmanim_Info_2016.CSS

Public Class frmEditLocationRec


    ''' <summary>
    ''' Starts True so that the text box events raised while Load fills the form do not run
    ''' conversions; Load clears it at the end.
    ''' </summary>
    Dim NoEvents As Boolean = True

    Private Sub Cmb_Text_Changed(sender As Object, e As EventArgs) Handles CmbLongSec.TextChanged, CmbLongMin.TextChanged, CmbLongDeg.TextChanged, CmbLatSec.TextChanged, CmbLatMin.TextChanged, CmbLatDeg.TextChanged
        ' Only a combo box the user is working in triggers a conversion. When
        ' ReCalculate_Minutes_Seconds_or_Decimal sets combo text in code, the control is not
        ' focused, so it does not loop back here.
        If sender.Focused Then
            ReCalculate_Location()
            LocationTableChanged = True
            ' While the Apply button is shown, each edit is confirmed, saved and pushed to the
            ' main form at once.
            If btnApply.Visible Then ApplySub()
        End If
    End Sub

    Private Sub TxtLatitude_TextChanged(sender As Object, e As EventArgs) Handles TxtLatitude.TextChanged
        ' ReCalculate_Location sets this text box with NoEvents raised, so a value just computed
        ' from the combos is not converted back into them.
        If NoEvents Then Exit Sub
        ReCalculate_Minutes_Seconds_or_Decimal()
        If btnApply.Visible Then ApplySub()
    End Sub


    Private Sub TxtLongitude_TextChanged(sender As Object, e As EventArgs) Handles TxtLongitude.TextChanged
        If NoEvents Then Exit Sub
        ReCalculate_Minutes_Seconds_or_Decimal()

        If btnApply.Visible Then ApplySub()
    End Sub
    Private Sub SetLanguage()
        ' Hebrew and Yiddish share the same captions. Any other language gets the English ones.
        If InterfaceLanguage = cLanguage.Hebrew Or InterfaceLanguage = cLanguage.Yiddish Then
            btnOK.Text = "אשר"
            btnCancel.Text = "בטל"
            grpEditLocationName.Text = "עריכת שם המקום"
            grpHeight.Text = "גובה מעל האופק"
            grpTimeZone.Text = "אזור זמן"
            grpLocation.Text = "מעלת האורך והרוחב"
            LblDegLat.Text = "מעלות"
            LblDegLong.Text = "מעלות"
            lblHours.Text = "שעות"
            lblLatitude.Text = "רוחב"
            lblLongitude.Text = "אורך"
            lblMeter.Text = "מטרים"
            LblMinLat.Text = "דקות"
            LblRegion.Text = "איזור זמן"
            LblSecLat.Text = "שניות"
            LblSecLong.Text = "שניות"
            RbnDec.Text = "עשרוני"
            RbnEast.Text = "מזרח"
            RbnMinSec.Text = "דקות ושניות"
            RbnNorth.Text = "צפון"
            RbnSouth.Text = "דרום"
            RbnWest.Text = "מערב"
        Else
            btnOK.Text = "OK"
            btnCancel.Text = "Cancel"
            grpEditLocationName.Text = "Edit Location Name"
            grpHeight.Text = "distance above Horizon"
            grpTimeZone.Text = "Time Zone"
            grpLocation.Text = "Longidute && Latitude"
            LblDegLat.Text = "Degrees"
            LblDegLong.Text = "Degrees"
            lblHours.Text = "Hours"
            lblLatitude.Text = "Latitude"
            lblLongitude.Text = "Longitude"
            lblMeter.Text = "Meters"
            LblMinLat.Text = "Minutes"
            LblRegion.Text = "Region"
            LblSecLat.Text = "Seconds"
            LblSecLong.Text = "Seconds"
            RbnDec.Text = "Dec"
            RbnEast.Text = "East"
            RbnMinSec.Text = "Min && Sec"
            RbnNorth.Text = "North"
            RbnSouth.Text = "South"
            RbnWest.Text = "West"
        End If
    End Sub
    Private Sub RbnMinSec_CheckedChanged(sender As Object, e As EventArgs) Handles RbnMinSec.CheckedChanged
        ' Refills the minute and second item lists for the new mode before converting, so the
        ' combos offer values that fit the new scale.
        DecimalOrMinutes(Not (RbnMinSec.Checked))

        ' The decimal-degree text boxes are the source, so switching modes changes only how the
        ' coordinate is displayed, not its value.
        ReCalculate_Minutes_Seconds_or_Decimal()
    End Sub

    ''' <summary>
    ''' Splits each signed decimal coordinate from the text boxes into a sign (radio button) and
    ''' three combo fields. In decimal mode the "minutes" field holds hundredths of a degree and the
    ''' "seconds" field holds thousandths.
    ''' </summary>
    Private Sub ReCalculate_Minutes_Seconds_or_Decimal()
        Dim prLoaction As PlaceProperties

        prLoaction.nLongitude = Val(TxtLongitude.Text)
        prLoaction.nLatitude = Val(TxtLatitude.Text)
        ' Positive longitude is West and negative is East. Zero counts as West.
        RbnWest.Checked = prLoaction.nLongitude >= 0
        RbnEast.Checked = prLoaction.nLongitude < 0
        Dim dInteger As Double = Math.Abs(prLoaction.nLongitude)
        CmbLongDeg.Text = Int(dInteger)
        dInteger -= Int(dInteger)
        Select Case RbnMinSec.Checked
            Case False
                ' Decimal example: 34.785 gives degree 34, then 0.785*100 = 78.5, so minutes "78",
                ' then 0.5*10 = 5, so seconds 5.
                dInteger *= 100
                CmbLongMin.Text = Format(Int(dInteger), "00")
                dInteger -= Int(dInteger)
                dInteger *= 10
                ' CInt rounds instead of truncating, so the last digit can reach 10. Example:
                ' 12.3996 gives 39.96, then 9.6, which rounds to 10, then carries to minutes 40
                ' and seconds 0.
                CmbLongSec.Text = CInt(dInteger)
                ' Carries a rounded-up digit into the next field, and on to the degrees when the
                ' minutes reach 100.
                If CmbLongSec.Text = 10 Then
                    CmbLongSec.Text = 0
                    CmbLongMin.Text = Val(CmbLongMin.Text) + 1
                    If CmbLongMin.Text = 100 Then
                        CmbLongMin.Text = 0
                        CmbLongDeg.Text = Val(CmbLongDeg.Text) + 1
                    End If
                End If
            Case True
                ' Sexagesimal example: 31.7683 gives 0.7683*60 = 46.098, so minutes "46", then
                ' 0.098*60 = 5.88, which rounds to seconds "06".
                dInteger *= 60
                CmbLongMin.Text = Format(Int(dInteger), "00")
                dInteger -= Int(dInteger)
                dInteger *= 60
                CmbLongSec.Text = Format(CInt(dInteger), "00")
                ' Rounding can give 60 seconds. Example: 31.99999 gives 59.9994, so minutes 59,
                ' then 59.964 rounds to 60, so seconds 0 and minutes 60, which carries to minutes
                ' 0 and degree 32.
                If CmbLongSec.Text = 60 Then
                    CmbLongSec.Text = 0
                    CmbLongMin.Text = Val(CmbLongMin.Text) + 1
                    If CmbLongMin.Text = 60 Then
                        CmbLongMin.Text = 0
                        CmbLongDeg.Text = Val(CmbLongDeg.Text) + 1
                    End If
                End If
        End Select

        ' Positive latitude is North and negative is South. Zero counts as North.
        RbnNorth.Checked = prLoaction.nLatitude >= 0
        RbnSouth.Checked = prLoaction.nLatitude < 0
        dInteger = Math.Abs(prLoaction.nLatitude)
        CmbLatDeg.Text = Int(dInteger)
        dInteger -= Int(dInteger)
        Select Case RbnMinSec.Checked
            Case False
                dInteger *= 100
                CmbLatMin.Text = Format(Int(dInteger), "00")
                dInteger -= Int(dInteger)
                dInteger *= 10
                CmbLatSec.Text = Format(CInt(dInteger), "0")
                If CmbLatSec.Text = 10 Then
                    CmbLatSec.Text = 0
                    CmbLatMin.Text = Val(CmbLatMin.Text) + 1
                    If CmbLatMin.Text = 100 Then
                        CmbLatMin.Text = 0
                        CmbLatDeg.Text = Val(CmbLatDeg.Text) + 1
                    End If
                End If
            Case True
                dInteger *= 60
                CmbLatMin.Text = Format(Int(dInteger), "00")
                dInteger -= Int(dInteger)
                dInteger *= 60
                CmbLatSec.Text = Format(CInt(dInteger), "00")
                If CmbLatSec.Text = 60 Then
                    CmbLatSec.Text = 0
                    CmbLatMin.Text = Val(CmbLatMin.Text) + 1
                    If CmbLatMin.Text = 60 Then
                        CmbLatMin.Text = 0
                        CmbLatDeg.Text = Val(CmbLatDeg.Text) + 1
                    End If
                End If
        End Select
    End Sub
    Private Sub Refresh_Location_Interface()
        ' Brackets the conversion so that nothing it sets starts a conversion the other way.
        NoEvents = True
        ReCalculate_Minutes_Seconds_or_Decimal()
        NoEvents = False
    End Sub
    ''' <summary>
    ''' Inverse of ReCalculate_Minutes_Seconds_or_Decimal: rebuilds signed decimal degrees from the
    ''' combos and radio buttons and writes them to the text boxes.
    ''' </summary>
    Private Sub ReCalculate_Location()
        Dim Use_Minutes_Seconds As Boolean = True
        Dim prLoaction As PlaceProperties

        NoEvents = True

        Select Case RbnMinSec.Checked
            Case False
                ' Decimal mode reads the fields as hundredths and thousandths: 34, 78, 5 gives 34
                ' + 0.78 + 0.005 = 34.785.
                prLoaction.nLongitude = Val(CmbLongDeg.Text) + Val(CmbLongMin.Text) / 100 + Val(CmbLongSec.Text) / 1000
                prLoaction.nLatitude = Val(CmbLatDeg.Text) + Val(CmbLatMin.Text) / 100 + Val(CmbLatSec.Text) / 1000
            ' This case is matched when RbnMinSec.Checked is True.
            Case Use_Minutes_Seconds
                ' Example: 31, 46, 6 gives 31 + 46/60 + 6/3600, which is about 31.768333.
                prLoaction.nLongitude = Val(CmbLongDeg.Text) + Val(CmbLongMin.Text) / 60 + Val(CmbLongSec.Text) / 3600
                prLoaction.nLatitude = Val(CmbLatDeg.Text) + Val(CmbLatMin.Text) / 60 + Val(CmbLatSec.Text) / 3600
        End Select
        ' The combos hold magnitudes only. The sign comes from the radio buttons, with South and
        ' East negative.
        If RbnSouth.Checked Then prLoaction.nLatitude = -prLoaction.nLatitude
        If RbnEast.Checked Then prLoaction.nLongitude = -prLoaction.nLongitude

        TxtLongitude.Text = prLoaction.nLongitude
        TxtLatitude.Text = prLoaction.nLatitude
        NoEvents = False
    End Sub

    Private Sub RbnEast_CheckedChanged(sender As Object, e As EventArgs) Handles RbnNorth.CheckedChanged, RbnEast.CheckedChanged, RbnWest.CheckedChanged, RbnSouth.CheckedChanged


        West = RbnWest.Checked
        North = RbnNorth.Checked
        ' A radio group raises CheckedChanged for both the button being unchecked and the one
        ' being checked. Only the focused button recomputes, so a change made in code, or the
        ' second event of a pair, does not.
        If sender.Focused Then
            ReCalculate_Location()
            LocationTableChanged = True
        End If
    End Sub
    Dim West As Boolean
    Dim North As Boolean

    Private Sub frmEditLocationRec_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' Captures the row's values before any edit.
        TempTp = GetTP()
        Init_Location_Interface()
        SetLanguage()
        With dvLocations.Item(FrmLocationsList.SelRowIndex)
            TxtLongitude.Text = .Item("Longitude").ToString
            TxtLatitude.Text = .Item("Latitude").ToString
            txtHebrewName.Text = .Item("Hebrew").ToString
            txtEnglishName.Text = .Item("English").ToString
            txtTimeZone.Text = .Item("TimeZone").ToString
            ' Passing through Val turns a blank height into "0".
            TxtPlaceHeight.Text = Val(.Item("PlaceHeight").ToString).ToString
            ' A "*" in the Chabad column marks the flag. Any other value leaves it cleared.
            chkChabad.Checked = .Item("Chabad").ToString = "*"
            CmbRegion.Text = .Item("Region").ToString
            cmbCandleLight.Text = .Item("Candle_Light_Time").ToString
            lblID.Text = (.Item("ID").ToString)
            ' AndAlso skips CBool when the column is DBNull, so a missing value reads as
            ' unchecked.
            ChkConsiderHeightOnSunset.Checked = Not IsDBNull(.Item("Consider_Height_On_Sunset")) AndAlso CBool(.Item("Consider_Height_On_Sunset"))
        End With

        ' Runs after SetLanguage, so its degree, minute and second captions replace the ones
        ' SetLanguage set.
        DecimalOrMinutes(Not (RbnMinSec.Checked))
        ' Fills the combos from the coordinates just loaded while NoEvents is still raised.
        Refresh_Location_Interface()
        NoEvents = False
    End Sub


    Private Sub Init_Location_Interface()
        Dim blnDone As Boolean
        If blnDone Then Exit Sub
        blnDone = True

        Dim i As Short
        ' Degree lists cover the full magnitude range: 0 to 180 for longitude and 0 to 90 for
        ' latitude. The hemisphere comes from the radio buttons.
        For i = 0 To 180
            CmbLongDeg.Items.Add(i.ToString)
        Next
        For i = 0 To 90
            CmbLatDeg.Items.Add(i.ToString)
        Next

        For i = -12 To 12
        Next

        With CmbRegion.Items
            ' Cleared first so the fixed region list is not added twice.
            .Clear()
            .Add("Israel")
            .Add("US")
            .Add("Canada")
            .Add("Europe")
            .Add("Australasia")
            .Add("Cairo")
            .Add("Brazil")
            .Add("Mexico")
            .Add("Else")
        End With

    End Sub


    Private Sub DecimalOrMinutes(ByVal bDecimal As Boolean)

        ' All four minute and second lists are rebuilt on every call, so they match only the
        ' current mode.
        CmbLatMin.Items.Clear()
        CmbLatSec.Items.Clear()
        CmbLongMin.Items.Clear()
        CmbLongSec.Items.Clear()

        Dim i As Short
        If bDecimal Then
            LblDegLat.Text = "מעלות"
            LblDegLong.Text = "מעלות"
            LblMinLat.Text = "מאיות"
            LblMinLong.Text = "מאיות"
            LblSecLat.Text = "אלפיות"
            LblSecLong.Text = "אלפיות"

            ' Decimal mode offers 00 to 99 hundredths and 0 to 9 thousandths, the same ranges
            ' ReCalculate_Minutes_Seconds_or_Decimal carries at.
            For i = 0 To 99
                CmbLatMin.Items.Add(Format(i, "00"))
                CmbLongMin.Items.Add(Format(i, "00"))
            Next
            For i = 0 To 9
                CmbLatSec.Items.Add(i.ToString)
                CmbLongSec.Items.Add(i.ToString)
            Next

        Else
            ' Sexagesimal mode offers 00 to 59 for both minutes and seconds.
            For i = 0 To 59
                CmbLatMin.Items.Add(Format(i, "00"))
                CmbLatSec.Items.Add(Format(i, "00"))
                CmbLongMin.Items.Add(Format(i, "00"))
                CmbLongSec.Items.Add(Format(i, "00"))
            Next

            LblDegLat.Text = "Deg"
            LblDegLong.Text = "Deg"
            LblMinLat.Text = "Min"
            LblMinLong.Text = "Min"
            LblSecLat.Text = "Sec"
            LblSecLong.Text = "Sec"
        End If
    End Sub

    Private Sub Confirm()
        ' Writes every field back to the selected row of the view before the table is saved.
        With dvLocations.Item(FrmLocationsList.SelRowIndex)
            .Item("Longitude") = TxtLongitude.Text
            .Item("Latitude") = TxtLatitude.Text
            .Item("Hebrew") = txtHebrewName.Text
            .Item("English") = txtEnglishName.Text
            .Item("TimeZone") = txtTimeZone.Text
            .Item("PlaceHeight") = TxtPlaceHeight.Text

            If chkChabad.Checked Then
                .Item("Chabad") = "*"
            Else
                .Item("Chabad") = ""
            End If

            .Item("Region") = CmbRegion.Text
            ' Candle lighting time is stored as a number, so blank text becomes 0.
            .Item("Candle_Light_Time") = Val(cmbCandleLight.Text)
            .Item("ID") = lblID.Text
            .Item("Consider_Height_On_Sunset") = ChkConsiderHeightOnSunset.Checked
        End With

        Dim prLoaction As PlaceProperties
        prLoaction = Nothing
        ' The coordinates are taken straight from the text boxes, which already hold signed
        ' decimal degrees.
        prLoaction.nLongitude = TxtLongitude.Text
        prLoaction.nLatitude = TxtLatitude.Text
        prLoaction.HebName = txtHebrewName.Text
        prLoaction.EngName = txtEnglishName.Text
        prLoaction.nTimeZone = Val(txtTimeZone.Text)
        prLoaction.iHeight = Val(TxtPlaceHeight.Text)
        prLoaction.ConsiderHeightOnSunset = ChkConsiderHeightOnSunset.Checked
        prLoaction.sRegion = CmbRegion.Text
        prLoaction.Candle_Light_Time = Val(cmbCandleLight.Text)
        ' Commits the row edits before the place is marked in the list and the table is saved.
        DtLocations.AcceptChanges()
        FrmLocationsList.SignSelectPlace(prLoaction)
        LocationTableChanged = True
        frmMain.SaveLocationsDt()
    End Sub
    Private Function GetTP() As PlaceProperties
        ' Starts from an empty PlaceProperties, which is returned as is if the row is read without
        ' error but some fields are not set.
        GetTP = Nothing
        Try


            With dvLocations.Item(FrmLocationsList.SelRowIndex)
                GetTP.HebName = .Item("Hebrew")
                GetTP.EngName = .Item("English")
                GetTP.iHeight = Val(.Item("PlaceHeight"))
                ' Assigning the column straight to a Boolean throws on DBNull. That case falls to
                ' the Catch below, unlike in Load.
                GetTP.ConsiderHeightOnSunset = .Item("Consider_Height_On_Sunset")
                GetTP.Candle_Light_Time = Val(.Item("Candle_Light_Time").ToString)
                GetTP.nLatitude = Val(.Item("Latitude"))
                GetTP.nLongitude = Val(.Item("Longitude"))
                GetTP.nTimeZone = Val(.Item("TimeZone"))
                GetTP.sRegion = .Item("Region")
            End With
        Catch ex As Exception

            ' Any failure while reading or converting the row returns the main form's file
            ' location instead of a partial record.
            GetTP = frmMain.conFileLocation
        End Try

    End Function
    Private Sub btnOK_Click(sender As Object, e As EventArgs) Handles btnOK.Click
        Confirm()
        LocationTableChanged = True
        FrmLocationsList.UpdateTitle()
        ' Re-reads the row after Confirm, so the main location gets the values just saved.
        frmMain.conMainLocation = GetTP()
        frmMain.ucTables1.aaRefresh()
        Me.Close()
    End Sub
    Private Sub btnCancel_Click(sender As Object, e As EventArgs) Handles btnCancel.Click
        Me.Close()
    End Sub

    Private Sub btnApply_Click(sender As Object, e As EventArgs) Handles btnApply.Click
        ApplySub()
    End Sub

    Private Sub ApplySub()

        Confirm()

        ' Takes the place that Confirm passed to SignSelectPlace and recomputes the main form's
        ' times from it.
        frmMain.conMainLocation = FrmLocationsList.prLoaction
        frmMain.RefreshZmanim()

    End Sub
End Class
