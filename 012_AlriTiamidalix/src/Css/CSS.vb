' Defines two value-type records of CSS text: one holds the four sides of a box value in top,
' right, bottom, left order, and one holds a String field for each CSS property. Both are Friend,
' so only this assembly can see them. Every field starts as Nothing until code assigns it, and
' nothing here parses or checks a value.
Option Explicit On
Namespace Css
    ''' <summary>
    ''' 一个 CSS位置结构 可保存 上\下\左\右 后补全 初始结构 数据.
    ''' </summary>
    ''' <remarks></remarks>
    Friend Structure CSS位置结构
        ''' <summary>
        ''' 上
        ''' </summary>
        ''' <remarks></remarks>
        Public 上 As String
        ''' <summary>
        ''' 右
        ''' </summary>
        ''' <remarks></remarks>
        Public 右 As String
        ''' <summary>
        ''' 下
        ''' </summary>
        ''' <remarks></remarks>
        Public 下 As String
        ''' <summary>
        ''' 左
        ''' </summary>
        ''' <remarks></remarks>
        Public 左 As String
    End Structure
    ''' <summary>
    ''' Each field is named after a CSS property with its hyphens turned into underscores, so
    ''' background_color holds the text of background-color. A shorthand such as background and its
    ''' longhands are separate fields, and nothing here keeps them in step.
    ''' </summary>
    Friend Structure CSS全样式结构
        Public background As String
        Public background_attachment As String
        Public background_color As String
        Public background_image As String
        Public background_position As String
        Public background_repeat As String
        ''' <summary>
        ''' The border group has the shorthand, the four per-side shorthands and each side's color,
        ''' style and width, so one border can be written in several fields at once.
        ''' </summary>
        Public border As String
        Public border_bottom As String
        Public border_bottom_color As String
        Public border_bottom_style As String
        Public border_bottom_width As String
        Public border_color As String
        Public border_left As String
        Public border_left_color As String
        Public border_left_style As String
        Public border_left_width As String
        Public border_right As String
        Public border_right_color As String
        Public border_right_style As String
        Public border_right_width As String
        Public border_style As String
        Public border_top As String
        Public border_top_color As String
        Public border_top_style As String
        Public border_top_width As String
        Public border_width As String
        Public color As String
        Public direction As String
        Public letter_spacing As String
        Public text_align As String
        Public text_decoration As String
        Public text_indent As String
        Public text_transform As String
        Public unicode_bidi As String
        Public white_space As String
        Public word_spacing As String
        ''' <summary>
        ''' The brackets only escape the identifier; the field is still named font and holds the
        ''' text of the font shorthand.
        ''' </summary>
        Public [font] As String
        Public font_family As String
        Public font_size As String
        Public font_size_adjust As String
        Public font_stretch As String
        Public font_style As String
        Public font_variant As String
        Public font_weight As String
        ''' <summary>
        ''' The margin and padding groups each pair a shorthand with four side fields, the same four
        ''' sides that CSS位置结构 carries.
        ''' </summary>
        Public margin As String
        Public margin_bottom As String
        Public margin_left As String
        Public margin_right As String
        Public margin_top As String
        Public padding As String
        Public padding_bottom As String
        Public padding_left As String
        Public padding_right As String
        Public padding_top As String
        Public list_style As String
        Public list_style_image As String
        Public list_style_position As String
        Public list_style_type As String
        Public marker_offset As String
        Public content As String
        Public counter_increment As String
        Public counter_reset As String
        Public quotes As String
        Public outline As String
        Public outline_color As String
        Public outline_style As String
        Public outline_width As String
        ''' <summary>
        ''' The size fields are plain text, so a value such as "auto" or "50%" is stored exactly as
        ''' written.
        ''' </summary>
        Public height As String
        Public line_height As String
        Public max_height As String
        Public max_width As String
        Public min_height As String
        Public min_width As String
        Public width As String
        Public clear As String
        Public cursor As String
        Public display As String
        ''' <summary>
        ''' The brackets escape the name, so code reads and writes this field as float.
        ''' </summary>
        Public [float] As String
        Public visibility As String
        Public bottom As String
        Public clip As String
        Public left As String
        Public overflow As String
        Public position As String
        Public right As String
        Public top As String
        Public vertical_align As String
        Public z_index As String
        Public border_collapse As String
        Public border_spacing As String
        Public caption_side As String
        Public empty_cells As String
        Public table_layout As String
        ''' <summary>
        ''' A leading double underscore marks names taken from pseudo-classes and pseudo-elements,
        ''' as __first_child for :first-child; these are plain String fields like the rest.
        ''' </summary>
        Public __active As String
        Public __focus As String
        Public __hover As String
        Public __link As String
        Public __visited As String
        Public __first_child As String
        Public __lang As String
        Public __first_letter As String
        Public __first_line As String
        Public __before As String
        Public __after As String
    End Structure
End Namespace
