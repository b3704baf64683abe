-- RenlaRex database schema (T-SQL subset run by the SQL Server stand-in, stubs/SqlServer): one table per table the program's code uses.
-- Keys the program assigns itself (GetKey = max+1) are plain int primary keys; IDENTITY only where no key is ever supplied.

-- ---------------------------------------------------------------- appointments and patients
CREATE TABLE appointments (
  appointment_id int NOT NULL PRIMARY KEY,
  patient_id int NULL,
  provider_id int NULL,
  case_id int NULL,
  visit_type_id int NULL,
  service_type_id int NULL,
  payment_id int NULL,
  status_id int NULL,
  office_id int NULL,
  room_id int NULL,
  start_dt datetime NULL,
  end_dt datetime NULL,
  subject varchar(255) NULL,
  body varchar(max) NULL,
  properties nvarchar(max) NULL,
  visit_type varchar(100) NULL,
  recurring_id int NULL,
  reminder varchar(50) NULL,
  reminder_period varchar(50) NULL,
  reminder_period_count int NULL,
  recurring varchar(50) NULL,
  recurring_start_dt datetime NULL,
  recurring_end_dt datetime NULL,
  location varchar(100) NULL,
  confirmed char(1) NULL,
  reminder_sent char(1) NULL,
  ext_event_id varchar(255) NULL,
  sms_status varchar(30) NULL,
  check_in_time datetime NULL,
  check_out_time datetime NULL,
  care_start_time datetime NULL,
  server_time datetime NULL,
  kiosk_checkin_alert varchar(255) NULL,
  create_dt datetime NULL,
  create_employee_id int NULL,
  update_dt datetime NULL,
  update_employee_id int NULL
)
GO
CREATE TABLE appointments_removed (
  appointment_id int NOT NULL,
  patient_id int NULL,
  case_id int NULL,
  properties nvarchar(max) NULL,
  create_dt datetime NULL,
  update_dt datetime NULL
)
GO
CREATE TABLE appointment_status (
  status_id int NOT NULL PRIMARY KEY,
  description varchar(50) NULL
)
GO
CREATE TABLE patient (
  patient_id int NOT NULL PRIMARY KEY,
  first_name varchar(50) NULL,
  last_name varchar(50) NULL,
  sex char(1) NULL,
  date_of_birth datetime NULL,
  address_1 varchar(100) NULL,
  city varchar(50) NULL,
  state varchar(20) NULL,
  zip varchar(15) NULL,
  phone_1 varchar(20) NULL,
  phone_2 varchar(20) NULL,
  mobile_phone_1 varchar(20) NULL,
  email_address varchar(100) NULL,
  card_on_file char(1) NULL,
  general_note varchar(max) NULL
)
GO
CREATE TABLE patient_images (
  patient_id int NOT NULL,
  image_path varchar(255) NULL,
  scheduler_default char(1) NULL
)
GO
CREATE TABLE cases (
  case_id int NOT NULL PRIMARY KEY,
  patient_id int NULL,
  case_description varchar(100) NULL,
  case_type_id int NULL,
  insurance_id int NULL,
  insurance_id2 int NULL,
  insurance_id3 int NULL,
  ins1_verification_status varchar(20) NULL,
  ins2_verification_status varchar(20) NULL,
  ins3_verification_status varchar(20) NULL,
  insur_policy_no varchar(50) NULL,
  insur_copay varchar(20) NULL,
  pay_type varchar(30) NULL,
  coverage_percent decimal(9,2) NULL,
  deductible money NULL,
  deductible_start_dt datetime NULL,
  ins_thru_dt datetime NULL,
  visits_allowed smallint NULL,
  start_visit_count_at int NULL,
  visit_count_start_dt datetime NULL
)
GO
CREATE TABLE case_type (
  case_type_id int NOT NULL PRIMARY KEY,
  description varchar(100) NULL
)
GO
CREATE TABLE insurance (
  insurance_id int NOT NULL PRIMARY KEY,
  name varchar(100) NULL
)
GO
CREATE TABLE visits (
  visit_id int NOT NULL PRIMARY KEY,
  patient_id int NULL,
  case_id int NULL,
  visit_date datetime NULL,
  appointment_id int NULL
)
GO
CREATE TABLE treatments (
  treatment_id int NOT NULL PRIMARY KEY,
  alt_description varchar(255) NULL
)
GO
CREATE TABLE phys_exam_treatments (
  visit_id int NOT NULL,
  treatment_id int NOT NULL,
  freq_count varchar(10) NULL,
  freq varchar(30) NULL
)
GO
-- prior_auth_id repeats: each row is one period of the same authorisation
CREATE TABLE patient_prior_auth (
  prior_auth_id int NOT NULL,
  patient_id int NULL,
  case_id int NULL,
  auth_no varchar(50) NULL,
  start_dt datetime NULL,
  end_dt datetime NULL,
  allowed_amt money NULL
)
GO
CREATE TABLE patient_payment (
  payment_id int NOT NULL PRIMARY KEY,
  patient_id int NULL,
  appointment_id int NULL,
  fee_profile_id int NULL,
  claim_generated char(1) NULL,
  payment_dt datetime NULL,
  update_dt datetime NULL,
  update_employee_id int NULL,
  case_id int NULL,
  charge_amt money NULL,
  paid_amt money NULL,
  voided char(1) NULL
)
GO
-- alert_type 1: shown on arrival, 2: on completion (GetPatientSchedulerAlerts)
CREATE TABLE patient_scheduler_alerts (
  alert_id int IDENTITY(1,1) NOT NULL PRIMARY KEY,
  patient_id int NOT NULL,
  alert_type int NOT NULL,
  alert_text varchar(max) NULL,
  status varchar(20) NULL
)
GO
CREATE TABLE audit_log (
  audit_id int IDENTITY(1,1) NOT NULL PRIMARY KEY,
  employee_id int NULL,
  patient_id int NULL,
  case_id int NULL,
  table_name varchar(50) NULL,
  description varchar(100) NULL,
  action char(1) NULL,
  old_values varchar(max) NULL,
  new_values varchar(max) NULL,
  audit_dt datetime NULL
)
GO
CREATE TABLE patient_membership (
  patient_id int NOT NULL,
  membership_id int NOT NULL,
  status varchar(20) NULL,
  include_relationships char(1) NULL,
  visits_left int NULL,
  start_dt datetime NULL,
  last_payment_dt datetime NULL,
  next_payment_dt datetime NULL
)
GO
CREATE TABLE patient_relationships (
  patient_id int NOT NULL,
  relative_patient_id int NOT NULL
)
GO
CREATE TABLE patient_waiting_list (
  waiting_list_id int NOT NULL PRIMARY KEY,
  patient_id int NULL,
  entry_dt datetime NULL,
  comment varchar(max) NULL,
  create_dt datetime NULL
)
GO
CREATE TABLE rooms (
  room_id int NOT NULL PRIMARY KEY,
  room_code varchar(20) NULL
)
GO

