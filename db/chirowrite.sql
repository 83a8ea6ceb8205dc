-- The program's database for the SQL Server stand-in (stubs/SqlClient): run as
-- sqlite3 <folder>/chirowrite.db < db/chirowrite.sql
-- Whole-number keys are int (read back as Int32), dates datetime (ISO text), text ignores case.

-- Start-up settings
create table system_settings (
  overall_health text COLLATE NOCASE, overall_pain text COLLATE NOCASE, show_notes_phrase text COLLATE NOCASE,
  enable_eclipse text COLLATE NOCASE, eclipse_dde_patient text COLLATE NOCASE,
  display_patient_summary text COLLATE NOCASE, picture_1_path text COLLATE NOCASE,
  picture_2_path text COLLATE NOCASE, picture_3_path text COLLATE NOCASE, picture_4_path text COLLATE NOCASE,
  picture_5_path text COLLATE NOCASE, use_unc_paths text COLLATE NOCASE, system_path text COLLATE NOCASE,
  complaint_copy_level text COLLATE NOCASE, soap_order text COLLATE NOCASE,
  check_for_updates text COLLATE NOCASE, enable_ezbis text COLLATE NOCASE, ezbis_auto_load text COLLATE NOCASE,
  version2_only text COLLATE NOCASE, copy_image_data text COLLATE NOCASE, external_exam_wf_id int,
  external_soap_wf_id int, rom_type_default text COLLATE NOCASE, start_sublux_on_soap text COLLATE NOCASE,
  backup_location text COLLATE NOCASE, enable_medisoft text COLLATE NOCASE,
  enable_linkrunner text COLLATE NOCASE, display_images_on_summary text COLLATE NOCASE,
  enable_canadian_settings text COLLATE NOCASE, medical_assist_into_closing text COLLATE NOCASE,
  program_usage_counter int, enable_listings_on_treatment text COLLATE NOCASE,
  auto_highlight_sublux_on_treatment text COLLATE NOCASE, enable_inphase text COLLATE NOCASE,
  current_patients_sort_default text COLLATE NOCASE, incomplete_notes_sort_default text COLLATE NOCASE,
  ask_if_notes_complete text COLLATE NOCASE, launch_checkin_assignments text COLLATE NOCASE,
  enable_pmp text COLLATE NOCASE, hide_ssn text COLLATE NOCASE, diagnosis_category_id int,
  charges_category_id int, erase_screen_allowed text COLLATE NOCASE, use_joint_dysfunction text COLLATE NOCASE,
  enable_generic text COLLATE NOCASE, enable_scenarios text COLLATE NOCASE,
  enable_patient_scanning text COLLATE NOCASE, scanning_open_to text COLLATE NOCASE,
  scanning_prefix text COLLATE NOCASE, scanning_suffix text COLLATE NOCASE,
  enable_prior_subluxation text COLLATE NOCASE, enable_eclipse_message_id text COLLATE NOCASE,
  ask_exam_type text COLLATE NOCASE, enable_dual_treatment_areas text COLLATE NOCASE,
  dual_areas_break_at_spine int, dual_areas_break_at_extrem int, dual_areas_break_at_other int,
  no_copy_subjective_comments text COLLATE NOCASE, no_copy_objective_comments text COLLATE NOCASE,
  no_copy_assessment_comments text COLLATE NOCASE, no_copy_plan_comments text COLLATE NOCASE,
  no_copy_treatment_comments text COLLATE NOCASE, no_copy_custom_screen1 text COLLATE NOCASE,
  no_copy_custom_screen2 text COLLATE NOCASE, no_copy_custom_screen3 text COLLATE NOCASE,
  no_copy_today_treatments text COLLATE NOCASE, default_treatment_image_lat text COLLATE NOCASE,
  treatment_lat_image_path text COLLATE NOCASE, nick_name_rule text COLLATE NOCASE,
  image_import_path text COLLATE NOCASE, display_sublux_on_summary text COLLATE NOCASE,
  display_notes_instead_of_image text COLLATE NOCASE, auto_check_out text COLLATE NOCASE,
  treatment_sort_order text COLLATE NOCASE, show_external_patient_no text COLLATE NOCASE,
  auto_load_external_images text COLLATE NOCASE, home_button_launch_current_patients text COLLATE NOCASE,
  enable_genius text COLLATE NOCASE, current_patients_name_display_rule text COLLATE NOCASE,
  current_patients_name_display_rule_inc text COLLATE NOCASE, eclipse_single_client text COLLATE NOCASE,
  no_copy_today_treatment_log text COLLATE NOCASE, enable_visit_surfing text COLLATE NOCASE,
  range_no_print_exam_dates text COLLATE NOCASE, enable_automatic_logoff text COLLATE NOCASE,
  automatic_logoff_seconds int, ask_soap_type text COLLATE NOCASE,
  subluxations_full_length text COLLATE NOCASE, subluxations_font_size text COLLATE NOCASE,
  hide_phone text COLLATE NOCASE, rom_cmb_default text COLLATE NOCASE, default_pen_color text COLLATE NOCASE,
  default_pen_width decimal, use_classic_single_patient text COLLATE NOCASE,
  hide_soap_opening_sentence text COLLATE NOCASE, subluxations_show_selected_first text COLLATE NOCASE,
  assigned_provider_treating_provider text COLLATE NOCASE, accident_collision_label text COLLATE NOCASE,
  logged_on_provider_treating_provider text COLLATE NOCASE, tab_interface_close_box_at_end text COLLATE NOCASE,
  substitute_import_path text COLLATE NOCASE, enable_ortho_config text COLLATE NOCASE,
  default_highlighter_color text COLLATE NOCASE, remember_last_search text COLLATE NOCASE,
  plan_sort_order text COLLATE NOCASE, sort_custom_complaints text COLLATE NOCASE,
  post_procedure_signing text COLLATE NOCASE, encryption_cleanup text COLLATE NOCASE,
  show_ndc_rxnorm_codes text COLLATE NOCASE, show_address_in_office text COLLATE NOCASE,
  enable_onset_in_diagnosis text COLLATE NOCASE, enable_spellchecking text COLLATE NOCASE,
  no_copy_plan_goals text COLLATE NOCASE, Override_Kiosk_Signing_Visit_Dt text COLLATE NOCASE,
  add_TodaysTreatments_OnTop text COLLATE NOCASE, not_copy_charges text COLLATE NOCASE,
  hide_missed_appointments text COLLATE NOCASE, tos_updated text COLLATE NOCASE, scan_path text COLLATE NOCASE
);
create table MU_setup (
  rcopia_portal_system_name text COLLATE NOCASE, rcopia_practice_user_name text COLLATE NOCASE,
  rcopia_user_external_id text COLLATE NOCASE, rcopia_user_id text COLLATE NOCASE,
  rcopia_patient_system_name text COLLATE NOCASE, rcopia_secret_key text COLLATE NOCASE,
  rcopia_ans1 text COLLATE NOCASE, rcopia_ans2 text COLLATE NOCASE, rcopia_practice_name text COLLATE NOCASE,
  rcopia_app text COLLATE NOCASE, lab_results_path text COLLATE NOCASE, images_path text COLLATE NOCASE,
  ccr_path text COLLATE NOCASE, mu_from_dt datetime, mu_to_dt datetime
);
create table kiosk_settings (
  language_id int, outcome_1 int, outcome_2 int, outcome_3 int, mva_outcome int, work_outcome int,
  default_outcome int, final_screen_seconds int, mva_outcome_default int, worker_outcome_default int,
  outcome_default int, signature_pad_available text COLLATE NOCASE, enable_language_select text COLLATE NOCASE,
  capture_medical_history text COLLATE NOCASE, capture_mva_details text COLLATE NOCASE,
  sign_in_only text COLLATE NOCASE, sign_in_only_with_outcome text COLLATE NOCASE,
  kiosk_form_signing text COLLATE NOCASE, capture_subjective text COLLATE NOCASE,
  capture_doing text COLLATE NOCASE, capture_frequency text COLLATE NOCASE,
  capture_severity text COLLATE NOCASE, capture_intensity text COLLATE NOCASE,
  hide_no_problems text COLLATE NOCASE, export_checkin_file text COLLATE NOCASE,
  force_complaint text COLLATE NOCASE, force_subjective text COLLATE NOCASE,
  language_selector_top_right text COLLATE NOCASE, fast_final_screen text COLLATE NOCASE,
  allow_new_complaints text COLLATE NOCASE, welcome_image_path text COLLATE NOCASE,
  final_image_path text COLLATE NOCASE, header_image_left_path text COLLATE NOCASE,
  header_image_right_path text COLLATE NOCASE, sign_in_instructions text COLLATE NOCASE,
  med_hist_instructions text COLLATE NOCASE, mva_instructions text COLLATE NOCASE,
  oswestry_instructions text COLLATE NOCASE, neck_disability_instructions text COLLATE NOCASE,
  rolland_instructions text COLLATE NOCASE, pain_disability_instructions text COLLATE NOCASE,
  dla_instructions text COLLATE NOCASE, welcome_message_new text COLLATE NOCASE,
  welcome_message_existing text COLLATE NOCASE, final_message text COLLATE NOCASE,
  signature_message text COLLATE NOCASE, welcome_message_kiosk text COLLATE NOCASE,
  outcome_1_every text COLLATE NOCASE, outcome_2_every text COLLATE NOCASE,
  outcome_3_every text COLLATE NOCASE, phone_pattern_1 text COLLATE NOCASE,
  phone_pattern_2 text COLLATE NOCASE, phone_pattern_3 text COLLATE NOCASE
);
create table report_settings (
  show_receipt_on_payment text COLLATE NOCASE
);
create table scheduler_settings (
  scheduler_id int, auto_create_appointments text COLLATE NOCASE, xc_enabled text COLLATE NOCASE,
  xc_enable_sig text COLLATE NOCASE
);
create table custom_dictionary (
  custom_id int, word text COLLATE NOCASE
);
create table waiting_room_settings (
  welcome_msg text COLLATE NOCASE, num_rows_displayed int, sound_on_update text COLLATE NOCASE,
  custom_sound_file_path text COLLATE NOCASE, dont_show_not_assigned text COLLATE NOCASE
);
create table preferences (
  employee_id int, color_scheme int
);
create table employees (
  employee_id int, user_name text COLLATE NOCASE, password text COLLATE NOCASE, first_name text COLLATE NOCASE,
  last_name text COLLATE NOCASE, is_admin text COLLATE NOCASE, provider_id int,
  allow_new_visit text COLLATE NOCASE
);
create table offices (
  office_id int, name text COLLATE NOCASE
);
create table announcements (
  announcement_id int, subject text COLLATE NOCASE, link text COLLATE NOCASE, dont_show text COLLATE NOCASE,
  create_dt datetime
);
-- Licence details shown by RequestDemoKey; the key is checked by the licence server only.
create table licence (
  provider_name text COLLATE NOCASE, first_name text COLLATE NOCASE, last_name text COLLATE NOCASE,
  address_1 text COLLATE NOCASE, address_2 text COLLATE NOCASE, city text COLLATE NOCASE,
  state text COLLATE NOCASE, zip text COLLATE NOCASE, phone text COLLATE NOCASE, email text COLLATE NOCASE,
  licence_type text COLLATE NOCASE, licence_key text COLLATE NOCASE
);
create table audit (
  audit_id int, screen_id int, patient_id int, case_id int, visit_id int, description text COLLATE NOCASE,
  old_value text COLLATE NOCASE, table_name text COLLATE NOCASE, action text COLLATE NOCASE,
  action_code text COLLATE NOCASE, employee_id int, create_dt datetime
);
-- Combo boxes (swComboBox.ZComboBoxId): a SELECT whose column 0 is shown and column 1 is the value;
-- a negative id is a fixed list in static_combo_values.
create table combo_boxes (
  combo_box_id int, sql_text text COLLATE NOCASE
);
create table static_combo_values (
  combo_box_id int, display text COLLATE NOCASE, value text COLLATE NOCASE, sequence_no int
);
create table case_types (
  case_type_id int, description text COLLATE NOCASE
);
-- start_color and end_color: System.Drawing colour names of the gradients.
create table color_schemes (
  color_scheme_id int, description text COLLATE NOCASE, start_color text COLLATE NOCASE,
  end_color text COLLATE NOCASE
);

