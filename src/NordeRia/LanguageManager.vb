' Looks up user-interface text by numeric code, choosing between two sources according to the
' shared Language field. When Language is "en", the text comes from a fixed table compiled into
' the method; for any other value it is read from a per-language file in the languages folder.
' Callers must set Language before the first lookup, because the field has no initial value and
' decides which source is used. Codes 150, 151 and 194 get special handling on the file path so
' that translated text can carry a line break, matching the Environment.NewLine those entries have
' in the English table.
Namespace NordeRia
Public Class LanguageManager
    ''' <summary>
    ''' Shared by the whole application; "en" selects the compiled English table, and any other
    ''' value is used as the base name of the language file.
    ''' </summary>
    Public Shared Language As String
    ''' <summary>
    ''' Built once, from the application's install directory, when the class is first used; it ends
    ''' with a backslash so the language code and ".lng" can be appended directly. Being a public
    ''' shared field, it can be pointed elsewhere before lookups.
    ''' </summary>
    Public Shared LangsFilePath As String = My.Application.Info.DirectoryPath & "\languages\"
    ''' <summary>
    ''' Returns the text for string_code in the current Language. On the English path an unknown
    ''' code returns a "String N not found." message rather than failing. On the file path the text
    ''' read for key "s" plus the code is returned as it is, except for codes 150, 151 and 194.
    ''' </summary>
    Public Shared Function GetLanguageString(ByVal string_code As Integer) As String
        ' Assigned only on the file branch; the English branch returns directly from each Case.
        Dim output As String
        ' An exact, case-sensitive comparison, so "EN" or "en-US" takes the file branch instead.
        If Language = "en" Then
            Select Case string_code
                ' Codes 99 and 100 are prompts about a missing or mismatched language file, so
                ' they are kept in the built-in table, which is readable even when no file is.
                Case 99
                    Return "Language file not found, you may need to reinstall it, would you like to check online for it? Otherwise, the default (English) language will be loaded instead."
                Case 100
                    Return "The language file is for a different version of 7GIF. Would you like to check online for an updated version?"
                Case 101
                    Return "Play"
                Case 102
                    Return "Stop"
                Case 103
                    Return "Animation options"
                Case 104
                    Return "Zoom out"
                Case 105
                    Return "Zoom in"
                Case 106
                    Return "Zoom 100%"
                Case 107
                    Return "Next frame"
                Case 108
                    Return "Previous frame"
                Case 109
                    Return "Rewind animation"
                Case 110
                    Return "Increase speed"
                Case 111
                    Return "Reduce speed"
                Case 112
                    Return "Fit to Window"
                Case 113
                    Return "Previous file"
                Case 114
                    Return "Next file"
                Case 115
                    Return "Pause"
                Case 116
                    Return "Open"
                Case 117
                    Return "Close"
                Case 118
                    Return "Show toolbar"
                Case 119
                    Return "Hide toolbar"
                ' Doubled quotes produce literal quote marks around the word open; this entry and
                ' 151 and 194 contain Environment.NewLine, which the file branch rebuilds from a
                ' "\n" marker.
                Case 120
                    Return "Exit"
                Case 121
                    Return "Tools"
                Case 122
                    Return "View in window mode"
                Case 123
                    Return "View in full screen mode"
                Case 124
                    Return "Window always on top"
                Case 125
                    Return "Disable always on top"
                Case 126
                    Return "Save frames"
                Case 127
                    Return "Save current frame"
                Case 128
                    Return "Save all frames"
                Case 129
                    Return "Print current frame"
                Case 130
                    Return "File properties..."
                Case 131
                    Return "Change background color"
                Case 132
                    Return "Check for updates online"
                Case 133
                    Return "Advanced settings"
                Case 134
                    Return "About 7GIF"
                Case 135
                    Return "General"
                Case 136
                    Return "Associate GIF files"
                Case 137
                    Return "Change language"
                Case 138
                    Return "Cancel"
                Case 139
                    Return "To suit your convenience, you can associate GIF files to 7GIF to be opened whenever you double-click on one of them in Windows Explorer"
                Case 140
                    Return "Select the language in which you want to see menus and warning messages in 7GIF, to apply the new setting click on the OK button"
                Case 141
                    Return "Slideshow"
                ' The line continuation joins the two sentences with Environment.NewLine into a
                ' single returned string.
                Case 142
                    Return "Translation by EvteVex"
                Case 143
                    Return "this language is supported by 7GIF. You can select it from the drop down list below"
                Case 144
                    Return "this language is not supported by 7GIF. You can select an alternative from the drop down list below"
                Case 145
                    Return "Your system's language is: "
                Case 146
                    Return "More languages..."
                Case 147
                    Return "Save 7GIF's window position when closing"
                Case 148
                    Return "Save 7GIF's window size when closing"
                Case 149
                    Return "Keep 7GIF's window inside the first screen boundaries when a new GIF file is open"
                Case 150
                    Return "No GIF has been loaded," & Environment.NewLine & "drag and drop an image onto 7GIF or click ""open"" to begin"
                Case 151
                    Return "Searching for updates:" & Environment.NewLine & "connecting to the server, please wait..."
                Case 152
                    Return "Loop animation infinitely"
                Case 153
                    Return "Extend Windows themed frame borders"
                Case 154
                    Return "Preload 7GIF at Windows startup to reduce launching time"
                Case 155
                    Return "Pause the animation when 7GIF loses focus"
                Case 156
                    Return "Always open GIF files with this zoom level:"
                Case 157
                    Return "Show this Jump List feature:"
                Case 158
                    Return "Enable taskbar thumbnail toolbar"
                Case 159
                    Return "Recent"
                Case 160
                    Return "Tasks"
                Case 161
                    Return "Recents and Tasks"
                Case 162
                    Return "GIF files are already associated with 7GIF"
                Case 163
                    Return "Reassociate GIF files with 7GIF"
                Case 164
                    Return "Unassociate and restore previous association"
                Case 165
                    Return "Unassociate GIF files from 7GIF"
                Case 166
                    Return "GIF files are already associated with a program"
                Case 167
                    Return "GIF files are not associated with any program"
                Case 168
                    Return "Associates GIF files with 7GIF"
                Case 169
                    Return "Jump List features are not available for your Operating System. You need Windows 7 or newer version to enable them"
                Case 170
                    Return "Jump List features are currently disabled. Associate 7GIF as default GIF file opener to enable them"
                Case 171
                    Return "Jump List features are currently enabled. You can change their settings in the ""General"" tab"
                Case 172
                    Return "GIF scaling (resampling) quality:"
                Case 173
                    Return "Show OSD (On Screen Display) like zoom, speed and frame number"
                Case 174
                    Return "When a new GIF file is opened, add every GIF file in its folder into the playlist"
                Case 175
                    Return "GIF files are no longer associated with 7GIF"
                Case 176
                    Return "GIF files are now associated with 7GIF"
                Case 177
                    Return "GIF image"
                Case 178
                    Return "This version of Windows is not compatible with 7GIF, unexpected errors may occur while using the program, are you sure you want to continue?"
                Case 179
                    Return "This version of Windows is unknown to 7GIF, compatibility errors may occur while using the program, are you sure you want to continue?"
                    'Export save file form
                Case 180
                    Return "Export in JPEG format"
                Case 181
                    Return "Move the trackbar to set the quality level"
                Case 182
                    Return "Version "
                Case 183
                    Return "Language: "
                Case 184
                    Return "Architecture: "
                Case 185
                    Return "Version information "
                Case 186
                    Return "Resources on the Web"
                Case 187
                    Return "EvteVex home page"
                Case 188
                    Return "7GIF home page"
                Case 189
                    Return "Donate"
                Case 190
                    Return "Show latest news"
                Case 191
                    Return "Keyboard shortcuts"
                Case 192
                    Return "Show Playlist"
                Case 193
                    Return "Hide playlist"

                Case 194
                    Return "A new update is available for the software, do you wish to download it now?" _
                    & Environment.NewLine & "You can install the update right after the download or you can choose to do so later"
                Case 195
                    Return "No new updates found, you are already using the latest version available"
                Case 196
                    Return "There was an error while searching for updates, please check your Internet connection is running properly and then retry"
                Case 197
                    Return "animated GIF file"
                Case 198
                    Return "GIF file"
                Case 199
                    Return "read only"
                Case 200
                    Return "hidden"
                Case 201
                    Return "encrypted"
                Case 202
                    Return "compressed"
                Case 203
                    Return "system"
                Case 204
                    Return "archive"
                Case 205
                    Return "indexed"
                Case 206
                    Return "none"
                Case 207
                    Return "Path: "
                Case 208
                    Return "File type: "
                Case 209
                    Return "File size: "
                Case 210
                    Return "Attributes: "
                Case 211
                    Return "File creation time: "
                Case 212
                    Return "Last write time: "
                Case 213
                    Return "Last access time: "
                Case 214
                    Return "Resolution: "
                Case 215
                    Return " pixels"
                Case 216
                    Return "Dots per inch: "
                Case 217
                    Return "Frame count: "
                ' Code 218 has no entry here, so asking for it returns the not-found text from
                ' Case Else.
                Case 219
                    ' Laid out as description|pattern pairs in the form used by file dialog
                    ' filters. The six pairs are JPEG, BMP, GIF, PNG, TIFF and WMF, so a dialog
                    ' filter index runs from 1 to 6 in that order.
                    Return "JPEG (*.jpg)|*.jpg|Bitmap at 24bit (*.bmp)|*.bmp|Gif at 256 colors (*.gif)|*.gif|PNG at 24bit (*.png)|*.png|Tiff at 24bit (*.tif)|*.tif|WMF at 24bit (*.wmf)|*.wmf"
                Case 220
                    Return "Toolbar hidden:"
                Case 221
                    Return "Press CTRL+H to show the toolbar"
                Case 222
                    Return "OK"
                    'New strings from v1.2 on
                Case 223
                    Return "Zoom"
                Case 224
                    Return "Delete File"
                Case 225
                    Return "Are you sure you want to delete "
                Case 226
                    Return "Social Networks"
                Case 227
                    Return "Facebook"
                Case 228
                    Return "Twitter"
                Case 229
                    Return "Google+"
                Case 230
                    Return "Advanced"
                Case 231
                    Return "Resize on opening of a new GIF file"
                Case 232
                    Return "Resize the window to fit the GIF at the selected zoom level"
                Case 233
                    Return "Resize the GIF to fit the window's size"
                Case 234
                    Return "Resize the GIF to the selected zoom level"
                Case 235
                    Return "YouTube"
                Case 236
                    Return "LinkedIn"
                Case 237
                    Return "Report a malfunction (bug)"
                Case 238
                    Return "Help us improve 7GIF"
                Case 239
                    Return "Automatically go in full screen mode when a Slideshow is started"
                Case 240
                    Return "During a Slideshow, repeat the GIF animation (times):"
                Case 241
                    Return "High (slow)"
                Case 242
                    Return "Medium (default)"
                Case 243
                    Return "Low (fast)"
                Case 244
                    Return "Add to playlist"
                Case 245
                    Return "Remove from playlist"
                Case 246
                    Return "Move up the playlist"
                Case 247
                    Return "Move down the playlist"
                Case 248
                    Return "Sort playlist"
                Case 249
                    Return "By name (alphanumeric)"
                Case 250
                    Return "By size (smaller to bigger)"
                Case 251
                    Return "By date (older to newer)"
                Case 252
                    Return "Randomly (shuffle)"
                Case 253
                    Return "Invert current order"
                ' The code is concatenated into the message, so for example 999 gives "String 999
                ' not found.", which makes an unmapped code visible in the UI.
                Case Else
                    Return "String " & string_code & " not found."
            End Select
        Else
            ' For example, Language "fr" gives LangsFilePath followed by "fr.lng".
            Dim Lang_File As String = LangsFilePath & Language & ".lng"
            ' The 511-character capacity reserved here is also passed as the buffer size below, so
            ' that bounds how much of an entry is read.
            Dim value As New System.Text.StringBuilder(511)
            ' Looks in section "strings" for a key such as "s101", passing an empty default, the
            ' buffer and its capacity, and the file path.
            main_form.GetPrivateProfileString("strings", "s" & string_code, "", value, value.Capacity, Lang_File)
            ' Only these three codes are post-processed, matching the English entries that contain
            ' a line break.
            If string_code = 150 Or string_code = 151 Or string_code = 194 Then
                Dim tempstr = value.ToString
                ' Searches for the two literal characters backslash and n as written in the file,
                ' not for a real newline; only the first occurrence is handled.
                Dim match = tempstr.IndexOf("\n")
                ' match > 0 ensures there is a character before the marker, since the removal
                ' starts one position earlier. match + 3 <= Length ensures there is a character
                ' after it, so all four removed characters exist. Otherwise the text is left
                ' untouched.
                If match > 0 AndAlso match + 3 <= tempstr.Length Then
                    ' Removes four characters, the one before the marker, the backslash, the n and
                    ' the one after, and puts a newline in their place. This assumes the marker is
                    ' written with a space on each side. For example, "ab \n cd" has match 3, so
                    ' Remove(2, 4) drops " \n " to give "abcd", and Insert at 2 gives "ab", a
                    ' newline, then "cd".
                    output = tempstr.Remove(match - 1, 4).Insert(match - 1, Environment.NewLine)
                Else
                    ' Used when no marker is found (IndexOf returns -1) or it sits too close to
                    ' either end of the text.
                    output = tempstr
                End If
            Else
                output = value.ToString
            End If
            ' The result may be empty if the buffer was left with nothing after the read, unlike
            ' the English branch, which always returns non-empty text.
            Return output
        End If
    End Function
End Class
End Namespace
