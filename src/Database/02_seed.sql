-- RenlaRex start-up rows (run after 01_schema.sql): office 1, provider 1, the 'admin' employee, settings, statuses and look-ups.
-- No patients or appointments; the licence row and paid-option rows hold no key, so those checks keep failing.

INSERT INTO offices (office_id, name, address1, address2, city, state, zip, phone1, email_address)
VALUES (1, 'RenlaRex Medical Office', '100 Main Street', '', 'Springfield', 'IL', '62701', '(217) 555-0100', 'office@renlarex.example')
GO
INSERT INTO providers (provider_id, first_name, last_name, status, email_address, seq_no,
  monday, monday_start_time, monday_end_time, monday_break_start_time, monday_break_end_time,
  tuesday, tuesday_start_time, tuesday_end_time, tuesday_break_start_time, tuesday_break_end_time,
  wednesday, wednesday_start_time, wednesday_end_time, wednesday_break_start_time, wednesday_break_end_time,
  thursday, thursday_start_time, thursday_end_time, thursday_break_start_time, thursday_break_end_time,
  friday, friday_start_time, friday_end_time, friday_break_start_time, friday_break_end_time,
  saturday, sunday)
VALUES (1, 'Alex', 'Morgan', 'Active', NULL, 1,
  'Y', '08:00 AM', '06:00 PM', '12:00 PM', '01:00 PM',
  'Y', '08:00 AM', '06:00 PM', '12:00 PM', '01:00 PM',
  'Y', '08:00 AM', '06:00 PM', '12:00 PM', '01:00 PM',
  'Y', '08:00 AM', '06:00 PM', '12:00 PM', '01:00 PM',
  'Y', '08:00 AM', '06:00 PM', '12:00 PM', '01:00 PM',
  'N', 'N')
GO
INSERT INTO office_provider_mapping (office_id, provider_id, sequence_no) VALUES (1, 1, 1)
GO
-- the log-on user: user name admin, password admin (stored plainly)
INSERT INTO security_groups (security_id, description, allow_admin, allow_edit_patient, allow_new_patient, allow_edit_trans_from_appt, deny_billing_codes, deny_employees, deny_security)
VALUES (1, 'Administrator', 'Y', 'Y', 'Y', 'Y', 'N', 'N', 'N')
GO
INSERT INTO employees (employee_id, user_name, password, first_name, last_name, status, security_id, office_id, listen_for_kiosk_checkin_alerts, sends_reminders)
VALUES (1, 'admin', 'admin', 'System', 'Administrator', 'Active', 1, 1, 'N', 'N')
GO
INSERT INTO appointment_status (status_id, description) VALUES (1, 'Arrived'), (2, 'Completed'), (3, 'Cancelled'), (4, 'Rescheduled')
GO
INSERT INTO visit_type (visit_type_id, description, visit_type_color, status, seq_no, dont_check_in, dont_count_as_appt)
VALUES (1, 'Office Visit', 'LightBlue', 'Active', 1, 'N', 'N'),
       (2, 'New Patient', 'LightGreen', 'Active', 2, 'N', 'N'),
       (3, 'Follow-up', 'Khaki', 'Active', 3, 'N', 'N'),
       (4, 'Consultation', 'Plum', 'Active', 4, 'N', 'N')