-- Workflow navigation
create table workflows (
  wf_id int, name text COLLATE NOCASE, sequence int
);
create table wf_categories (
  wf_category_id int, wf_id int, name text COLLATE NOCASE, sequence_no int
);
create table wf_categories_items (
  wf_category_id int, wf_item_id int, sequence_no int
);
create table workflow_items (
  wf_item_id int, screen_id int, name text COLLATE NOCASE, language_id int
);
create table screens (
  screen_id int, assembly text COLLATE NOCASE, namespace text COLLATE NOCASE
);

-- Subjective image options
create table image_discipline (
  image_id int, description text COLLATE NOCASE, image_file_name text COLLATE NOCASE
);
create table image_areas (
  image_id int, image_areas_id int, description text COLLATE NOCASE, coordinates text COLLATE NOCASE,
  selected_color text COLLATE NOCASE, tooltip_text text COLLATE NOCASE, shape text COLLATE NOCASE
);
create table image_areas_options (
  image_id int, image_areas_id int, option_id int, description text COLLATE NOCASE,
  option_type text COLLATE NOCASE
);
create table image_areas_options_types (
  option_id int, sequence_no int, option_type_id int
);
create table image_option_types (
  option_type_id int, description text COLLATE NOCASE
);
create table image_option_translations (
  option_type_id int, description text COLLATE NOCASE, language_id int
);

