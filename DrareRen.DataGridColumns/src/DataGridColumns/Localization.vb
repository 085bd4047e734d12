Namespace DataGridColumns
Partial Public Class Localization
    ''' <summary>
    ''' Every member here is Shared, so each name holds a single value for the whole application
    ''' domain, not one per grid or per form. Filling the store for another language overwrites the
    ''' texts that every reader sees. Nothing in this class locks or copies the fields, so a fill
    ''' that runs while another thread reads is not guarded.
    ''' </summary>
    Public Shared Text1_001, Text1_002, Text1_003, Text1_004, Text1_005, Text1_006, Text1_007, Text1_008, Text1_009, Text1_010, Text1_011, Text1_012, Text1_013, Text1_014, Text1_015, Text1_016, Text1_017, Text1_018, Text1_019, Text1_020 As String
    ''' <summary>
    ''' All 20 names on this line share one As String clause, so the type covers every one of them.
    ''' If the line is split, each part must carry its own As String, or the names no longer get
    ''' their String type from here.
    ''' </summary>
    Public Shared Text1_021, Text1_022, Text1_023, Text1_024, Text1_025, Text1_026, Text1_027, Text1_028, Text1_029, Text1_030, Text1_031, Text1_032, Text1_033, Text1_034, Text1_035, Text1_036, Text1_037, Text1_038, Text1_039, Text1_040 As String
    ''' <summary>
    ''' Index n of any set sits on line (n - 1) \ 20 + 1 of that set. For Text1_041 that is 40 \ 20
    ''' + 1 = 3, the third line, which is this one.
    ''' </summary>
    Public Shared Text1_041, Text1_042, Text1_043, Text1_044, Text1_045, Text1_046, Text1_047, Text1_048, Text1_049, Text1_050, Text1_051, Text1_052, Text1_053, Text1_054, Text1_055, Text1_056, Text1_057, Text1_058, Text1_059, Text1_060 As String
    ''' <summary>
    ''' The zero padding keeps ordinal order the same as numeric order inside a set. Text1_070 sorts
    ''' before Text1_100, but an unpadded Text1_70 would sort after Text1_100, because the character
    ''' 7 is greater than 1.
    ''' </summary>
    Public Shared Text1_061, Text1_062, Text1_063, Text1_064, Text1_065, Text1_066, Text1_067, Text1_068, Text1_069, Text1_070, Text1_071, Text1_072, Text1_073, Text1_074, Text1_075, Text1_076, Text1_077, Text1_078, Text1_079, Text1_080 As String
    ''' <summary>
    ''' Text1_100 closes the fifth line. Since 100 = 5 × 20, every line ends on a multiple of 20 and
    ''' the next line starts one past it.
    ''' </summary>
    Public Shared Text1_081, Text1_082, Text1_083, Text1_084, Text1_085, Text1_086, Text1_087, Text1_088, Text1_089, Text1_090, Text1_091, Text1_092, Text1_093, Text1_094, Text1_095, Text1_096, Text1_097, Text1_098, Text1_099, Text1_100 As String
    ''' <summary>
    ''' Code that builds a name from a number must pad it to three digits. For example,
    ''' 7.ToString("000") gives 007, which matches Text1_007, and 101.ToString("000") gives 101.
    ''' </summary>
    Public Shared Text1_101, Text1_102, Text1_103, Text1_104, Text1_105, Text1_106, Text1_107, Text1_108, Text1_109, Text1_110, Text1_111, Text1_112, Text1_113, Text1_114, Text1_115, Text1_116, Text1_117, Text1_118, Text1_119, Text1_120 As String
    ''' <summary>
    ''' Visual Basic names are not case sensitive, so TEXT1_121 and Text1_121 are the same field. A
    ''' new name that differs from one here only in case would clash with it.
    ''' </summary>
    Public Shared Text1_121, Text1_122, Text1_123, Text1_124, Text1_125, Text1_126, Text1_127, Text1_128, Text1_129, Text1_130, Text1_131, Text1_132, Text1_133, Text1_134, Text1_135, Text1_136, Text1_137, Text1_138, Text1_139, Text1_140 As String
    ''' <summary>
    ''' Because the class is Partial, another part may declare members too. Any name added there
    ''' must not repeat one of these, or the class fails to compile.
    ''' </summary>
    Public Shared Text1_141, Text1_142, Text1_143, Text1_144, Text1_145, Text1_146, Text1_147, Text1_148, Text1_149, Text1_150, Text1_151, Text1_152, Text1_153, Text1_154, Text1_155, Text1_156, Text1_157, Text1_158, Text1_159, Text1_160 As String
    ''' <summary>
    ''' Reading a field that has not been filled gives Nothing. Concatenation with &amp; treats
    ''' Nothing as an empty string, but calling a member such as Length on it throws
    ''' NullReferenceException.
    ''' </summary>
    Public Shared Text1_161, Text1_162, Text1_163, Text1_164, Text1_165, Text1_166, Text1_167, Text1_168, Text1_169, Text1_170, Text1_171, Text1_172, Text1_173, Text1_174, Text1_175, Text1_176, Text1_177, Text1_178, Text1_179, Text1_180 As String
    ''' <summary>
    ''' String.IsNullOrEmpty returns True both for an unfilled field and for one set to an empty
    ''' string. A caller can therefore treat both as a missing text with one test.
    ''' </summary>
    Public Shared Text1_181, Text1_182, Text1_183, Text1_184, Text1_185, Text1_186, Text1_187, Text1_188, Text1_189, Text1_190, Text1_191, Text1_192, Text1_193, Text1_194, Text1_195, Text1_196, Text1_197, Text1_198, Text1_199, Text1_200 As String
    ''' <summary>
    ''' Strings are immutable, so a value already copied into a control keeps showing the old text
    ''' after this field is reassigned. The control changes only when it reads the field again.
    ''' </summary>
    Public Shared Text1_201, Text1_202, Text1_203, Text1_204, Text1_205, Text1_206, Text1_207, Text1_208, Text1_209, Text1_210, Text1_211, Text1_212, Text1_213, Text1_214, Text1_215, Text1_216, Text1_217, Text1_218, Text1_219, Text1_220 As String
    ''' <summary>
    ''' These are fields, not properties, so a write raises no event. Nothing here tells readers
    ''' that Text1_221 to Text1_240, or any other name, has a new value.
    ''' </summary>
    Public Shared Text1_221, Text1_222, Text1_223, Text1_224, Text1_225, Text1_226, Text1_227, Text1_228, Text1_229, Text1_230, Text1_231, Text1_232, Text1_233, Text1_234, Text1_235, Text1_236, Text1_237, Text1_238, Text1_239, Text1_240 As String
    ''' <summary>
    ''' Callers bind to Public fields by name. Renaming Text1_241 or any other member here breaks
    ''' every caller that still uses the old name until that caller is changed and rebuilt.
    ''' </summary>
    Public Shared Text1_241, Text1_242, Text1_243, Text1_244, Text1_245, Text1_246, Text1_247, Text1_248, Text1_249, Text1_250, Text1_251, Text1_252, Text1_253, Text1_254, Text1_255, Text1_256, Text1_257, Text1_258, Text1_259, Text1_260 As String
    ''' <summary>
    ''' As a worked check of the line rule, Text1_275 gives (275 - 1) \ 20 + 1 = 13 + 1 = 14, the
    ''' fourteenth line of Text1, which is this line.
    ''' </summary>
    Public Shared Text1_261, Text1_262, Text1_263, Text1_264, Text1_265, Text1_266, Text1_267, Text1_268, Text1_269, Text1_270, Text1_271, Text1_272, Text1_273, Text1_274, Text1_275, Text1_276, Text1_277, Text1_278, Text1_279, Text1_280 As String
    ''' <summary>
    ''' Text1_300 marks 15 of the 25 lines and 300 of the 500 names, so ten lines of Text1 remain
    ''' after this one.
    ''' </summary>
    Public Shared Text1_281, Text1_282, Text1_283, Text1_284, Text1_285, Text1_286, Text1_287, Text1_288, Text1_289, Text1_290, Text1_291, Text1_292, Text1_293, Text1_294, Text1_295, Text1_296, Text1_297, Text1_298, Text1_299, Text1_300 As String
    ''' <summary>
    ''' A reflection lookup by name must use the exact padded text. Text1_301 is found, but Text1_31
    ''' or Text1_3010 names no field in this class.
    ''' </summary>
    Public Shared Text1_301, Text1_302, Text1_303, Text1_304, Text1_305, Text1_306, Text1_307, Text1_308, Text1_309, Text1_310, Text1_311, Text1_312, Text1_313, Text1_314, Text1_315, Text1_316, Text1_317, Text1_318, Text1_319, Text1_320 As String
    ''' <summary>
    ''' Type.GetField matches names case-sensitively unless BindingFlags.IgnoreCase is passed,
    ''' unlike Visual Basic source. Built names must therefore keep the capital T as well as the
    ''' padding.
    ''' </summary>
    Public Shared Text1_321, Text1_322, Text1_323, Text1_324, Text1_325, Text1_326, Text1_327, Text1_328, Text1_329, Text1_330, Text1_331, Text1_332, Text1_333, Text1_334, Text1_335, Text1_336, Text1_337, Text1_338, Text1_339, Text1_340 As String
    ''' <summary>
    ''' Reflection does not promise that fields come back in declaration order, so code that lists
    ''' these names should sort them. The padding makes an ordinal sort put Text1_341 right after
    ''' Text1_340.
    ''' </summary>
    Public Shared Text1_341, Text1_342, Text1_343, Text1_344, Text1_345, Text1_346, Text1_347, Text1_348, Text1_349, Text1_350, Text1_351, Text1_352, Text1_353, Text1_354, Text1_355, Text1_356, Text1_357, Text1_358, Text1_359, Text1_360 As String
    ''' <summary>
    ''' Each field is a single reference slot. An unfilled name costs only that slot, so leaving
    ''' part of a set empty takes little memory.
    ''' </summary>
    Public Shared Text1_361, Text1_362, Text1_363, Text1_364, Text1_365, Text1_366, Text1_367, Text1_368, Text1_369, Text1_370, Text1_371, Text1_372, Text1_373, Text1_374, Text1_375, Text1_376, Text1_377, Text1_378, Text1_379, Text1_380 As String
    ''' <summary>
    ''' Text1_400 ends the twentieth line, since 20 × 20 = 400. Five more lines, 100 names, follow.
    ''' </summary>
    Public Shared Text1_381, Text1_382, Text1_383, Text1_384, Text1_385, Text1_386, Text1_387, Text1_388, Text1_389, Text1_390, Text1_391, Text1_392, Text1_393, Text1_394, Text1_395, Text1_396, Text1_397, Text1_398, Text1_399, Text1_400 As String
    ''' <summary>
    ''' Assigning Nothing to one of these returns it to its unfilled state. The class offers no way
    ''' to tell that field apart from one that was never set.
    ''' </summary>
    Public Shared Text1_401, Text1_402, Text1_403, Text1_404, Text1_405, Text1_406, Text1_407, Text1_408, Text1_409, Text1_410, Text1_411, Text1_412, Text1_413, Text1_414, Text1_415, Text1_416, Text1_417, Text1_418, Text1_419, Text1_420 As String
    ''' <summary>
    ''' A fill that sets only some names leaves the rest holding whatever they held before.
    ''' Switching languages without setting every name can therefore mix texts from two languages.
    ''' </summary>
    Public Shared Text1_421, Text1_422, Text1_423, Text1_424, Text1_425, Text1_426, Text1_427, Text1_428, Text1_429, Text1_430, Text1_431, Text1_432, Text1_433, Text1_434, Text1_435, Text1_436, Text1_437, Text1_438, Text1_439, Text1_440 As String
    Public Shared Text1_441, Text1_442, Text1_443, Text1_444, Text1_445, Text1_446, Text1_447, Text1_448, Text1_449, Text1_450, Text1_451, Text1_452, Text1_453, Text1_454, Text1_455, Text1_456, Text1_457, Text1_458, Text1_459, Text1_460 As String
    ''' <summary>
    ''' This is the last numbered line of Text1. The next line, Text1_481 to Text1_500, completes
    ''' the set's 25 lines.
    ''' </summary>
    Public Shared Text1_461, Text1_462, Text1_463, Text1_464, Text1_465, Text1_466, Text1_467, Text1_468, Text1_469, Text1_470, Text1_471, Text1_472, Text1_473, Text1_474, Text1_475, Text1_476, Text1_477, Text1_478, Text1_479, Text1_480 As String
    ''' <summary>
    ''' This line ends Text1 at 500. Names added to this set go after Text1_500 and keep the
    ''' three-digit form, up to Text1_999.
    ''' </summary>
    Public Shared Text1_481, Text1_482, Text1_483, Text1_484, Text1_485, Text1_486, Text1_487, Text1_488, Text1_489, Text1_490, Text1_491, Text1_492, Text1_493, Text1_494, Text1_495, Text1_496, Text1_497, Text1_498, Text1_499, Text1_500 As String
    ''' <summary>
    ''' Text2 has the same layout as Text1: 500 names, 001 to 500, in 25 lines of 20. Nothing in
    ''' this class ties Text2_n to Text1_n. Any pairing between equal indexes in different sets
    ''' holds only if the code that fills and reads the fields keeps it.
    ''' </summary>
    Public Shared Text2_001, Text2_002, Text2_003, Text2_004, Text2_005, Text2_006, Text2_007, Text2_008, Text2_009, Text2_010, Text2_011, Text2_012, Text2_013, Text2_014, Text2_015, Text2_016, Text2_017, Text2_018, Text2_019, Text2_020 As String
    ''' <summary>
    ''' Text2 restarts its numbering at 001, so an index alone does not pick a field. Code must pair
    ''' the index with the set number, as in Text2_021 versus Text1_021.
    ''' </summary>
    Public Shared Text2_021, Text2_022, Text2_023, Text2_024, Text2_025, Text2_026, Text2_027, Text2_028, Text2_029, Text2_030, Text2_031, Text2_032, Text2_033, Text2_034, Text2_035, Text2_036, Text2_037, Text2_038, Text2_039, Text2_040 As String
    ''' <summary>
    ''' This line holds Text2_041 to Text2_060, the third line of the set, matching the third line
    ''' of Text1 index for index.
    ''' </summary>
    Public Shared Text2_041, Text2_042, Text2_043, Text2_044, Text2_045, Text2_046, Text2_047, Text2_048, Text2_049, Text2_050, Text2_051, Text2_052, Text2_053, Text2_054, Text2_055, Text2_056, Text2_057, Text2_058, Text2_059, Text2_060 As String
    Public Shared Text2_061, Text2_062, Text2_063, Text2_064, Text2_065, Text2_066, Text2_067, Text2_068, Text2_069, Text2_070, Text2_071, Text2_072, Text2_073, Text2_074, Text2_075, Text2_076, Text2_077, Text2_078, Text2_079, Text2_080 As String
    ''' <summary>
    ''' Text2_100 ends the fifth line, the same place Text1_100 holds in Text1, since both sets use
    ''' lines of 20.
    ''' </summary>
    Public Shared Text2_081, Text2_082, Text2_083, Text2_084, Text2_085, Text2_086, Text2_087, Text2_088, Text2_089, Text2_090, Text2_091, Text2_092, Text2_093, Text2_094, Text2_095, Text2_096, Text2_097, Text2_098, Text2_099, Text2_100 As String
    Public Shared Text2_101, Text2_102, Text2_103, Text2_104, Text2_105, Text2_106, Text2_107, Text2_108, Text2_109, Text2_110, Text2_111, Text2_112, Text2_113, Text2_114, Text2_115, Text2_116, Text2_117, Text2_118, Text2_119, Text2_120 As String
    ''' <summary>
    ''' Writing to Text2_121 to Text2_140 changes only these names. Values in the other sets at the
    ''' same indexes stay as they were.
    ''' </summary>
    Public Shared Text2_121, Text2_122, Text2_123, Text2_124, Text2_125, Text2_126, Text2_127, Text2_128, Text2_129, Text2_130, Text2_131, Text2_132, Text2_133, Text2_134, Text2_135, Text2_136, Text2_137, Text2_138, Text2_139, Text2_140 As String
    Public Shared Text2_141, Text2_142, Text2_143, Text2_144, Text2_145, Text2_146, Text2_147, Text2_148, Text2_149, Text2_150, Text2_151, Text2_152, Text2_153, Text2_154, Text2_155, Text2_156, Text2_157, Text2_158, Text2_159, Text2_160 As String
    ''' <summary>
    ''' Text2_170 is the last index that Text6 also has. From Text2_171 on, only the 500-name sets
    ''' have a matching index.
    ''' </summary>
    Public Shared Text2_161, Text2_162, Text2_163, Text2_164, Text2_165, Text2_166, Text2_167, Text2_168, Text2_169, Text2_170, Text2_171, Text2_172, Text2_173, Text2_174, Text2_175, Text2_176, Text2_177, Text2_178, Text2_179, Text2_180 As String
    Public Shared Text2_181, Text2_182, Text2_183, Text2_184, Text2_185, Text2_186, Text2_187, Text2_188, Text2_189, Text2_190, Text2_191, Text2_192, Text2_193, Text2_194, Text2_195, Text2_196, Text2_197, Text2_198, Text2_199, Text2_200 As String
    ''' <summary>
    ''' Text2_201 starts the eleventh line of Text2, since (201 - 1) \ 20 + 1 = 10 + 1 = 11.
    ''' </summary>
    Public Shared Text2_201, Text2_202, Text2_203, Text2_204, Text2_205, Text2_206, Text2_207, Text2_208, Text2_209, Text2_210, Text2_211, Text2_212, Text2_213, Text2_214, Text2_215, Text2_216, Text2_217, Text2_218, Text2_219, Text2_220 As String
    Public Shared Text2_221, Text2_222, Text2_223, Text2_224, Text2_225, Text2_226, Text2_227, Text2_228, Text2_229, Text2_230, Text2_231, Text2_232, Text2_233, Text2_234, Text2_235, Text2_236, Text2_237, Text2_238, Text2_239, Text2_240 As String
    Public Shared Text2_241, Text2_242, Text2_243, Text2_244, Text2_245, Text2_246, Text2_247, Text2_248, Text2_249, Text2_250, Text2_251, Text2_252, Text2_253, Text2_254, Text2_255, Text2_256, Text2_257, Text2_258, Text2_259, Text2_260 As String
    Public Shared Text2_261, Text2_262, Text2_263, Text2_264, Text2_265, Text2_266, Text2_267, Text2_268, Text2_269, Text2_270, Text2_271, Text2_272, Text2_273, Text2_274, Text2_275, Text2_276, Text2_277, Text2_278, Text2_279, Text2_280 As String
    ''' <summary>
    ''' If(Text2_281, fallback) returns the fallback only when the field is Nothing and keeps an
    ''' empty string as it is. That splits the two cases differently from String.IsNullOrEmpty.
    ''' </summary>
    Public Shared Text2_281, Text2_282, Text2_283, Text2_284, Text2_285, Text2_286, Text2_287, Text2_288, Text2_289, Text2_290, Text2_291, Text2_292, Text2_293, Text2_294, Text2_295, Text2_296, Text2_297, Text2_298, Text2_299, Text2_300 As String
    Public Shared Text2_301, Text2_302, Text2_303, Text2_304, Text2_305, Text2_306, Text2_307, Text2_308, Text2_309, Text2_310, Text2_311, Text2_312, Text2_313, Text2_314, Text2_315, Text2_316, Text2_317, Text2_318, Text2_319, Text2_320 As String
    ''' <summary>
    ''' Fields declared together on one line behave exactly like fields declared one per line. The
    ''' grouping of 20 is layout only, and moving a name to another line changes nothing for
    ''' callers.
    ''' </summary>
    Public Shared Text2_321, Text2_322, Text2_323, Text2_324, Text2_325, Text2_326, Text2_327, Text2_328, Text2_329, Text2_330, Text2_331, Text2_332, Text2_333, Text2_334, Text2_335, Text2_336, Text2_337, Text2_338, Text2_339, Text2_340 As String
    Public Shared Text2_341, Text2_342, Text2_343, Text2_344, Text2_345, Text2_346, Text2_347, Text2_348, Text2_349, Text2_350, Text2_351, Text2_352, Text2_353, Text2_354, Text2_355, Text2_356, Text2_357, Text2_358, Text2_359, Text2_360 As String
    ''' <summary>
    ''' Declaration order has no effect on Visual Basic name lookup. Keeping the indexes in order
    ''' matters only to readers and to any code that sorts the names.
    ''' </summary>
    Public Shared Text2_361, Text2_362, Text2_363, Text2_364, Text2_365, Text2_366, Text2_367, Text2_368, Text2_369, Text2_370, Text2_371, Text2_372, Text2_373, Text2_374, Text2_375, Text2_376, Text2_377, Text2_378, Text2_379, Text2_380 As String
    Public Shared Text2_381, Text2_382, Text2_383, Text2_384, Text2_385, Text2_386, Text2_387, Text2_388, Text2_389, Text2_390, Text2_391, Text2_392, Text2_393, Text2_394, Text2_395, Text2_396, Text2_397, Text2_398, Text2_399, Text2_400 As String
    Public Shared Text2_401, Text2_402, Text2_403, Text2_404, Text2_405, Text2_406, Text2_407, Text2_408, Text2_409, Text2_410, Text2_411, Text2_412, Text2_413, Text2_414, Text2_415, Text2_416, Text2_417, Text2_418, Text2_419, Text2_420 As String
    Public Shared Text2_421, Text2_422, Text2_423, Text2_424, Text2_425, Text2_426, Text2_427, Text2_428, Text2_429, Text2_430, Text2_431, Text2_432, Text2_433, Text2_434, Text2_435, Text2_436, Text2_437, Text2_438, Text2_439, Text2_440 As String
    ''' <summary>
    ''' Text2_441 to Text2_460 make up the 23rd line of Text2. Two more lines, 40 names, finish the
    ''' set.
    ''' </summary>
    Public Shared Text2_441, Text2_442, Text2_443, Text2_444, Text2_445, Text2_446, Text2_447, Text2_448, Text2_449, Text2_450, Text2_451, Text2_452, Text2_453, Text2_454, Text2_455, Text2_456, Text2_457, Text2_458, Text2_459, Text2_460 As String
    Public Shared Text2_461, Text2_462, Text2_463, Text2_464, Text2_465, Text2_466, Text2_467, Text2_468, Text2_469, Text2_470, Text2_471, Text2_472, Text2_473, Text2_474, Text2_475, Text2_476, Text2_477, Text2_478, Text2_479, Text2_480 As String
    ''' <summary>
    ''' Text2_500 is the last Text2 name and Text2_501 does not exist. A name built past 500 for any
    ''' of the first five sets finds no field.
    ''' </summary>
    Public Shared Text2_481, Text2_482, Text2_483, Text2_484, Text2_485, Text2_486, Text2_487, Text2_488, Text2_489, Text2_490, Text2_491, Text2_492, Text2_493, Text2_494, Text2_495, Text2_496, Text2_497, Text2_498, Text2_499, Text2_500 As String
    ''' <summary>
    ''' Text3 uses the same 001 to 500 layout as Text1 and Text2. Like every set, each of its fields
    ''' is Nothing until assigned.
    ''' </summary>
    Public Shared Text3_001, Text3_002, Text3_003, Text3_004, Text3_005, Text3_006, Text3_007, Text3_008, Text3_009, Text3_010, Text3_011, Text3_012, Text3_013, Text3_014, Text3_015, Text3_016, Text3_017, Text3_018, Text3_019, Text3_020 As String
    ''' <summary>
    ''' Text3 restarts at 001 like Text2 and follows the same line rule, so Text3_021 opens its
    ''' second line.
    ''' </summary>
    Public Shared Text3_021, Text3_022, Text3_023, Text3_024, Text3_025, Text3_026, Text3_027, Text3_028, Text3_029, Text3_030, Text3_031, Text3_032, Text3_033, Text3_034, Text3_035, Text3_036, Text3_037, Text3_038, Text3_039, Text3_040 As String
    Public Shared Text3_041, Text3_042, Text3_043, Text3_044, Text3_045, Text3_046, Text3_047, Text3_048, Text3_049, Text3_050, Text3_051, Text3_052, Text3_053, Text3_054, Text3_055, Text3_056, Text3_057, Text3_058, Text3_059, Text3_060 As String
    Public Shared Text3_061, Text3_062, Text3_063, Text3_064, Text3_065, Text3_066, Text3_067, Text3_068, Text3_069, Text3_070, Text3_071, Text3_072, Text3_073, Text3_074, Text3_075, Text3_076, Text3_077, Text3_078, Text3_079, Text3_080 As String
    Public Shared Text3_081, Text3_082, Text3_083, Text3_084, Text3_085, Text3_086, Text3_087, Text3_088, Text3_089, Text3_090, Text3_091, Text3_092, Text3_093, Text3_094, Text3_095, Text3_096, Text3_097, Text3_098, Text3_099, Text3_100 As String
    ''' <summary>
    ''' By the end of this line, 2 × 500 + 120 = 1120 text names have been declared across Text1,
    ''' Text2 and Text3 together.
    ''' </summary>
    Public Shared Text3_101, Text3_102, Text3_103, Text3_104, Text3_105, Text3_106, Text3_107, Text3_108, Text3_109, Text3_110, Text3_111, Text3_112, Text3_113, Text3_114, Text3_115, Text3_116, Text3_117, Text3_118, Text3_119, Text3_120 As String
    Public Shared Text3_121, Text3_122, Text3_123, Text3_124, Text3_125, Text3_126, Text3_127, Text3_128, Text3_129, Text3_130, Text3_131, Text3_132, Text3_133, Text3_134, Text3_135, Text3_136, Text3_137, Text3_138, Text3_139, Text3_140 As String
    ''' <summary>
    ''' Interpolation and String.Format render a Nothing field as an empty string. An unfilled name
    ''' therefore shows as a blank rather than raising an error.
    ''' </summary>
    Public Shared Text3_141, Text3_142, Text3_143, Text3_144, Text3_145, Text3_146, Text3_147, Text3_148, Text3_149, Text3_150, Text3_151, Text3_152, Text3_153, Text3_154, Text3_155, Text3_156, Text3_157, Text3_158, Text3_159, Text3_160 As String
    Public Shared Text3_161, Text3_162, Text3_163, Text3_164, Text3_165, Text3_166, Text3_167, Text3_168, Text3_169, Text3_170, Text3_171, Text3_172, Text3_173, Text3_174, Text3_175, Text3_176, Text3_177, Text3_178, Text3_179, Text3_180 As String
    ''' <summary>
    ''' Text3_200 ends the tenth line. After it, the set still has 300 names in 15 lines.
    ''' </summary>
    Public Shared Text3_181, Text3_182, Text3_183, Text3_184, Text3_185, Text3_186, Text3_187, Text3_188, Text3_189, Text3_190, Text3_191, Text3_192, Text3_193, Text3_194, Text3_195, Text3_196, Text3_197, Text3_198, Text3_199, Text3_200 As String
    Public Shared Text3_201, Text3_202, Text3_203, Text3_204, Text3_205, Text3_206, Text3_207, Text3_208, Text3_209, Text3_210, Text3_211, Text3_212, Text3_213, Text3_214, Text3_215, Text3_216, Text3_217, Text3_218, Text3_219, Text3_220 As String
    ''' <summary>
    ''' The Visual Basic = operator treats Nothing and an empty string as equal, so Text3_221 = ""
    ''' is True for an unfilled field. String.Equals(Nothing, "") is False.
    ''' </summary>
    Public Shared Text3_221, Text3_222, Text3_223, Text3_224, Text3_225, Text3_226, Text3_227, Text3_228, Text3_229, Text3_230, Text3_231, Text3_232, Text3_233, Text3_234, Text3_235, Text3_236, Text3_237, Text3_238, Text3_239, Text3_240 As String
    Public Shared Text3_241, Text3_242, Text3_243, Text3_244, Text3_245, Text3_246, Text3_247, Text3_248, Text3_249, Text3_250, Text3_251, Text3_252, Text3_253, Text3_254, Text3_255, Text3_256, Text3_257, Text3_258, Text3_259, Text3_260 As String
    Public Shared Text3_261, Text3_262, Text3_263, Text3_264, Text3_265, Text3_266, Text3_267, Text3_268, Text3_269, Text3_270, Text3_271, Text3_272, Text3_273, Text3_274, Text3_275, Text3_276, Text3_277, Text3_278, Text3_279, Text3_280 As String
    Public Shared Text3_281, Text3_282, Text3_283, Text3_284, Text3_285, Text3_286, Text3_287, Text3_288, Text3_289, Text3_290, Text3_291, Text3_292, Text3_293, Text3_294, Text3_295, Text3_296, Text3_297, Text3_298, Text3_299, Text3_300 As String
    ''' <summary>
    ''' To tell an unfilled field from one set to empty text, test Text3_301 Is Nothing. The =
    ''' operator cannot make that split.
    ''' </summary>
    Public Shared Text3_301, Text3_302, Text3_303, Text3_304, Text3_305, Text3_306, Text3_307, Text3_308, Text3_309, Text3_310, Text3_311, Text3_312, Text3_313, Text3_314, Text3_315, Text3_316, Text3_317, Text3_318, Text3_319, Text3_320 As String
    Public Shared Text3_321, Text3_322, Text3_323, Text3_324, Text3_325, Text3_326, Text3_327, Text3_328, Text3_329, Text3_330, Text3_331, Text3_332, Text3_333, Text3_334, Text3_335, Text3_336, Text3_337, Text3_338, Text3_339, Text3_340 As String
    Public Shared Text3_341, Text3_342, Text3_343, Text3_344, Text3_345, Text3_346, Text3_347, Text3_348, Text3_349, Text3_350, Text3_351, Text3_352, Text3_353, Text3_354, Text3_355, Text3_356, Text3_357, Text3_358, Text3_359, Text3_360 As String
    Public Shared Text3_361, Text3_362, Text3_363, Text3_364, Text3_365, Text3_366, Text3_367, Text3_368, Text3_369, Text3_370, Text3_371, Text3_372, Text3_373, Text3_374, Text3_375, Text3_376, Text3_377, Text3_378, Text3_379, Text3_380 As String
    Public Shared Text3_381, Text3_382, Text3_383, Text3_384, Text3_385, Text3_386, Text3_387, Text3_388, Text3_389, Text3_390, Text3_391, Text3_392, Text3_393, Text3_394, Text3_395, Text3_396, Text3_397, Text3_398, Text3_399, Text3_400 As String
    Public Shared Text3_401, Text3_402, Text3_403, Text3_404, Text3_405, Text3_406, Text3_407, Text3_408, Text3_409, Text3_410, Text3_411, Text3_412, Text3_413, Text3_414, Text3_415, Text3_416, Text3_417, Text3_418, Text3_419, Text3_420 As String
    Public Shared Text3_421, Text3_422, Text3_423, Text3_424, Text3_425, Text3_426, Text3_427, Text3_428, Text3_429, Text3_430, Text3_431, Text3_432, Text3_433, Text3_434, Text3_435, Text3_436, Text3_437, Text3_438, Text3_439, Text3_440 As String
    Public Shared Text3_441, Text3_442, Text3_443, Text3_444, Text3_445, Text3_446, Text3_447, Text3_448, Text3_449, Text3_450, Text3_451, Text3_452, Text3_453, Text3_454, Text3_455, Text3_456, Text3_457, Text3_458, Text3_459, Text3_460 As String
    Public Shared Text3_461, Text3_462, Text3_463, Text3_464, Text3_465, Text3_466, Text3_467, Text3_468, Text3_469, Text3_470, Text3_471, Text3_472, Text3_473, Text3_474, Text3_475, Text3_476, Text3_477, Text3_478, Text3_479, Text3_480 As String
    ''' <summary>
    ''' This is the last line of Text3. Text3_500 brings the total to 1500 names declared across the
    ''' first three sets.
    ''' </summary>
    Public Shared Text3_481, Text3_482, Text3_483, Text3_484, Text3_485, Text3_486, Text3_487, Text3_488, Text3_489, Text3_490, Text3_491, Text3_492, Text3_493, Text3_494, Text3_495, Text3_496, Text3_497, Text3_498, Text3_499, Text3_500 As String
    ''' <summary>
    ''' Text4 uses the same 001 to 500 layout as the sets before it.
    ''' </summary>
    Public Shared Text4_001, Text4_002, Text4_003, Text4_004, Text4_005, Text4_006, Text4_007, Text4_008, Text4_009, Text4_010, Text4_011, Text4_012, Text4_013, Text4_014, Text4_015, Text4_016, Text4_017, Text4_018, Text4_019, Text4_020 As String
    ''' <summary>
    ''' Text4 is declared the same way, with its numbering starting again at 001. The sets differ
    ''' only by the digit after Text.
    ''' </summary>
    Public Shared Text4_021, Text4_022, Text4_023, Text4_024, Text4_025, Text4_026, Text4_027, Text4_028, Text4_029, Text4_030, Text4_031, Text4_032, Text4_033, Text4_034, Text4_035, Text4_036, Text4_037, Text4_038, Text4_039, Text4_040 As String
    Public Shared Text4_041, Text4_042, Text4_043, Text4_044, Text4_045, Text4_046, Text4_047, Text4_048, Text4_049, Text4_050, Text4_051, Text4_052, Text4_053, Text4_054, Text4_055, Text4_056, Text4_057, Text4_058, Text4_059, Text4_060 As String
    Public Shared Text4_061, Text4_062, Text4_063, Text4_064, Text4_065, Text4_066, Text4_067, Text4_068, Text4_069, Text4_070, Text4_071, Text4_072, Text4_073, Text4_074, Text4_075, Text4_076, Text4_077, Text4_078, Text4_079, Text4_080 As String
    ''' <summary>
    ''' When reading through reflection, FieldInfo.GetValue takes Nothing as its target, because
    ''' these fields are Shared and belong to no instance.
    ''' </summary>
    Public Shared Text4_081, Text4_082, Text4_083, Text4_084, Text4_085, Text4_086, Text4_087, Text4_088, Text4_089, Text4_090, Text4_091, Text4_092, Text4_093, Text4_094, Text4_095, Text4_096, Text4_097, Text4_098, Text4_099, Text4_100 As String
    Public Shared Text4_101, Text4_102, Text4_103, Text4_104, Text4_105, Text4_106, Text4_107, Text4_108, Text4_109, Text4_110, Text4_111, Text4_112, Text4_113, Text4_114, Text4_115, Text4_116, Text4_117, Text4_118, Text4_119, Text4_120 As String
    Public Shared Text4_121, Text4_122, Text4_123, Text4_124, Text4_125, Text4_126, Text4_127, Text4_128, Text4_129, Text4_130, Text4_131, Text4_132, Text4_133, Text4_134, Text4_135, Text4_136, Text4_137, Text4_138, Text4_139, Text4_140 As String
    Public Shared Text4_141, Text4_142, Text4_143, Text4_144, Text4_145, Text4_146, Text4_147, Text4_148, Text4_149, Text4_150, Text4_151, Text4_152, Text4_153, Text4_154, Text4_155, Text4_156, Text4_157, Text4_158, Text4_159, Text4_160 As String
    ''' <summary>
    ''' Shared members are reached as Localization.Text4_161 without any instance. Creating an
    ''' instance of the class gives no separate copy of these names.
    ''' </summary>
    Public Shared Text4_161, Text4_162, Text4_163, Text4_164, Text4_165, Text4_166, Text4_167, Text4_168, Text4_169, Text4_170, Text4_171, Text4_172, Text4_173, Text4_174, Text4_175, Text4_176, Text4_177, Text4_178, Text4_179, Text4_180 As String
    Public Shared Text4_181, Text4_182, Text4_183, Text4_184, Text4_185, Text4_186, Text4_187, Text4_188, Text4_189, Text4_190, Text4_191, Text4_192, Text4_193, Text4_194, Text4_195, Text4_196, Text4_197, Text4_198, Text4_199, Text4_200 As String
    Public Shared Text4_201, Text4_202, Text4_203, Text4_204, Text4_205, Text4_206, Text4_207, Text4_208, Text4_209, Text4_210, Text4_211, Text4_212, Text4_213, Text4_214, Text4_215, Text4_216, Text4_217, Text4_218, Text4_219, Text4_220 As String
    Public Shared Text4_221, Text4_222, Text4_223, Text4_224, Text4_225, Text4_226, Text4_227, Text4_228, Text4_229, Text4_230, Text4_231, Text4_232, Text4_233, Text4_234, Text4_235, Text4_236, Text4_237, Text4_238, Text4_239, Text4_240 As String
    ''' <summary>
    ''' Because each field is Public and Shared, any assembly that references this one can read or
    ''' write Text4_241 to Text4_260 directly.
    ''' </summary>
    Public Shared Text4_241, Text4_242, Text4_243, Text4_244, Text4_245, Text4_246, Text4_247, Text4_248, Text4_249, Text4_250, Text4_251, Text4_252, Text4_253, Text4_254, Text4_255, Text4_256, Text4_257, Text4_258, Text4_259, Text4_260 As String
    Public Shared Text4_261, Text4_262, Text4_263, Text4_264, Text4_265, Text4_266, Text4_267, Text4_268, Text4_269, Text4_270, Text4_271, Text4_272, Text4_273, Text4_274, Text4_275, Text4_276, Text4_277, Text4_278, Text4_279, Text4_280 As String
    Public Shared Text4_281, Text4_282, Text4_283, Text4_284, Text4_285, Text4_286, Text4_287, Text4_288, Text4_289, Text4_290, Text4_291, Text4_292, Text4_293, Text4_294, Text4_295, Text4_296, Text4_297, Text4_298, Text4_299, Text4_300 As String
    Public Shared Text4_301, Text4_302, Text4_303, Text4_304, Text4_305, Text4_306, Text4_307, Text4_308, Text4_309, Text4_310, Text4_311, Text4_312, Text4_313, Text4_314, Text4_315, Text4_316, Text4_317, Text4_318, Text4_319, Text4_320 As String
    ''' <summary>
    ''' FieldInfo.SetValue also takes Nothing as its target for these fields. Since the field type
    ''' is String, the value must be a String or Nothing.
    ''' </summary>
    Public Shared Text4_321, Text4_322, Text4_323, Text4_324, Text4_325, Text4_326, Text4_327, Text4_328, Text4_329, Text4_330, Text4_331, Text4_332, Text4_333, Text4_334, Text4_335, Text4_336, Text4_337, Text4_338, Text4_339, Text4_340 As String
    Public Shared Text4_341, Text4_342, Text4_343, Text4_344, Text4_345, Text4_346, Text4_347, Text4_348, Text4_349, Text4_350, Text4_351, Text4_352, Text4_353, Text4_354, Text4_355, Text4_356, Text4_357, Text4_358, Text4_359, Text4_360 As String
    Public Shared Text4_361, Text4_362, Text4_363, Text4_364, Text4_365, Text4_366, Text4_367, Text4_368, Text4_369, Text4_370, Text4_371, Text4_372, Text4_373, Text4_374, Text4_375, Text4_376, Text4_377, Text4_378, Text4_379, Text4_380 As String
    Public Shared Text4_381, Text4_382, Text4_383, Text4_384, Text4_385, Text4_386, Text4_387, Text4_388, Text4_389, Text4_390, Text4_391, Text4_392, Text4_393, Text4_394, Text4_395, Text4_396, Text4_397, Text4_398, Text4_399, Text4_400 As String
    ''' <summary>
    ''' Each field from Text4_401 to Text4_420 is independent. No name refers to another, so a
    ''' missing Text4_410 is never filled from a neighbouring field.
    ''' </summary>
    Public Shared Text4_401, Text4_402, Text4_403, Text4_404, Text4_405, Text4_406, Text4_407, Text4_408, Text4_409, Text4_410, Text4_411, Text4_412, Text4_413, Text4_414, Text4_415, Text4_416, Text4_417, Text4_418, Text4_419, Text4_420 As String
    Public Shared Text4_421, Text4_422, Text4_423, Text4_424, Text4_425, Text4_426, Text4_427, Text4_428, Text4_429, Text4_430, Text4_431, Text4_432, Text4_433, Text4_434, Text4_435, Text4_436, Text4_437, Text4_438, Text4_439, Text4_440 As String
    Public Shared Text4_441, Text4_442, Text4_443, Text4_444, Text4_445, Text4_446, Text4_447, Text4_448, Text4_449, Text4_450, Text4_451, Text4_452, Text4_453, Text4_454, Text4_455, Text4_456, Text4_457, Text4_458, Text4_459, Text4_460 As String
    Public Shared Text4_461, Text4_462, Text4_463, Text4_464, Text4_465, Text4_466, Text4_467, Text4_468, Text4_469, Text4_470, Text4_471, Text4_472, Text4_473, Text4_474, Text4_475, Text4_476, Text4_477, Text4_478, Text4_479, Text4_480 As String
    ''' <summary>
    ''' Text4_500 ends the fourth set. By the end of this line, 4 × 500 = 2000 names have been
    ''' declared.
    ''' </summary>
    Public Shared Text4_481, Text4_482, Text4_483, Text4_484, Text4_485, Text4_486, Text4_487, Text4_488, Text4_489, Text4_490, Text4_491, Text4_492, Text4_493, Text4_494, Text4_495, Text4_496, Text4_497, Text4_498, Text4_499, Text4_500 As String
    ''' <summary>
    ''' Text5 is the last full set of 500, 001 to 500, in 25 lines of 20.
    ''' </summary>
    Public Shared Text5_001, Text5_002, Text5_003, Text5_004, Text5_005, Text5_006, Text5_007, Text5_008, Text5_009, Text5_010, Text5_011, Text5_012, Text5_013, Text5_014, Text5_015, Text5_016, Text5_017, Text5_018, Text5_019, Text5_020 As String
    ''' <summary>
    ''' Text5 repeats the layout one more time. Its 25 lines bring the full-size sets to 5 × 500 =
    ''' 2500 names.
    ''' </summary>
    Public Shared Text5_021, Text5_022, Text5_023, Text5_024, Text5_025, Text5_026, Text5_027, Text5_028, Text5_029, Text5_030, Text5_031, Text5_032, Text5_033, Text5_034, Text5_035, Text5_036, Text5_037, Text5_038, Text5_039, Text5_040 As String
    Public Shared Text5_041, Text5_042, Text5_043, Text5_044, Text5_045, Text5_046, Text5_047, Text5_048, Text5_049, Text5_050, Text5_051, Text5_052, Text5_053, Text5_054, Text5_055, Text5_056, Text5_057, Text5_058, Text5_059, Text5_060 As String
    Public Shared Text5_061, Text5_062, Text5_063, Text5_064, Text5_065, Text5_066, Text5_067, Text5_068, Text5_069, Text5_070, Text5_071, Text5_072, Text5_073, Text5_074, Text5_075, Text5_076, Text5_077, Text5_078, Text5_079, Text5_080 As String
    Public Shared Text5_081, Text5_082, Text5_083, Text5_084, Text5_085, Text5_086, Text5_087, Text5_088, Text5_089, Text5_090, Text5_091, Text5_092, Text5_093, Text5_094, Text5_095, Text5_096, Text5_097, Text5_098, Text5_099, Text5_100 As String
    Public Shared Text5_101, Text5_102, Text5_103, Text5_104, Text5_105, Text5_106, Text5_107, Text5_108, Text5_109, Text5_110, Text5_111, Text5_112, Text5_113, Text5_114, Text5_115, Text5_116, Text5_117, Text5_118, Text5_119, Text5_120 As String
    Public Shared Text5_121, Text5_122, Text5_123, Text5_124, Text5_125, Text5_126, Text5_127, Text5_128, Text5_129, Text5_130, Text5_131, Text5_132, Text5_133, Text5_134, Text5_135, Text5_136, Text5_137, Text5_138, Text5_139, Text5_140 As String
    Public Shared Text5_141, Text5_142, Text5_143, Text5_144, Text5_145, Text5_146, Text5_147, Text5_148, Text5_149, Text5_150, Text5_151, Text5_152, Text5_153, Text5_154, Text5_155, Text5_156, Text5_157, Text5_158, Text5_159, Text5_160 As String
    Public Shared Text5_161, Text5_162, Text5_163, Text5_164, Text5_165, Text5_166, Text5_167, Text5_168, Text5_169, Text5_170, Text5_171, Text5_172, Text5_173, Text5_174, Text5_175, Text5_176, Text5_177, Text5_178, Text5_179, Text5_180 As String
    Public Shared Text5_181, Text5_182, Text5_183, Text5_184, Text5_185, Text5_186, Text5_187, Text5_188, Text5_189, Text5_190, Text5_191, Text5_192, Text5_193, Text5_194, Text5_195, Text5_196, Text5_197, Text5_198, Text5_199, Text5_200 As String
    Public Shared Text5_201, Text5_202, Text5_203, Text5_204, Text5_205, Text5_206, Text5_207, Text5_208, Text5_209, Text5_210, Text5_211, Text5_212, Text5_213, Text5_214, Text5_215, Text5_216, Text5_217, Text5_218, Text5_219, Text5_220 As String
    Public Shared Text5_221, Text5_222, Text5_223, Text5_224, Text5_225, Text5_226, Text5_227, Text5_228, Text5_229, Text5_230, Text5_231, Text5_232, Text5_233, Text5_234, Text5_235, Text5_236, Text5_237, Text5_238, Text5_239, Text5_240 As String
    Public Shared Text5_241, Text5_242, Text5_243, Text5_244, Text5_245, Text5_246, Text5_247, Text5_248, Text5_249, Text5_250, Text5_251, Text5_252, Text5_253, Text5_254, Text5_255, Text5_256, Text5_257, Text5_258, Text5_259, Text5_260 As String
    Public Shared Text5_261, Text5_262, Text5_263, Text5_264, Text5_265, Text5_266, Text5_267, Text5_268, Text5_269, Text5_270, Text5_271, Text5_272, Text5_273, Text5_274, Text5_275, Text5_276, Text5_277, Text5_278, Text5_279, Text5_280 As String
    Public Shared Text5_281, Text5_282, Text5_283, Text5_284, Text5_285, Text5_286, Text5_287, Text5_288, Text5_289, Text5_290, Text5_291, Text5_292, Text5_293, Text5_294, Text5_295, Text5_296, Text5_297, Text5_298, Text5_299, Text5_300 As String
    Public Shared Text5_301, Text5_302, Text5_303, Text5_304, Text5_305, Text5_306, Text5_307, Text5_308, Text5_309, Text5_310, Text5_311, Text5_312, Text5_313, Text5_314, Text5_315, Text5_316, Text5_317, Text5_318, Text5_319, Text5_320 As String
    Public Shared Text5_321, Text5_322, Text5_323, Text5_324, Text5_325, Text5_326, Text5_327, Text5_328, Text5_329, Text5_330, Text5_331, Text5_332, Text5_333, Text5_334, Text5_335, Text5_336, Text5_337, Text5_338, Text5_339, Text5_340 As String
    ''' <summary>
    ''' Text5_341 to Text5_360 follow the same padded pattern. Any name built from indexes 341 to
    ''' 360 needs no extra zeros.
    ''' </summary>
    Public Shared Text5_341, Text5_342, Text5_343, Text5_344, Text5_345, Text5_346, Text5_347, Text5_348, Text5_349, Text5_350, Text5_351, Text5_352, Text5_353, Text5_354, Text5_355, Text5_356, Text5_357, Text5_358, Text5_359, Text5_360 As String
    Public Shared Text5_361, Text5_362, Text5_363, Text5_364, Text5_365, Text5_366, Text5_367, Text5_368, Text5_369, Text5_370, Text5_371, Text5_372, Text5_373, Text5_374, Text5_375, Text5_376, Text5_377, Text5_378, Text5_379, Text5_380 As String
    Public Shared Text5_381, Text5_382, Text5_383, Text5_384, Text5_385, Text5_386, Text5_387, Text5_388, Text5_389, Text5_390, Text5_391, Text5_392, Text5_393, Text5_394, Text5_395, Text5_396, Text5_397, Text5_398, Text5_399, Text5_400 As String
    Public Shared Text5_401, Text5_402, Text5_403, Text5_404, Text5_405, Text5_406, Text5_407, Text5_408, Text5_409, Text5_410, Text5_411, Text5_412, Text5_413, Text5_414, Text5_415, Text5_416, Text5_417, Text5_418, Text5_419, Text5_420 As String
    Public Shared Text5_421, Text5_422, Text5_423, Text5_424, Text5_425, Text5_426, Text5_427, Text5_428, Text5_429, Text5_430, Text5_431, Text5_432, Text5_433, Text5_434, Text5_435, Text5_436, Text5_437, Text5_438, Text5_439, Text5_440 As String
    Public Shared Text5_441, Text5_442, Text5_443, Text5_444, Text5_445, Text5_446, Text5_447, Text5_448, Text5_449, Text5_450, Text5_451, Text5_452, Text5_453, Text5_454, Text5_455, Text5_456, Text5_457, Text5_458, Text5_459, Text5_460 As String
    Public Shared Text5_461, Text5_462, Text5_463, Text5_464, Text5_465, Text5_466, Text5_467, Text5_468, Text5_469, Text5_470, Text5_471, Text5_472, Text5_473, Text5_474, Text5_475, Text5_476, Text5_477, Text5_478, Text5_479, Text5_480 As String
    ''' <summary>
    ''' Text5_500 is the last name with index 500. After this line, only Text6 and Database remain
    ''' in the class.
    ''' </summary>
    Public Shared Text5_481, Text5_482, Text5_483, Text5_484, Text5_485, Text5_486, Text5_487, Text5_488, Text5_489, Text5_490, Text5_491, Text5_492, Text5_493, Text5_494, Text5_495, Text5_496, Text5_497, Text5_498, Text5_499, Text5_500 As String
    ''' <summary>
    ''' Text6 is shorter than the others. It has eight lines of 20 names here, then one line of ten,
    ''' which gives 8 × 20 + 10 = 170. Code written against the 500-name layout of Text1 to Text5
    ''' must not use Text6_171 or later, because those names do not exist.
    ''' </summary>
    Public Shared Text6_001, Text6_002, Text6_003, Text6_004, Text6_005, Text6_006, Text6_007, Text6_008, Text6_009, Text6_010, Text6_011, Text6_012, Text6_013, Text6_014, Text6_015, Text6_016, Text6_017, Text6_018, Text6_019, Text6_020 As String
    ''' <summary>
    ''' Text6 follows the same line rule as the other sets, so Text6_021 opens its second line. The
    ''' set stops after its ninth line.
    ''' </summary>
    Public Shared Text6_021, Text6_022, Text6_023, Text6_024, Text6_025, Text6_026, Text6_027, Text6_028, Text6_029, Text6_030, Text6_031, Text6_032, Text6_033, Text6_034, Text6_035, Text6_036, Text6_037, Text6_038, Text6_039, Text6_040 As String
    Public Shared Text6_041, Text6_042, Text6_043, Text6_044, Text6_045, Text6_046, Text6_047, Text6_048, Text6_049, Text6_050, Text6_051, Text6_052, Text6_053, Text6_054, Text6_055, Text6_056, Text6_057, Text6_058, Text6_059, Text6_060 As String
    ''' <summary>
    ''' Text6_080 ends the fourth line. The 90 names that follow fill four lines of 20 and one line
    ''' of ten.
    ''' </summary>
    Public Shared Text6_061, Text6_062, Text6_063, Text6_064, Text6_065, Text6_066, Text6_067, Text6_068, Text6_069, Text6_070, Text6_071, Text6_072, Text6_073, Text6_074, Text6_075, Text6_076, Text6_077, Text6_078, Text6_079, Text6_080 As String
    Public Shared Text6_081, Text6_082, Text6_083, Text6_084, Text6_085, Text6_086, Text6_087, Text6_088, Text6_089, Text6_090, Text6_091, Text6_092, Text6_093, Text6_094, Text6_095, Text6_096, Text6_097, Text6_098, Text6_099, Text6_100 As String
    ''' <summary>
    ''' Text6_101 to Text6_120 lie inside the set, so any index up to 170 is valid for Text6 just as
    ''' it is in the 500-name sets.
    ''' </summary>
    Public Shared Text6_101, Text6_102, Text6_103, Text6_104, Text6_105, Text6_106, Text6_107, Text6_108, Text6_109, Text6_110, Text6_111, Text6_112, Text6_113, Text6_114, Text6_115, Text6_116, Text6_117, Text6_118, Text6_119, Text6_120 As String
    Public Shared Text6_121, Text6_122, Text6_123, Text6_124, Text6_125, Text6_126, Text6_127, Text6_128, Text6_129, Text6_130, Text6_131, Text6_132, Text6_133, Text6_134, Text6_135, Text6_136, Text6_137, Text6_138, Text6_139, Text6_140 As String
    ''' <summary>
    ''' With this line, the class holds 2500 + 160 = 2660 text names. The ten names on the next line
    ''' bring the total to 2670.
    ''' </summary>
    Public Shared Text6_141, Text6_142, Text6_143, Text6_144, Text6_145, Text6_146, Text6_147, Text6_148, Text6_149, Text6_150, Text6_151, Text6_152, Text6_153, Text6_154, Text6_155, Text6_156, Text6_157, Text6_158, Text6_159, Text6_160 As String
    ''' <summary>
    ''' These ten names, Text6_161 to Text6_170, end the last set. New names added here keep the
    ''' three-digit form so they stay in order with the rest.
    ''' </summary>
    Public Shared Text6_161, Text6_162, Text6_163, Text6_164, Text6_165, Text6_166, Text6_167, Text6_168, Text6_169, Text6_170 As String
    ''' <summary>
    ''' Database is Nothing until other code assigns it. As a Shared field it is one reference for
    ''' every user of the class, so replacing it affects all of them at once. It sits beside the
    ''' texts, but nothing in this class reads or sets it.
    ''' </summary>
    Public Shared Database As db
End Class
End Namespace