-- ---------------------------------------------------------------- memberships and billing codes
CREATE TABLE membership (
  membership_id int NOT NULL PRIMARY KEY,
  description varchar(100) NULL,
  alt_description varchar(100) NULL,
  status varchar(20) NULL,
  amount money NULL,
  plan_fee money NULL,
  cpt_code_id int NULL,
  fee_profile_id int NULL,
  visits_allowed int NULL,
  bonus_given int NULL,
  billed_every_no int NULL,
  billed_every_period varchar(20) NULL,
  month_recurrency varchar(20) NULL,
  treat_as_prepaid char(1) NULL,
  do_not_reset_visits_left char(1) NULL,
  count_by_units char(1) NULL
)
GO
CREATE TABLE membership_fee (
  membership_id int NOT NULL,
  cpt_code_id int NOT NULL,
  fee_amt money NULL,
  row_version int NULL,
  create_dt datetime NULL,
  create_employee_id int NULL,
  update_dt datetime NULL,
  update_employee_id int NULL
)
GO
CREATE TABLE cpt_codes (
  cpt_code_id int NOT NULL PRIMARY KEY,
  cpt_code varchar(20) NULL,
  alternate_code varchar(20) NULL,
  description varchar(255) NULL,
  status varchar(20) NULL,
  type varchar(20) NULL
)
GO
CREATE TABLE categories (
  category_id int NOT NULL PRIMARY KEY,
  description varchar(100) NULL,
  cat_type varchar(10) NULL,
  sequence_no int NULL
)
GO
CREATE TABLE fee_profiles (
  fee_profile_id int NOT NULL PRIMARY KEY,
  description varchar(100) NULL,
  status varchar(20) NULL
)
GO