GO
INSERT INTO service_type (service_type_id, description, status)
VALUES (1, 'Examination', 'Active'), (2, 'Therapy', 'Active'), (3, 'Consultation', 'Active')
GO
INSERT INTO fee_profiles (fee_profile_id, description, status) VALUES (1, 'Standard', 'Active')
GO
INSERT INTO online_vendor (vendor_id, vendor_name) VALUES (1, 'Twilio')
GO
-- static lists by ZComboBoxId: -11 status, -43 billing period, -55 task status, -119 X12 ID qualifiers,
-- -128 appointment birthday types, -131 time lists (XXX is removed by TimeBlocksEdit), -133 Google line fields,
-- -143 weekdays (DayOfWeek names), -144 when to send birthday texts
INSERT INTO combobox_static_values (combobox_id, item_value, item_text, seq_no)
VALUES (-11, 'Active', 'Active', 1), (-11, 'InActive', 'InActive', 2),
       (-43, 'Day', 'Day', 1), (-43, 'Week', 'Week', 2), (-43, 'Month', 'Month', 3), (-43, 'Year', 'Year', 4),
       (-55, 'Pending', 'Pending', 1), (-55, 'Completed', 'Completed', 2),
       (-119, '01', '01 - Duns (Dun & Bradstreet)', 1), (-119, '14', '14 - Duns Plus Suffix', 2), (-119, '20', '20 - Health Industry Number', 3),
       (-119, '27', '27 - Carrier ID (CMS)', 4), (-119, '28', '28 - Fiscal Intermediary ID', 5), (-119, '29', '29 - Medicare Provider', 6),
       (-119, '30', '30 - U.S. Federal Tax ID', 7), (-119, '33', '33 - NAIC Company Code', 8), (-119, 'ZZ', 'ZZ - Mutually Defined', 9),
       (-128, '1', 'Birthday Today', 1), (-128, '2', 'Birthday This Week', 2), (-128, '3', 'Birthday This Month', 3),
       (-131, 'XXX', 'XXX', 0),
       (-133, 'Patient First Name', 'Patient First Name', 1), (-133, 'Patient Last Name', 'Patient Last Name', 2),
       (-133, 'Visit Type', 'Visit Type', 3), (-133, 'Service Type', 'Service Type', 4), (-133, 'Provider', 'Provider', 5),
       (-133, 'Appointment Notes', 'Appointment Notes', 6),
       (-143, 'Monday', 'Monday', 1), (-143, 'Tuesday', 'Tuesday', 2), (-143, 'Wednesday', 'Wednesday', 3), (-143, 'Thursday', 'Thursday', 4),
       (-143, 'Friday', 'Friday', 5), (-143, 'Saturday', 'Saturday', 6), (-143, 'Sunday', 'Sunday', 7),
       (-144, 'Birthday', 'Birthday', 1), (-144, 'Day Before Birthday', 'Day Before Birthday', 2)
GO
-- the settings row of office 1; times of day are datetimes on 1900-01-01
INSERT INTO scheduler_settings (office_id, groupby_size, groupby, scheduler_time_interval, appt_time_interval, allow_appt_during_break, show_work_time,
  start_time, end_time,
  monday, monday_start_time, monday_end_time, monday_break_start_time, monday_break_end_time,
  tuesday, tuesday_start_time, tuesday_end_time, tuesday_break_start_time, tuesday_break_end_time,
  wednesday, wednesday_start_time, wednesday_end_time, wednesday_break_start_time, wednesday_break_end_time,
  thursday, thursday_start_time, thursday_end_time, thursday_break_start_time, thursday_break_end_time,
  friday, friday_start_time, friday_end_time, friday_break_start_time, friday_break_end_time,
  saturday, sunday,
  patient_payment_on_complete, walkin_visit_type_id, walkin_appointment_variance, default_visit_type_id, day_view,
  nonwork_time_color, nonwork_day_color, arrived_appointment_color, completed_appointment_color, cancelled_appointment_color,
  missed_appointment_color, confirmed_appointment_color, reschedule_appointment_color, insur_verified_apt_color, insur_unverified_apt_color,
  calendar_holiday_color, override_appointment_colors,
  auto_missed_appointments, auto_create_appointments, send_reminders, time_before_reminder, email_reminders_default,
  reminder_subject, reminder_msg, reminders_default_time_method, time_to_send_reminders, log_reminders,
  send_monday_reminders_on, monday_reminders_weekday, monday_reminders_time,
  appt_bdays, bday_notify_based_on, birthday_subject, birthday_msg, send_bday_text_on,
  attachment_subject, attachment_msg, receipt_subject, receipt_msg,
  address_in_panel, phone_in_panel, last_appointment_in_panel, next_appointment_in_panel, insurance_in_panel, copay_in_panel,
  patient_image_in_panel, credit_balance_in_panel, renewal_dt_in_panel, visits_allowed_in_panel, case_description_panel,
  insur_dt_in_panel, policy_in_panel, plan_in_panel, email_in_panel, patient_id_in_panel, patient_age_in_panel,
  prior_auth_in_panel, general_note_in_panel, visits_left_in_panel,
  enable_enotify, xc_enabled, xc_enable_sig, enable_google_sync, enable_txt_confirmations, enable_patient_care_time,
  appointment_tooltip, visits_left_by, visits_left_threshold, patient_payment_post_order,
  scheduler_refresh_timer, scheduler_print_height, prior_auth_alert_amt, warn_on_double_booking, msg_box)
