' Returns interface text for a numeric string code in the current language. When the shared
' Language field is exactly "en", the text comes from the built-in Select Case table. For any
' other value it is read from an INI-style file named after the language in the languages folder
' beside the executable, under section "strings" with keys such as "s101". Language has to be set
' before lookups, and callers pass fixed codes, for example 180 for the quality dialog's title.
' For a few multi-line codes, the first \n marker in the file text becomes a real line break.
Imports System.Text
Namespace DorbeLor
Public Class LanguageManager
    ' this class manages the language pack used by 7GIF

    Public Shared Language As String
    ''' <summary>
    ''' Folder that holds the language files. It is built from the executable's directory and ends
    ''' with a backslash, so a file name can be appended directly: with Language "it" the file read
    ''' is &lt;app dir&gt;\languages\it.lng.
    ''' </summary>
    Public Shared LangsFilePath As String = My.Application.Info.DirectoryPath + "\languages\"

    ''' <summary>
    ''' Looks up one piece of text by its code. A code means the same text in every language, so the
    ''' English cases and the file keys have to stay in step. An unknown code gives a placeholder in
    ''' English and whatever the read returns in the file branch.
    ''' </summary>
    Public Shared Function GetLanguageString(ByVal string_code As Integer) As String

        ' Only the exact value "en" uses the built-in table, and any other value, including
        ' Nothing, goes to the file branch. With Nothing the path becomes languages\.lng, because
        ' concatenating Nothing adds no text.
        If Language = "en" Then
            ' get the string in english language.

            Select Case string_code

                ' Codes 99 and 100 word questions about an absent or mismatched language file. The
                ' English table never reads a file, so these two still resolve while Language is
                ' "en".
                Case 99
                    Return "Language file not found, you may need to reinstall it, would you like to check online for it? Otherwise, the default (English) language will be loaded instead."

                Case 100
                    Return "The language file is for a different version of 7GIF. Would you like to check online for an updated version?"

                ' Codes 101 to 120 are short command labels for playback, zoom, file navigation
                ' and window control.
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
                    Return "File properties.."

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

                ' Codes 139 and 140 are full explanatory sentences rather than labels, and neither
                ' contains a line break.
                Case 139
                    Return "To suit your convenience, you can associate GIF files to 7GIF to be opened whenever you double-click on one of them in Windows Explorer"

                Case 140
                    Return "Select the language in which you want to see menus and warning messages in 7GIF, to apply the new setting click on the OK button"

                Case 141
                    Return "Slideshow"

                Case 142
                    Return "Translation by Galtaro-LAb"

                Case 143
                    Return "this language is supported by 7GIF. You can select it from the drop down list below"

                Case 144
                    Return "this language is not supported by 7GIF. You can select an alternative from the drop down list below"

                ' The caption ends with a colon and a space, so a language name can be appended
                ' directly.
                Case 145
                    Return "Your system's language is: "

                Case 146
                    Return "More..."

                Case 147
                    Return "Save the position of the window when closing"

                Case 148
                    Return "Save window size when closing"

                Case 149
                    Return "Keep 7GIF inside the screen boundaries when loading a GIF"

                ' Codes 150, 151 and 194 are built with Environment.NewLine here. In a language
                ' file each is stored on one line with a \n marker, which the file branch below
                ' turns into a line break, so both paths give multi-line text.
                Case 150
                    Return "No GIF has been loaded," + Environment.NewLine + "drag and drop an image onto 7GIF or click ""open"" to begin"

                Case 151
                    Return "Searching for updates:" + Environment.NewLine + "connecting to the server, please wait..."

                Case 152
                    Return "Loop animation infinitely"

                Case 153
                    Return "Extend Windows themed frame borders"

                Case 154
                    Return "Preload 7GIF at Windows start up"

                Case 155
                    Return "Pause the animation when 7GIF loses focus"

                Case 156
                    Return "Always open GIF files with this zoom level:"

                Case 157
                    Return "Use this Jump List feature:"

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
                    Return "Preloading 7GIF, at Windows start up, may reduce the loading time for its first run, however this operation may mildly increase the time needed for Windows to start up"

                Case 173
                    Return "Show OSD (On Screen Display) like zoom, speed and frame number"

                Case 174
                    Return "Reposition 7GIF's window within the edges of the primary screen once a GIF has been loaded. Uncheck this option to use 7GIF on a secondary monitor"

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

                Case 180
                    Return "Set JPEG quality"

                Case 181
                    Return "Move the trackbar to set the quality level for exporting the JPEG format image"

                ' Codes 182 to 184 end in a space so that a version number, a language or an
                ' architecture can be appended.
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
                    Return "Visit Galtaro-LAb's web site"

                Case 188
                    Return "Visit 7GIF's web site"

                Case 189
                    Return "Donate"

                Case 190
                    Return "Show latest news"

                Case 191
                    Return "Keyboard shortcuts"

                ' Codes with no case in this table, such as 192, 193 and 218, fall through to Case
                ' Else and show the placeholder text.
                Case 194
                    Return "A new update is available for the software, do you wish to download it now?" + Environment.NewLine + "You can install the update right after the download or you can choose to do so later"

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

                ' Codes 207 to 217 are field captions that end in ": ", and 215 starts with a
                ' space. They therefore read correctly when joined with values, e.g. "File size: "
                ' followed by a number.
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

                ' Code 219 is a file-dialog filter in which a description and a pattern alternate,
                ' separated by pipes, giving six format entries. A translation may change the
                ' descriptions, but it has to keep the pipe count and the patterns so the string
                ' still splits into pairs.
                Case 219
                    Return "JPEG (*.jpg)|*.jpg|Bitmap at 24bit (*.bmp)|*.bmp|Gif at 256 colors (*.gif)|*.gif|PNG at 24bit (*.png)|*.png|Tiff at 24bit (*.tif)|*.tif|WMF at 24bit (*.wmf)|*.wmf"

                Case 220
                    Return "Toolbar hidden:"

                Case 221
                    Return "Press CTRL+H to show the toolbar"

                Case 222
                    Return "OK"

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
                    Return "Resize on loading of a new GIF"

                ' Codes 231 to 234 are a heading followed by three alternative resize behaviours
                ' used when a new image is loaded.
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
                    Return "Help us to improve 7GIF: take our anonymous survey"

                Case 239
                    Return "Automatically go in full screen mode when a Slideshow is started"

                Case 240
                    Return "During a Slideshow, repeat the GIF (times):"

                ' Any code without a case, for example 999, returns "String 999 not found.". The &
                ' operator turns the integer into text, so every English lookup returns a string
                ' rather than Nothing.
                Case Else
                    Return "String " & string_code & " not found."

            End Select

        Else ' read the string from the language file.

            ' For Language "de" this gives <app dir>\languages\de.lng. file_path is already a
            ' String, so the later ToString call returns the same text.
            Dim file_path As String = LangsFilePath + Language + ".lng" ' the language file full path.

            ' The buffer is created with capacity 511, and that capacity is passed as the size,
            ' which bounds how much text one read can return.
            Dim returned_string As New StringBuilder(511) ' container for the returned string.

            ' s and position are used only by the line-break branch.
            Dim s As String
            Dim position As Int32

            ' Reads the key "s" plus the code from section "strings" of that file, so code 101
            ' reads s101. The empty default means an absent file, section or key yields an empty
            ' string.
            main_form.GetPrivateProfileString("strings", "s" & string_code.ToString(), _
                    "", returned_string, returned_string.Capacity, file_path.ToString()) ' read the string from the language file.

            ' Only these five codes go through the marker replacement, so a \n in any other entry
            ' reaches the caller as a literal backslash followed by n. Or evaluates every
            ' comparison, which only costs a few integer tests.
            If string_code = 150 Or string_code = 151 Or string_code = 192 Or _
                    string_code = 193 Or string_code = 194 Then ' replace the "\n" indicator with a line break.

                s = returned_string.ToString
                ' In Visual Basic "\n" is two characters, a backslash and an n, not an escape
                ' sequence, so this finds the textual marker written in the file.
                position = s.IndexOf("\n")
                ' Removes four characters starting one before the marker: the character before it,
                ' the backslash, the n and the character after it. For "a \n b", position is 2,
                ' and removing indices 1 to 4 leaves "ab". The marker must have at least one
                ' character on each side; without such a marker the text is returned as read, so
                ' a missing key gives "". Only the first marker is replaced.
                If position > 0 AndAlso position + 3 <= s.Length Then
                    s = s.Remove(position - 1, 4)
                    ' Continuing the example, inserting NewLine at index 1 of "ab" gives "a", then
                    ' CR LF, then "b". The one character on each side of the marker is consumed,
                    ' so any other character there would be lost.
                    s = s.Insert(position - 1, Environment.NewLine)
                End If
                Return s

            Else ' if the string fits in only one row, no replacement is needed.

                ' Codes outside the five come back exactly as read, e.g. a French file's s101
                ' value for code 101.
                Return returned_string.ToString

            End If

        End If

    End Function

End Class
End Namespace