-- ---------------------------------------------------------------- offices, providers, employees, look-ups
CREATE TABLE offices (
  office_id int NOT NULL PRIMARY KEY,
  name varchar(100) NULL,
  address1 varchar(100) NULL,
  address2 varchar(100) NULL,
  city varchar(50) NULL,
  state varchar(20) NULL,
  zip varchar(15) NULL,
  phone1 varchar(20) NULL,
  email_address varchar(100) NULL
)
GO
-- day columns: ordinals 5,10,...,35 of Schedule.ProvidersAndTypes.vb's select; times are 'hh:mm tt' text
CREATE TABLE providers (
  provider_id int NOT NULL PRIMARY KEY,
  first_name varchar(50) NULL,
  last_name varchar(50) NULL,
  status varchar(20) NULL,
  email_address varchar(100) NULL,
  monday char(1) NULL, monday_start_time varchar(10) NULL, monday_end_time varchar(10) NULL, monday_break_start_time varchar(10) NULL, monday_break_end_time varchar(10) NULL,
  tuesday char(1) NULL, tuesday_start_time varchar(10) NULL, tuesday_end_time varchar(10) NULL, tuesday_break_start_time varchar(10) NULL, tuesday_break_end_time varchar(10) NULL,
  wednesday char(1) NULL, wednesday_start_time varchar(10) NULL, wednesday_end_time varchar(10) NULL, wednesday_break_start_time varchar(10) NULL, wednesday_break_end_time varchar(10) NULL,
  thursday char(1) NULL, thursday_start_time varchar(10) NULL, thursday_end_time varchar(10) NULL, thursday_break_start_time varchar(10) NULL, thursday_break_end_time varchar(10) NULL,
  friday char(1) NULL, friday_start_time varchar(10) NULL, friday_end_time varchar(10) NULL, friday_break_start_time varchar(10) NULL, friday_break_end_time varchar(10) NULL,
  saturday char(1) NULL, saturday_start_time varchar(10) NULL, saturday_end_time varchar(10) NULL, saturday_break_start_time varchar(10) NULL, saturday_break_end_time varchar(10) NULL,
  sunday char(1) NULL, sunday_start_time varchar(10) NULL, sunday_end_time varchar(10) NULL, sunday_break_start_time varchar(10) NULL, sunday_break_end_time varchar(10) NULL,
  seq_no int NULL
)
GO
CREATE TABLE office_provider_mapping (
  office_id int NOT NULL,
  provider_id int NOT NULL,
  sequence_no int NULL
)
GO
CREATE TABLE employees (
  employee_id int NOT NULL PRIMARY KEY,
  user_name varchar(50) NULL,
  password varchar(100) NULL,
  first_name varchar(50) NULL,
  last_name varchar(50) NULL,
  status varchar(20) NULL,
  security_id int NULL,
  office_id int NULL,
  listen_for_kiosk_checkin_alerts char(1) NULL,
  sends_reminders char(1) NULL
)
GO
CREATE TABLE security_groups (
  security_id int NOT NULL PRIMARY KEY,
  description varchar(50) NULL,
  allow_admin char(1) NULL,
  allow_edit_patient char(1) NULL,
  allow_new_patient char(1) NULL,
  allow_edit_trans_from_appt char(1) NULL,
  deny_billing_codes char(1) NULL,
  deny_employees char(1) NULL,
  deny_security char(1) NULL
)
GO
CREATE TABLE visit_type (
  visit_type_id int NOT NULL PRIMARY KEY,
  description varchar(100) NULL,
  visit_type_color varchar(50) NULL,
  status varchar(20) NULL,
  seq_no int NULL,
  dont_check_in char(1) NULL,
  dont_count_as_appt char(1) NULL
)
GO
CREATE TABLE service_type (
  service_type_id int NOT NULL PRIMARY KEY,
  description varchar(100) NULL,
  status varchar(20) NULL
)
GO
-- static lists of swComboBox.LoadComboBox (negative ZComboBoxId)
CREATE TABLE combobox_static_values (
  combobox_id int NOT NULL,
  item_value varchar(50) NULL,
  item_text varchar(100) NULL,
  seq_no int NULL
)
GO