VALUES (1, 1, 'Provider', 15, 15, 'N', 'Y',
  '1900-01-01 08:00:00', '1900-01-01 18:00:00',
  'Y', '1900-01-01 08:00:00', '1900-01-01 18:00:00', '1900-01-01 12:00:00', '1900-01-01 13:00:00',
  'Y', '1900-01-01 08:00:00', '1900-01-01 18:00:00', '1900-01-01 12:00:00', '1900-01-01 13:00:00',
  'Y', '1900-01-01 08:00:00', '1900-01-01 18:00:00', '1900-01-01 12:00:00', '1900-01-01 13:00:00',
  'Y', '1900-01-01 08:00:00', '1900-01-01 18:00:00', '1900-01-01 12:00:00', '1900-01-01 13:00:00',
  'Y', '1900-01-01 08:00:00', '1900-01-01 18:00:00', '1900-01-01 12:00:00', '1900-01-01 13:00:00',
  'N', 'N',
  'N', 1, 5, 1, 'Day View',
  'D3D3D3', 'A9A9A9', '90EE90', 'ADD8E6', 'FFB6C1',
  'FFA07A', '87CEFA', 'DDA0DD', 'C1FFC1', 'FFE4B5',
  'FFDAB9', 'N',
  'N', 'N', 'N', 24, 'N',
  'Appointment reminder from <OfficeName>',
  'Hello <FirstName>, this is a reminder of your <ServiceType> appointment with <Provider> on <AppointmentDate> at <OfficeName>.',
  'N', '09:00 AM', 'N',
  'N', NULL, NULL,
  'N', NULL, 'Happy Birthday from <OfficeName>', 'Happy Birthday <FirstName>! Best wishes from all of us at <OfficeName>.', 'Birthday',
  'Documents from <OfficeName>', 'Dear <TitleLastName>, please find the attached documents.',
  'Your receipt from <OfficeName>', 'Dear <FirstLastName>, please find your receipt attached.',
  'Y', 'Y', 'Y', 'Y', 'Y', 'N',
  'N', 'N', 'N', 'N', 'N',
  'N', 'N', 'N', 'N', 'N', 'N',
  'N', 'N', 'N',
  'N', 'N', 'N', 'N', 'N', 'N',
  'Only If Notes', 'Visits', 0, 'Default',
  60, 0, 0, 'N', '')
GO
-- the patient panel's items, top to bottom (col_name is a scheduler_settings column)
INSERT INTO scheduler_panel_seq (col_name, description, seq_no)
VALUES ('address_in_panel', 'Address', 1), ('phone_in_panel', 'Phone', 2), ('email_in_panel', 'Email', 3),
       ('patient_id_in_panel', 'Patient Id', 4), ('patient_age_in_panel', 'Age', 5), ('patient_image_in_panel', 'Photo', 6),
       ('last_appointment_in_panel', 'Last Appointment', 7), ('next_appointment_in_panel', 'Next Appointment', 8),
       ('insurance_in_panel', 'Insurance', 9), ('policy_in_panel', 'Policy Number', 10), ('insur_dt_in_panel', 'Insurance Expiration', 11),
       ('copay_in_panel', 'Copay', 12), ('case_description_panel', 'Case Description', 13), ('visits_allowed_in_panel', 'Visits Allowed', 14),
       ('visits_left_in_panel', 'Visits Left', 15), ('renewal_dt_in_panel', 'Renewal Date', 16), ('plan_in_panel', 'Plan', 17),
       ('prior_auth_in_panel', 'Prior Authorization', 18), ('credit_balance_in_panel', 'Balance', 19), ('general_note_in_panel', 'General Note', 20)
GO
INSERT INTO system_settings (post_procedure_signing, close_form_on_save, enable_multi_office, nick_name_rule, use_unc_paths, time_offset, show_notes_phrase, enable_canadian_settings, ROM, search_by_dob)
VALUES ('N', 'N', 'N', '', NULL, '0', 'Notes', NULL, 'N', 'N')
GO
INSERT INTO report_settings (show_receipt_on_payment, payments_only_receipt, num_next_visits) VALUES ('N', 'N', '3')
GO
INSERT INTO billing_settings (default_ins_payment_level, remainders_less_than_amt, remainders_less_than_action, remainders_greater_than_amt, remainders_greater_than_action,
  do_not_bill_non_primary_amt, default_print_claims_scr, default_print_claims_payments, cms1500_export_path, claim_signature, physician_sig_dt, default_allowed_to_cur_bal)
VALUES (NULL, 0, NULL, 0, NULL, 0, NULL, NULL, NULL, 'Visit', 'Visit', 'N')
GO
INSERT INTO vortex_settings (no_future_appt, no_future_appt_days, missed_appt, missed_appt_days, auto_remove_no_future_appt, appt_sweep_days)
VALUES ('N', 0, 'N', 0, 'N', 0)
GO
-- paid options 1 Certified, 2 Scheduler, 3 ICD10, 4 Billing: no keys (Schedule.PreferencesAndStatusBar.vb hides billing for row 4)
INSERT INTO paid_options (paid_option_id, paid_key) VALUES (1, NULL), (2, NULL), (3, NULL), (4, NULL)
GO
-- the single licence row, empty: the licence check fails ("Request Demo Key")
INSERT INTO license_info (license_key) VALUES (NULL)
GO