-- Patients, check-in, scheduling
create table patient (
  patient_id int, first_name text COLLATE NOCASE, last_name text COLLATE NOCASE, nick_name text COLLATE NOCASE,
  middle_initial text COLLATE NOCASE, sex text COLLATE NOCASE, title text COLLATE NOCASE,
  date_of_birth datetime, phone_1 text COLLATE NOCASE, phone_2 text COLLATE NOCASE,
  mobile_phone_1 text COLLATE NOCASE, address_1 text COLLATE NOCASE, address_2 text COLLATE NOCASE,
  city text COLLATE NOCASE, state text COLLATE NOCASE, zip text COLLATE NOCASE,
  email_address text COLLATE NOCASE, pin text COLLATE NOCASE, scanned_id text COLLATE NOCASE,
  sms_provider_id int, language_id int, create_dt datetime, create_employee_id int, row_version int
);
create table cases (
  patient_id int, case_id int, provider_id int, office_id int, case_type_id int, status text COLLATE NOCASE,
  kiosk_case text COLLATE NOCASE, create_dt datetime, row_version int, outcome_1 int,
  outcome_1_every text COLLATE NOCASE, outcome_1_after datetime, force_outcome_1 text COLLATE NOCASE,
  outcome_2 int, outcome_2_every text COLLATE NOCASE, outcome_2_after datetime,
  force_outcome_2 text COLLATE NOCASE, outcome_3 int, outcome_3_every text COLLATE NOCASE,
  outcome_3_after datetime, force_outcome_3 text COLLATE NOCASE, start_visit_count_at int,
  sign_in_only text COLLATE NOCASE, form_group_id int, chief_complaint text COLLATE NOCASE,
  medical_history text COLLATE NOCASE, contraindications text COLLATE NOCASE, summary_image blob
);
-- checked_in_id is never supplied on insert; update_dt (the waiting room's order) follows room and status changes.
create table checked_in (
  checked_in_id INTEGER PRIMARY KEY, patient_id int, case_id int, room_id int, provider_id int,
  visit_type_id int, office_id int, status text COLLATE NOCASE, room_location text COLLATE NOCASE,
  visit_reason text COLLATE NOCASE, sound text COLLATE NOCASE, create_dt datetime, checked_out_dt datetime,
  create_employee_id int, update_dt datetime default (datetime('now','localtime'))
);
create trigger checked_in_update_dt after update of room_id, status on checked_in begin
  update checked_in set update_dt = datetime('now','localtime') where checked_in_id = new.checked_in_id;
end;
create table rooms (
  room_id int, room_code text COLLATE NOCASE, description text COLLATE NOCASE
);
create table providers (
  provider_id int, first_name text COLLATE NOCASE, last_name text COLLATE NOCASE
);
create table visit_type (
  visit_type_id int, description text COLLATE NOCASE
);

-- Clinical
create table visits (
  patient_id int, case_id int, visit_id int, visit_type_id int, visit_date datetime,
  note_completed text COLLATE NOCASE
);
create table phys_exam_daily_treatments_detail (
  daily_id int, patient_id int, case_id int, visit_id int, area text COLLATE NOCASE,
  area_location text COLLATE NOCASE, treatment_id int
);
create table phys_exam_daily_treatments (
  patient_id int, case_id int, visit_id int, tolerated text COLLATE NOCASE
);
create table phys_exam_diagnosis (
  patient_id int, case_id int, visit_id int, diagnostic_id int
);
create table treatments (
  treatment_id int, description text COLLATE NOCASE
);
create table diagnostic_codes (
  diagnostic_id int, code text COLLATE NOCASE, description text COLLATE NOCASE, status text COLLATE NOCASE,
  is_icd10 text COLLATE NOCASE, row_version int, create_dt datetime
);
create table medication_code (
  medication_code_id int, description text COLLATE NOCASE, code text COLLATE NOCASE
);
create table patient_complaints (
  patient_id int, case_id int, visit_id int, complaint_id int, image_areas_id int,
  location text COLLATE NOCASE, sequence_no int, pain_type text COLLATE NOCASE, body_side text COLLATE NOCASE
);

-- Kiosk
create table k_visits (
  patient_id int, case_id int, visit_id int, visit_date datetime, visit_type_id int, row_version int,
  create_dt datetime
);
create table k_patient_complaints (
  patient_id int, case_id int, visit_id int, complaint_id int, image_areas_id int, sequence_no int,
  location text COLLATE NOCASE, body_side text COLLATE NOCASE, pain_type text COLLATE NOCASE, row_version int,
  create_dt datetime
);
create table outcome_areas (
  outcome_no int, image_areas_id int
);
create table language_translations (
  control_id int, language_id int, english_str text COLLATE NOCASE, translation_str text COLLATE NOCASE
);
create table form_groups_details (
  form_group_id int, form_id int, file_path text COLLATE NOCASE, duration text COLLATE NOCASE,
  display_on_summary text COLLATE NOCASE, description text COLLATE NOCASE, sequence_no int
);

-- Report metadata (AdminDebug)
create table report_custom_label (
  label_id int, lang_id int, custom_txt_id int, label_code text COLLATE NOCASE, label_desc text COLLATE NOCASE,
  active text COLLATE NOCASE, row_version int, update_dt datetime
);
create table report_sub_section (
  rpt_id int, sect_id int, sub_sect_id int, sub_sect_desc text COLLATE NOCASE,
  print_heading text COLLATE NOCASE, seq_no int, label_id int, modified_by text COLLATE NOCASE,
  date_modified datetime, row_version int, update_dt datetime
);
create table report_section (
  rpt_id int, sect_id int, seq_no int, sect_desc text COLLATE NOCASE, print_heading text COLLATE NOCASE,
  form_as_paragraph text COLLATE NOCASE, modified_by text COLLATE NOCASE, date_modified datetime,
  row_version int, update_dt datetime, dt_stamp datetime
);
create table report_bind (
  bind text COLLATE NOCASE, bind_table text COLLATE NOCASE, bind_column text COLLATE NOCASE,
  bind_description text COLLATE NOCASE, update_dt datetime
);

-- Rows the program needs to start and run (settings and reference rows; no patient data)
insert into system_settings (nick_name_rule, current_patients_name_display_rule, current_patients_sort_default,
  incomplete_notes_sort_default, display_patient_summary, automatic_logoff_seconds, use_classic_single_patient)
  values ('Replace', 'FI', 'Time', 'Patient', 'Y', 300, 'N');
insert into MU_setup (ccr_path, images_path) values (null, null);
insert into kiosk_settings (language_id, final_screen_seconds, allow_new_complaints, enable_language_select,
  welcome_message_kiosk, final_message) values
  (1, 3, 'Y', 'Y', 'Welcome. Please enter your phone number and PIN.', 'Thank you. Please have a seat.'),
  (2, 3, 'Y', 'Y', 'Bienvenido. Ingrese su número de teléfono y su PIN.', 'Gracias. Por favor tome asiento.');
insert into report_settings (show_receipt_on_payment) values ('N');
insert into scheduler_settings (scheduler_id, auto_create_appointments, xc_enabled, xc_enable_sig) values (1, 'N', 'N', 'N');
insert into waiting_room_settings (welcome_msg, num_rows_displayed, sound_on_update) values ('Welcome', 0, 'Y');
insert into offices values (1, 'Main Office');
insert into providers values (1, 'Dana', 'Adams');
insert into employees values (1, 'admin', 'admin', 'Admin', 'User', 'Y', 1, 'Y');
insert into preferences values (1, 1);
insert into rooms values (1, 'R1', 'Room 1'), (2, 'R2', 'Room 2'), (3, 'R3', 'Room 3');
insert into visit_type values (1, 'Established Patient'), (2, 'New Patient');
insert into announcements values
  (1, 'Welcome to the new version', 'about:blank', null, '2024-01-02 09:00:00'),
  (2, 'Kiosk check-in is available', 'about:blank', null, '2024-02-01 09:00:00');
insert into licence values ('', '', '', '', '', '', '', '', '', '', 'Demo', '');

insert into case_types values (1, 'Personal Injury'), (2, 'Workers Compensation'), (3, 'Medicare'),
  (4, 'Insurance'), (5, 'Cash');
insert into color_schemes values (1, 'Standard', 'White', 'LightSteelBlue'),
  (2, 'Blue', 'AliceBlue', 'CornflowerBlue'), (3, 'Green', 'Honeydew', 'DarkSeaGreen');
insert into combo_boxes values
  (4, 'select description, case_type_id from case_types order by case_type_id'),
  (5, 'select '''' name, 0 provider_id, '''' last_name, '''' first_name union all select first_name + '' '' + last_name, provider_id, last_name, first_name from providers order by last_name, first_name'),
  (11, 'select description, color_scheme_id from color_schemes order by color_scheme_id');
insert into static_combo_values values (-36, '', '', 1), (-36, 'PMP', 'PMP', 2);

-- The kiosk's outcome categories (KioskWelcome.GetKioskParameters matches their names)
insert into workflows values (1, 'Outcomes', 1);
insert into wf_categories values (101, 1, 'Oswestry', 1), (102, 1, 'Daily Living', 2), (103, 1, 'Roland Morris', 3),
  (104, 1, 'Neck Disability', 4), (105, 1, 'PDQ', 5);
insert into wf_categories_items values (101, 101, 1), (102, 102, 1), (103, 103, 1), (104, 104, 1), (105, 105, 1);
insert into workflow_items values (101, 101, 'Oswestry', 1), (102, 102, 'Daily Living', 1),
  (103, 103, 'Roland Morris', 1), (104, 104, 'Neck Disability', 1), (105, 105, 'PDQ', 1);
insert into screens values
  (101, 'DailyLivingAssessment.dll', 'melralin.solutions.chirowrite.dailylivingassessment.Oswestry'),
  (102, 'DailyLivingAssessment.dll', 'melralin.solutions.chirowrite.dailylivingassessment.DailyLiving'),
  (103, 'DailyLivingAssessment.dll', 'melralin.solutions.chirowrite.dailylivingassessment.Roland'),
  (104, 'DailyLivingAssessment.dll', 'melralin.solutions.chirowrite.dailylivingassessment.NeckDisability'),
  (105, 'DailyLivingAssessment.dll', 'melralin.solutions.chirowrite.dailylivingassessment.PainDisability');

-- Kiosk texts by control id (ZControlId, or the id the code asks for): English, Spanish
create temp table t (control_id int, english_str text, spanish text);
insert into t values
  (145, 'Press to enter Phone Number', 'Presione para ingresar su número de teléfono'),
  (146, 'Press to enter PIN', 'Presione para ingresar su PIN'),
  (148, 'Check In', 'Registrarse'),
  (149, 'Cancel', 'Cancelar'),
  (150, 'Clear Last', 'Borrar último'),
  (151, 'Start Over', 'Empezar de nuevo'),
  (164, 'Thank you for checking in,', 'Gracias por registrarse,'),
  (165, 'No active case was found. Please see the receptionist.', 'No se encontró un caso activo. Por favor hable con la recepcionista.'),
  (166, 'The PIN you entered is not correct.', 'El PIN que ingresó no es correcto.'),
  (167, 'No patient was found with that phone number.', 'No se encontró ningún paciente con ese número de teléfono.'),
  (168, 'Please enter your 10 digit phone number.', 'Por favor ingrese su número de teléfono de 10 dígitos.'),
  (169, 'Please enter your 4 digit PIN.', 'Por favor ingrese su PIN de 4 dígitos.'),
  (170, 'No patient was found for this card', 'No se encontró ningún paciente para esta tarjeta'),
  (234, 'Create / Update Password', 'Crear / Actualizar contraseña'),
  (235, 'Please create a 4 digit password that will be used in the future to check-in to our office.',
        'Por favor cree una contraseña de 4 dígitos que usará en el futuro para registrarse en nuestra oficina.'),
  (236, 'New Password:', 'Nueva contraseña:'),
  (237, 'Verify Password:', 'Verificar contraseña:'),
  (238, 'Save', 'Guardar'),
  (240, 'Continue', 'Continuar'),
  (241, 'Name', 'Nombre');
insert into language_translations select control_id, 1, english_str, english_str from t;
insert into language_translations select control_id, 2, english_str, spanish from t;
drop table t;