-- ---------------------------------------------------------------- scheduler tables
-- Columns 0-159 in the order of ScheduleSettings.Populate.vb:32-62 (IsDBNull ordinals 11..101 rest on it); the rest after.
CREATE TABLE scheduler_settings (
  groupby_size int NULL,
  groupby varchar(20) NULL,
  scheduler_time_interval int NULL,
  appt_time_interval int NULL,
  allow_appt_during_break char(1) NULL,
  show_work_time char(1) NULL,
  start_time datetime NULL,
  end_time datetime NULL,
  monday char(1) NULL, monday_start_time datetime NULL, monday_end_time datetime NULL, monday_break_start_time datetime NULL, monday_break_end_time datetime NULL,
  tuesday char(1) NULL, tuesday_start_time datetime NULL, tuesday_end_time datetime NULL, tuesday_break_start_time datetime NULL, tuesday_break_end_time datetime NULL,
  wednesday char(1) NULL, wednesday_start_time datetime NULL, wednesday_end_time datetime NULL, wednesday_break_start_time datetime NULL, wednesday_break_end_time datetime NULL,
  thursday char(1) NULL, thursday_start_time datetime NULL, thursday_end_time datetime NULL, thursday_break_start_time datetime NULL, thursday_break_end_time datetime NULL,
  friday char(1) NULL, friday_start_time datetime NULL, friday_end_time datetime NULL, friday_break_start_time datetime NULL, friday_break_end_time datetime NULL,
  saturday char(1) NULL, saturday_start_time datetime NULL, saturday_end_time datetime NULL, saturday_break_start_time datetime NULL, saturday_break_end_time datetime NULL,
  sunday char(1) NULL, sunday_start_time datetime NULL, sunday_end_time datetime NULL, sunday_break_start_time datetime NULL, sunday_break_end_time datetime NULL,
  patient_payment_on_complete char(1) NULL,
  walkin_visit_type_id int NULL,
  walkin_appointment_variance int NULL,
  nonwork_time_color varchar(10) NULL,
  nonwork_day_color varchar(10) NULL,
  arrived_appointment_color varchar(10) NULL,
  completed_appointment_color varchar(10) NULL,
  cancelled_appointment_color varchar(10) NULL,
  override_appointment_colors char(1) NULL,
  day_view varchar(20) NULL,
  default_visit_type_id int NULL,
  missed_appointment_color varchar(10) NULL,
  auto_missed_appointments char(1) NULL,
  auto_create_appointments char(1) NULL,
  send_reminders char(1) NULL,
  time_before_reminder int NULL,
  email_reminders_default char(1) NULL,
  reminder_subject varchar(255) NULL,
  reminder_msg varchar(1600) NULL,
  address_in_panel char(1) NULL,
  phone_in_panel char(1) NULL,
  last_appointment_in_panel char(1) NULL,
  next_appointment_in_panel char(1) NULL,
  patient_image_in_panel char(1) NULL,
  credit_balance_in_panel char(1) NULL,
  renewal_dt_in_panel char(1) NULL,
  copay_in_panel char(1) NULL,
  visits_allowed_in_panel char(1) NULL,
  insurance_in_panel char(1) NULL,
  case_description_panel char(1) NULL,
  enable_enotify char(1) NULL,
  confirmed_appointment_color varchar(10) NULL,
  reschedule_appointment_color varchar(10) NULL,
  xc_enabled char(1) NULL,
  xc_enable_sig char(1) NULL,
  appointment_tooltip varchar(20) NULL,
  log_reminders char(1) NULL,
  visits_left_by varchar(20) NULL,
  visits_left_threshold int NULL,
  payment_category_id int NULL,
  attachment_subject varchar(255) NULL,
  attachment_msg varchar(max) NULL,
  receipt_subject varchar(255) NULL,
  receipt_msg varchar(max) NULL,
  insur_dt_in_panel char(1) NULL,
  policy_in_panel char(1) NULL,
  time_to_send_reminders varchar(10) NULL,
  reminders_default_time_method char(1) NULL,
  enable_google_sync char(1) NULL,
  access_token_path varchar(255) NULL,
  send_monday_reminders_on char(1) NULL,
  monday_reminders_weekday varchar(10) NULL,
  monday_reminders_time varchar(10) NULL,
  no_warn_missing_notes char(1) NULL,
  check_number_capture char(1) NULL,
  warn_on_double_booking char(1) NULL,
  scheduler_refresh_timer int NULL,
  insur_verified_apt_color varchar(10) NULL,
  insur_unverified_apt_color varchar(10) NULL,
  fee_history_oldest_first char(1) NULL,
  fee_history_hide_headers char(1) NULL,
  fee_history_latest_case char(1) NULL,
  fee_history_running_bal char(1) NULL,
  case_desc_on_appt_rpt char(1) NULL,
  appt_bdays char(1) NULL,
  appt_bday_type varchar(30) NULL,
  bday_notify_based_on varchar(20) NULL,
  start_patient_with_edit_screen char(1) NULL,
  show_appt_notes_check_in char(1) NULL,
  dont_show_next_appt_on_rpt char(1) NULL,
  complete_on_transaction char(1) NULL,
  dont_prompt_tab_close char(1) NULL,
  include_past_due_in_total_due char(1) NULL,
  hide_balances_in_history_headers char(1) NULL,
  exclude_cancelled_appt_stats char(1) NULL,
  include_ins_check_info_in_history char(1) NULL,
  hide_ins_balances_in_history_headers char(1) NULL,
  enable_family_booking char(1) NULL,
  room_assign_on_appt char(1) NULL,
  patient_payment_post_order varchar(20) NULL,
  use_payment_dt_insur_payments char(1) NULL,
  auto_select_case_provider char(1) NULL,
  google_appt_line1_var1 varchar(50) NULL,
  google_appt_line1_var2 varchar(50) NULL,
  google_appt_line1_var3 varchar(50) NULL,
  google_appt_line2_var1 varchar(50) NULL,
  google_appt_line2_var2 varchar(50) NULL,
  google_appt_line2_var3 varchar(50) NULL,
  google_appt_summary_var1 varchar(50) NULL,
  google_appt_summary_var2 varchar(50) NULL,
  google_appt_summary_var3 varchar(50) NULL,
  show_pat_bal_in_history_headers char(1) NULL,
  merge_charges_from_notes char(1) NULL,
  auto_update_appts_payment_id char(1) NULL,
  memberships_active_when_not_paid char(1) NULL,
  do_not_warn_duplicate_trans char(1) NULL,
  scheduler_print_height int NULL,
  enable_cpt_col_search char(1) NULL,
  use_post_msg_open_pat_cw char(1) NULL,
  history_ins_detail_payment_dt char(1) NULL,
  enable_appt_search char(1) NULL,
  dont_default_copay char(1) NULL,
  do_not_verify_charges_on_copy char(1) NULL,
  do_not_multi_day_selection char(1) NULL,
  dont_drag_drop char(1) NULL,
  open_office_alerts char(1) NULL,
  prior_auth_alert_amt money NULL,
  default_task_list_to_pending char(1) NULL,
  calendar_holiday_color varchar(10) NULL,
  alt_msg_panel_view char(1) NULL,
  include_today_future_appts char(1) NULL,
  enable_patient_care_time char(1) NULL,
  enable_txt_confirmations char(1) NULL,
  birthday_subject varchar(255) NULL,
  birthday_msg varchar(1600) NULL,
  send_bday_text_on varchar(30) NULL,
  zero_allowed_patient_resp char(1) NULL,
  office_id int NOT NULL PRIMARY KEY,
  misc_patient_id int NULL,
  bill_code_category varchar(50) NULL,
  msg_box varchar(max) NULL,
  touch_sms_time_last datetime NULL,
  plan_in_panel char(1) NULL,
  email_in_panel char(1) NULL,
  patient_id_in_panel char(1) NULL,
  patient_age_in_panel char(1) NULL,
  prior_auth_in_panel char(1) NULL,
  general_note_in_panel char(1) NULL,
  visits_left_in_panel char(1) NULL
)
GO
-- col_name holds a scheduler_settings column name (Schedule.PreferencesAndStatusBar.vb:117)
CREATE TABLE scheduler_panel_seq (
  col_name varchar(50) NOT NULL PRIMARY KEY,
  description varchar(100) NULL,
  seq_no int NULL
)
GO
CREATE TABLE scheduler_tasks (
  task_id int NOT NULL PRIMARY KEY,
  external_task_id int NULL,
  type_name varchar(50) NULL,
  task_message varchar(max) NULL,
  task_dt datetime NULL,
  status varchar(20) NULL
)
GO
CREATE TABLE scheduler_interfaces (
  scheduler_interface_id int NOT NULL PRIMARY KEY,
  office_id int NULL,
  provider_id int NULL,
  account_name varchar(100) NULL,
  status varchar(20) NULL,
  client_access_key_id varchar(100) NULL,
  client_secret_key varchar(100) NULL,
  email varchar(100) NULL,
  phone1 varchar(20) NULL
)
GO
CREATE TABLE scheduler_time_blocks (
  time_block_id int NOT NULL PRIMARY KEY,
  description varchar(100) NULL,
  week_day varchar(10) NULL,
  start_time varchar(10) NULL,
  end_time varchar(10) NULL,
  status varchar(20) NULL,
  color_code varchar(50) NULL
)
GO
CREATE TABLE calendar_holidays (
  holiday_id int NOT NULL PRIMARY KEY,
  description varchar(100) NULL,
  cal_dt datetime NULL,
  status varchar(20) NULL
)
GO
CREATE TABLE office_tasks (
  office_task_id int NOT NULL PRIMARY KEY,
  description varchar(255) NULL,
  due_dt datetime NULL,
  status varchar(20) NULL
)
GO

-- ---------------------------------------------------------------- forms, clearinghouses
CREATE TABLE grid_forms (
  form_id int NOT NULL PRIMARY KEY,
  form_name varchar(100) NULL,
  status varchar(20) NULL,
  offset decimal(9,2) NULL,
  lines_per_page decimal(9,2) NULL,
  top_margin decimal(9,2) NULL,
  bottom_margin decimal(9,2) NULL,
  left_margin decimal(9,2) NULL,
  right_margin decimal(9,2) NULL,
  font_size decimal(9,2) NULL
)
GO
CREATE TABLE clearinghouses (
  clearinghouse_id int NOT NULL PRIMARY KEY,
  clearinghouse_name varchar(100) NULL,
  status varchar(20) NULL,
  contact_name varchar(100) NULL,
  phone varchar(20) NULL,
  ext varchar(10) NULL,
  fax varchar(20) NULL,
  email varchar(100) NULL,
  application_sender_code varchar(20) NULL,
  application_receiver_code varchar(20) NULL,
  interchange_sender_id varchar(10) NULL,
  interchange_receiver_id varchar(10) NULL,
  user_name varchar(50) NULL,
  password varchar(50) NULL,
  ftp_site varchar(255) NULL,
  ftp_user varchar(50) NULL,
  ftp_password varchar(50) NULL,
  ftp_port varchar(10) NULL,
  ftp_remote_path varchar(255) NULL,
  export_folder varchar(255) NULL,
  place_number varchar(10) NULL,
  test_mode char(1) NULL,
  no_leading_zeroes_batch char(1) NULL,
  trim_trailing_spaces char(1) NULL
)
GO

-- ---------------------------------------------------------------- messaging and Google sync
CREATE TABLE confirmation_request (
  appointment_id int NOT NULL,
  patient_id int NULL,
  phone varchar(20) NULL,
  message_sid varchar(64) NULL,
  request_dt datetime NULL,
  status varchar(20) NULL,
  response varchar(max) NULL,
  response_dt datetime NULL
)
GO
CREATE TABLE sms_messages (
  sms_message_id int IDENTITY(1,1) NOT NULL PRIMARY KEY,
  message_sid varchar(64) NULL,
  direction varchar(10) NULL,
  message_type varchar(20) NULL,
  from_number varchar(20) NULL,
  to_number varchar(20) NULL,
  phone varchar(20) NULL,
  body varchar(max) NULL,
  message varchar(max) NULL,
  status varchar(20) NULL,
  patient_id int NULL,
  appointment_id int NULL,
  sent_dt datetime NULL,
  status_dt datetime NULL,
  message_dt datetime NULL,
  read_flag char(1) NULL
)
GO
CREATE TABLE google_sync_queue (
  queue_id int NOT NULL PRIMARY KEY,
  appointment_id int NULL,
  email varchar(100) NULL,
  google_event_id varchar(255) NULL,
  action varchar(20) NULL,
  start_dt datetime NULL,
  end_dt datetime NULL,
  queue_dt datetime NULL,
  processed_dt datetime NULL,
  status varchar(20) NULL
)
GO
CREATE TABLE online_vendor (
  vendor_id int NOT NULL PRIMARY KEY,
  vendor_name varchar(50) NULL
)
GO
CREATE TABLE online_interfaces (
  vendor_id int NOT NULL,
  provider_user_name varchar(100) NULL,
  provider_user_password varchar(100) NULL,
  phone varchar(20) NULL
)
GO

-- ---------------------------------------------------------------- system-wide settings and licensing
-- post_procedure_signing is read by ordinal 0 (Schedule.LoadSettings.vb:245); time_offset is read as text then CInt
CREATE TABLE system_settings (
  post_procedure_signing char(1) NULL,
  close_form_on_save char(1) NULL,
  enable_multi_office char(1) NULL,
  nick_name_rule varchar(50) NULL,
  use_unc_paths varchar(10) NULL,
  time_offset varchar(10) NULL,
  show_notes_phrase varchar(50) NULL,
  enable_canadian_settings varchar(10) NULL,
  ROM char(1) NULL,
  search_by_dob char(1) NULL
)
GO
CREATE TABLE report_settings (
  show_receipt_on_payment char(1) NULL,
  payments_only_receipt char(1) NULL,
  num_next_visits varchar(10) NULL
)
GO
CREATE TABLE billing_settings (
  default_ins_payment_level varchar(20) NULL,
  remainders_less_than_amt money NULL,
  remainders_less_than_action varchar(30) NULL,
  remainders_greater_than_amt money NULL,
  remainders_greater_than_action varchar(30) NULL,
  do_not_bill_non_primary_amt money NULL,
  default_print_claims_scr varchar(30) NULL,
  default_print_claims_payments varchar(30) NULL,
  cms1500_export_path varchar(255) NULL,
  claim_signature varchar(20) NULL,
  physician_sig_dt varchar(20) NULL,
  default_allowed_to_cur_bal char(1) NULL
)
GO
CREATE TABLE vortex_settings (
  no_future_appt char(1) NULL,
  no_future_appt_days int NULL,
  missed_appt char(1) NULL,
  missed_appt_days int NULL,
  auto_remove_no_future_appt char(1) NULL,
  appt_sweep_days int NULL
)
GO
CREATE TABLE paid_options (
  paid_option_id int NOT NULL PRIMARY KEY,
  paid_key varchar(50) NULL
)
GO
-- one row only: LicenceMgr.vb:193 updates it without WHERE and wants exactly 1 row affected
CREATE TABLE license_info (
  license_key varchar(255) NULL
)
GO
