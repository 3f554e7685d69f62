-- The blank citrussldb database: every table and column that the program's SQL reads or writes,
-- plus the few rows it needs to start (the admin user, the first project, the document types
-- that Post_All_Loans looks up by name and the system variables read by name).
-- Module1.RestoreBlankDatabase runs this with MySqlScript on a connection whose current database
-- is already citrussldb, so it holds no CREATE DATABASE or USE.
-- Columns other than each table's own id are NULLable or have a default, so inserts that name
-- only some columns pass MariaDB's strict mode. Flags are TINYINT(1), read as Boolean.

CREATE TABLE `account_register` (
  `idaccount_register` INT NOT NULL AUTO_INCREMENT PRIMARY KEY,
  `closed` TINYINT(1) NOT NULL DEFAULT 0,
  `date_created` DATETIME DEFAULT NULL,
  `doc_date` DATE DEFAULT NULL,
  `forward_balance` DECIMAL(20,2) DEFAULT NULL,
  `forwarded` TINYINT(1) NOT NULL DEFAULT 0,
  `idclient` INT DEFAULT NULL,
  `iddoc_num` INT DEFAULT NULL,
  `idgl4` INT DEFAULT NULL,
  `idmodepayment` INT DEFAULT NULL,
  `idproject` INT DEFAULT NULL,
  `idusers` INT DEFAULT NULL,
  `last_update` TIMESTAMP DEFAULT CURRENT_TIMESTAMP ON UPDATE CURRENT_TIMESTAMP,
  `posted` TINYINT(1) NOT NULL DEFAULT 0,
  `sched_payment` DECIMAL(20,2) DEFAULT NULL
) ENGINE=InnoDB DEFAULT CHARSET=utf8mb4;

CREATE TABLE `amort` (
  `idamort` INT NOT NULL AUTO_INCREMENT PRIMARY KEY,
  `amount` DECIMAL(20,2) DEFAULT NULL,
  `balance` DECIMAL(20,2) DEFAULT NULL,
  `date_payment` DATE DEFAULT NULL,
  `idloan` INT DEFAULT NULL,
  `interest` DECIMAL(20,2) DEFAULT NULL,
  `loan_balance` DECIMAL(20,2) DEFAULT NULL,
  `pay_order` INT DEFAULT NULL,
  `principal` DECIMAL(20,2) DEFAULT NULL,
  `service` DECIMAL(20,2) DEFAULT NULL,
  `service_balance` DECIMAL(20,2) DEFAULT NULL,
  `total_amort` DECIMAL(20,2) DEFAULT NULL
) ENGINE=InnoDB DEFAULT CHARSET=utf8mb4;

CREATE TABLE `audit_trail` (
  `idaudit_trail` INT NOT NULL AUTO_INCREMENT PRIMARY KEY,
  `action` VARCHAR(255) DEFAULT NULL,
  `computer_name` VARCHAR(50) DEFAULT NULL,
  `date_created` DATETIME DEFAULT NULL,
  `idusers` INT DEFAULT NULL
) ENGINE=InnoDB DEFAULT CHARSET=utf8mb4;

CREATE TABLE `bank` (
  `idbank` INT NOT NULL AUTO_INCREMENT PRIMARY KEY,
  `bankname` VARCHAR(25) DEFAULT NULL,
  `closed` TINYINT(1) NOT NULL DEFAULT 0,
  `date_closed` DATE DEFAULT NULL,
  `date_entered` DATE DEFAULT NULL,
  `idusers` INT DEFAULT NULL
) ENGINE=InnoDB DEFAULT CHARSET=utf8mb4;

CREATE TABLE `bank_branch` (
  `idbank_branch` INT NOT NULL AUTO_INCREMENT PRIMARY KEY,
  `branch` VARCHAR(25) DEFAULT NULL,
  `check_type` VARCHAR(20) DEFAULT NULL,
  `clearing_days` INT DEFAULT NULL,
  `closed` TINYINT(1) NOT NULL DEFAULT 0,
  `date_closed` DATE DEFAULT NULL,
  `date_entered` DATE DEFAULT NULL,
  `idbank` INT DEFAULT NULL,
  `idusers` INT DEFAULT NULL
) ENGINE=InnoDB DEFAULT CHARSET=utf8mb4;

CREATE TABLE `bank_our` (
  `idbank_our` INT NOT NULL AUTO_INCREMENT PRIMARY KEY,
  `closed` TINYINT(1) NOT NULL DEFAULT 0,
  `date_closed` DATETIME DEFAULT NULL,
  `date_entered` DATETIME DEFAULT NULL,
  `idgl4` INT DEFAULT NULL,
  `idusers` INT DEFAULT NULL
) ENGINE=InnoDB DEFAULT CHARSET=utf8mb4;

CREATE TABLE `beneficiary` (
  `idbeneficiary` INT NOT NULL AUTO_INCREMENT PRIMARY KEY,
  `date_entered` DATETIME DEFAULT NULL,
  `idclient` INT DEFAULT NULL,
  `idusers` INT DEFAULT NULL,
  `name` VARCHAR(50) DEFAULT NULL,
  `relation` VARCHAR(25) DEFAULT NULL
) ENGINE=InnoDB DEFAULT CHARSET=utf8mb4;

CREATE TABLE `check_num` (
  `idcheck_num` INT NOT NULL AUTO_INCREMENT PRIMARY KEY,
  `check_num` VARCHAR(45) DEFAULT NULL
) ENGINE=InnoDB DEFAULT CHARSET=utf8mb4;

CREATE TABLE `check_out` (
  `idcheck_out` INT NOT NULL AUTO_INCREMENT PRIMARY KEY,
  `check_amount` DECIMAL(20,2) DEFAULT NULL,
  `check_date` DATE DEFAULT NULL,
  `cleared` TINYINT(1) NOT NULL DEFAULT 0,
  `date_deposited` DATE DEFAULT NULL,
  `deposited` TINYINT(1) NOT NULL DEFAULT 0,
  `idbank_our` INT DEFAULT NULL,
  `idcheck_num` INT DEFAULT NULL,
  `idclient` INT DEFAULT NULL,
  `idtran` INT DEFAULT NULL,
  `maker` VARCHAR(30) DEFAULT NULL,
  `payee` VARCHAR(60) DEFAULT NULL
) ENGINE=InnoDB DEFAULT CHARSET=utf8mb4;

CREATE TABLE `client` (
  `idclient` INT NOT NULL AUTO_INCREMENT PRIMARY KEY,
  `account_name` VARCHAR(60) DEFAULT NULL,
  `atm_number` VARCHAR(16) DEFAULT NULL,
  `birthdate` DATE DEFAULT NULL,
  `businesscity` VARCHAR(30) DEFAULT NULL,
  `businesscountry` VARCHAR(30) DEFAULT NULL,
  `businessfax` VARCHAR(30) DEFAULT NULL,
  `businessname` VARCHAR(30) DEFAULT NULL,
  `businessstreet` VARCHAR(30) DEFAULT NULL,
  `businesstelephone` VARCHAR(30) DEFAULT NULL,
  `businesstown` VARCHAR(30) DEFAULT NULL,
  `businesstype` VARCHAR(30) DEFAULT NULL,
  `businesszipcode` VARCHAR(10) DEFAULT NULL,
  `city` VARCHAR(30) DEFAULT NULL,
  `civilstatus` VARCHAR(20) DEFAULT NULL,
  `client_category` VARCHAR(20) DEFAULT NULL,
  `client_code` VARCHAR(10) DEFAULT NULL,
  `closed` TINYINT(1) NOT NULL DEFAULT 0,
  `country` VARCHAR(30) DEFAULT NULL,
  `date_created` DATETIME DEFAULT NULL,
  `education` VARCHAR(30) DEFAULT NULL,
  `email` VARCHAR(30) DEFAULT NULL,
  `employee_id` VARCHAR(20) DEFAULT NULL,
  `exclude` TINYINT(1) NOT NULL DEFAULT 0,
  `firstname` VARCHAR(30) DEFAULT NULL,
  `gender` VARCHAR(10) DEFAULT NULL,
  `head_account` INT DEFAULT NULL,
  `idcivil_status` INT DEFAULT NULL,
  `idclient_branch` INT DEFAULT NULL,
  `idclient_category` INT DEFAULT NULL,
  `idclient_type` INT DEFAULT NULL,
  `idcluster` INT DEFAULT NULL,
  `idgender` INT DEFAULT NULL,
  `idgroup_area` INT DEFAULT NULL,
  `idproject` INT DEFAULT NULL,
  `idrank` INT DEFAULT NULL,
  `idusers` INT DEFAULT NULL,
  `last_update` TIMESTAMP DEFAULT CURRENT_TIMESTAMP ON UPDATE CURRENT_TIMESTAMP,
  `lastname` VARCHAR(30) DEFAULT NULL,
  `membership` DATE DEFAULT NULL,
  `midname` VARCHAR(30) DEFAULT NULL,
  `mobilephone` VARCHAR(30) DEFAULT NULL,
  `occupation` VARCHAR(30) DEFAULT NULL,
  `spousename` VARCHAR(45) DEFAULT NULL,
  `street` VARCHAR(30) DEFAULT NULL,
  `supplier` TINYINT(1) NOT NULL DEFAULT 0,
  `telephonehome` VARCHAR(30) DEFAULT NULL,
  `town` VARCHAR(30) DEFAULT NULL,
  `withvehicle` TINYINT(1) NOT NULL DEFAULT 0,
  `zipcode` VARCHAR(30) DEFAULT NULL
) ENGINE=InnoDB DEFAULT CHARSET=utf8mb4;

CREATE TABLE `client_branch` (
  `idclient_branch` INT NOT NULL AUTO_INCREMENT PRIMARY KEY,
  `client_branch` VARCHAR(20) DEFAULT NULL
) ENGINE=InnoDB DEFAULT CHARSET=utf8mb4;

CREATE TABLE `client_category` (
  `idclient_category` INT NOT NULL AUTO_INCREMENT PRIMARY KEY,
  `client_category` VARCHAR(20) DEFAULT NULL
) ENGINE=InnoDB DEFAULT CHARSET=utf8mb4;

CREATE TABLE `client_image` (
  `idclient_image` INT NOT NULL AUTO_INCREMENT PRIMARY KEY,
  `client_image` MEDIUMBLOB DEFAULT NULL,
  `idclient` INT DEFAULT NULL,
  `signature` MEDIUMBLOB DEFAULT NULL
) ENGINE=InnoDB DEFAULT CHARSET=utf8mb4;

CREATE TABLE `client_type` (
  `idclient_type` INT NOT NULL AUTO_INCREMENT PRIMARY KEY,
  `client_type` VARCHAR(20) DEFAULT NULL
) ENGINE=InnoDB DEFAULT CHARSET=utf8mb4;

CREATE TABLE `cluster` (
  `idcluster` INT NOT NULL AUTO_INCREMENT PRIMARY KEY,
  `closed` TINYINT(1) NOT NULL DEFAULT 0,
  `cluster` VARCHAR(25) DEFAULT NULL,
  `date_closed` DATE DEFAULT NULL,
  `date_entered` DATE DEFAULT NULL,
  `idgroup_area` INT DEFAULT NULL,
  `idusers` INT DEFAULT NULL
) ENGINE=InnoDB DEFAULT CHARSET=utf8mb4;

CREATE TABLE `collector` (
  `idcollector` INT NOT NULL AUTO_INCREMENT PRIMARY KEY,
  `closed` TINYINT(1) NOT NULL DEFAULT 0,
  `date_closed` DATETIME DEFAULT NULL,
  `date_entered` DATETIME DEFAULT NULL,
  `firstname` VARCHAR(25) DEFAULT NULL,
  `idusers` INT DEFAULT NULL,
  `midname` VARCHAR(25) DEFAULT NULL,
  `surname` VARCHAR(25) DEFAULT NULL
) ENGINE=InnoDB DEFAULT CHARSET=utf8mb4;

CREATE TABLE `column_interface` (
  `idcolumn_interface` INT NOT NULL AUTO_INCREMENT PRIMARY KEY,
  `check_num` TINYINT(1) NOT NULL DEFAULT 0,
  `debit` TINYINT(1) NOT NULL DEFAULT 0,
  `heading` VARCHAR(45) DEFAULT NULL,
  `idgl3` INT DEFAULT NULL,
  `idgl4` INT DEFAULT NULL,
  `idjournal_type` INT DEFAULT NULL,
  `idproject` INT DEFAULT NULL,
  `loan` TINYINT(1) NOT NULL DEFAULT 0,
  `third_level` TINYINT(1) NOT NULL DEFAULT 0
) ENGINE=InnoDB DEFAULT CHARSET=utf8mb4;

CREATE TABLE `column_interface_sum` (
  `idcolumn_interface_sum` INT NOT NULL AUTO_INCREMENT PRIMARY KEY,
  `debit` TINYINT(1) NOT NULL DEFAULT 0,
  `idgl3` INT DEFAULT NULL,
  `idjournal_type` INT DEFAULT NULL,
  `idproject` INT DEFAULT NULL
) ENGINE=InnoDB DEFAULT CHARSET=utf8mb4;

CREATE TABLE `comaker` (
  `idcomaker` INT NOT NULL AUTO_INCREMENT PRIMARY KEY,
  `amount` DECIMAL(20,2) DEFAULT NULL,
  `idaccount_register` INT DEFAULT NULL,
  `idclient` INT DEFAULT NULL,
  `idgl4` INT DEFAULT NULL,
  `idloan` INT DEFAULT NULL
) ENGINE=InnoDB DEFAULT CHARSET=utf8mb4;

CREATE TABLE `div_det` (
  `iddiv_det` INT NOT NULL AUTO_INCREMENT PRIMARY KEY,
  `average` DECIMAL(20,2) DEFAULT NULL,
  `closed` TINYINT(1) NOT NULL DEFAULT 0,
  `dividend` DECIMAL(20,2) DEFAULT NULL,
  `dlq` TINYINT(1) NOT NULL DEFAULT 0,
  `excluded` TINYINT(1) NOT NULL DEFAULT 0,
  `idaccount_register` INT DEFAULT NULL,
  `idclient` INT DEFAULT NULL,
  `iddividend` INT DEFAULT NULL,
  `idgl4` INT DEFAULT NULL,
  `mon1` DECIMAL(20,2) DEFAULT NULL,
  `mon10` DECIMAL(20,2) DEFAULT NULL,
  `mon11` DECIMAL(20,2) DEFAULT NULL,
  `mon12` DECIMAL(20,2) DEFAULT NULL,
  `mon2` DECIMAL(20,2) DEFAULT NULL,
  `mon3` DECIMAL(20,2) DEFAULT NULL,
  `mon4` DECIMAL(20,2) DEFAULT NULL,
  `mon5` DECIMAL(20,2) DEFAULT NULL,
  `mon6` DECIMAL(20,2) DEFAULT NULL,
  `mon7` DECIMAL(20,2) DEFAULT NULL,
  `mon8` DECIMAL(20,2) DEFAULT NULL,
  `mon9` DECIMAL(20,2) DEFAULT NULL,
  `patref` DECIMAL(20,2) DEFAULT NULL
) ENGINE=InnoDB DEFAULT CHARSET=utf8mb4;

CREATE TABLE `dividend` (
  `iddividend` INT NOT NULL AUTO_INCREMENT PRIMARY KEY,
  `allocated_income` DECIMAL(20,2) DEFAULT NULL,
  `cancelled` TINYINT(1) NOT NULL DEFAULT 0,
  `date_created` DATETIME DEFAULT NULL,
  `dividend_factor` DECIMAL(20,6) DEFAULT NULL,
  `doc_date` DATE DEFAULT NULL,
  `exclude_closed` TINYINT(1) NOT NULL DEFAULT 0,
  `exclude_dlq` TINYINT(1) NOT NULL DEFAULT 0,
  `firstmonth` DATE DEFAULT NULL,
  `iddoc_num` INT DEFAULT NULL,
  `iddoc_type` INT DEFAULT NULL,
  `idgl4` INT DEFAULT NULL,
  `idproject` INT DEFAULT NULL,
  `idusers` INT DEFAULT NULL,
  `last_update` TIMESTAMP DEFAULT CURRENT_TIMESTAMP ON UPDATE CURRENT_TIMESTAMP,
  `number_months` INT DEFAULT NULL,
  `posted` TINYINT(1) NOT NULL DEFAULT 0,
  `update_tag` TINYINT(1) NOT NULL DEFAULT 0
) ENGINE=InnoDB DEFAULT CHARSET=utf8mb4;

CREATE TABLE `doc_num` (
  `iddoc_num` INT NOT NULL AUTO_INCREMENT PRIMARY KEY,
  `doc_num` VARCHAR(10) DEFAULT NULL,
  `iddoc_type` INT DEFAULT NULL,
  `idproject` INT DEFAULT NULL,
  `used` TINYINT(1) NOT NULL DEFAULT 0
) ENGINE=InnoDB DEFAULT CHARSET=utf8mb4;

CREATE TABLE `doc_type` (
  `iddoc_type` INT NOT NULL AUTO_INCREMENT PRIMARY KEY,
  `doc_type` VARCHAR(45) DEFAULT NULL
) ENGINE=InnoDB DEFAULT CHARSET=utf8mb4;

CREATE TABLE `events` (
  `idevents` INT NOT NULL AUTO_INCREMENT PRIMARY KEY,
  `events_date` DATE DEFAULT NULL,
  `events_desc` VARCHAR(25) DEFAULT NULL,
  `events_notes` VARCHAR(300) DEFAULT NULL
) ENGINE=InnoDB DEFAULT CHARSET=utf8mb4;

CREATE TABLE `events_attendance` (
  `idevents_attendance` INT NOT NULL AUTO_INCREMENT PRIMARY KEY,
  `idclient` INT DEFAULT NULL,
  `idevents` INT DEFAULT NULL,
  `idevents_precinct` INT DEFAULT NULL
) ENGINE=InnoDB DEFAULT CHARSET=utf8mb4;

CREATE TABLE `events_ballot` (
  `idevents_ballot` INT NOT NULL AUTO_INCREMENT PRIMARY KEY,
  `iddoc_num` INT DEFAULT NULL,
  `idevents` INT DEFAULT NULL,
  `idevents_attendance` INT DEFAULT NULL
) ENGINE=InnoDB DEFAULT CHARSET=utf8mb4;

CREATE TABLE `events_ballot_details` (
  `idballot_details` INT NOT NULL AUTO_INCREMENT PRIMARY KEY,
  `idevents_ballot` INT DEFAULT NULL,
  `idevents_election_candidates` INT DEFAULT NULL,
  `vote` TINYINT(1) NOT NULL DEFAULT 0
) ENGINE=InnoDB DEFAULT CHARSET=utf8mb4;

CREATE TABLE `events_candidate_position` (
  `idevents_candidate_position` INT NOT NULL AUTO_INCREMENT PRIMARY KEY,
  `candidate_position` VARCHAR(45) DEFAULT NULL
) ENGINE=InnoDB DEFAULT CHARSET=utf8mb4;

CREATE TABLE `events_election_candidates` (
  `idevents_election_candidates` INT NOT NULL AUTO_INCREMENT PRIMARY KEY,
  `idclient` INT DEFAULT NULL,
  `idevents` INT DEFAULT NULL,
  `idevents_candidate_position` INT DEFAULT NULL
) ENGINE=InnoDB DEFAULT CHARSET=utf8mb4;

CREATE TABLE `events_precinct` (
  `idevents_precinct` INT NOT NULL AUTO_INCREMENT PRIMARY KEY,
  `precinct` VARCHAR(20) DEFAULT NULL
) ENGINE=InnoDB DEFAULT CHARSET=utf8mb4;

CREATE TABLE `explanation` (
  `idexplanation` INT NOT NULL AUTO_INCREMENT PRIMARY KEY,
  `explanation` VARCHAR(100) DEFAULT NULL,
  `idtran` INT DEFAULT NULL
) ENGINE=InnoDB DEFAULT CHARSET=utf8mb4;

CREATE TABLE `fiscal_month` (
  `idfiscal_month` INT NOT NULL AUTO_INCREMENT PRIMARY KEY,
  `date_entered` DATETIME DEFAULT NULL,
  `fiscal_month` VARCHAR(20) DEFAULT NULL,
  `idfiscal_year` INT DEFAULT NULL,
  `idusers` INT DEFAULT NULL,
  `month_beg` DATE DEFAULT NULL,
  `month_end` DATE DEFAULT NULL
) ENGINE=InnoDB DEFAULT CHARSET=utf8mb4;

CREATE TABLE `fiscal_year` (
  `idfiscal_year` INT NOT NULL AUTO_INCREMENT PRIMARY KEY,
  `date_entered` DATETIME DEFAULT NULL,
  `fiscal_year` VARCHAR(25) DEFAULT NULL,
  `idusers` INT DEFAULT NULL
) ENGINE=InnoDB DEFAULT CHARSET=utf8mb4;

CREATE TABLE `gl1` (
  `idgl1` INT NOT NULL AUTO_INCREMENT PRIMARY KEY,
  `debit` TINYINT(1) NOT NULL DEFAULT 0,
  `gl1_name` VARCHAR(45) DEFAULT NULL
) ENGINE=InnoDB DEFAULT CHARSET=utf8mb4;

CREATE TABLE `gl2` (
  `idgl2` INT NOT NULL AUTO_INCREMENT PRIMARY KEY,
  `gl2_code` INT DEFAULT NULL,
  `gl2_name` VARCHAR(45) DEFAULT NULL,
  `idgl1` INT DEFAULT NULL,
  `nolevel` TINYINT(1) NOT NULL DEFAULT 0
) ENGINE=InnoDB DEFAULT CHARSET=utf8mb4;

CREATE TABLE `gl3` (
  `idgl3` INT NOT NULL AUTO_INCREMENT PRIMARY KEY,
  `gl3_code` INT DEFAULT NULL,
  `gl3_code_level` VARCHAR(10) DEFAULT NULL,
  `gl3_name` VARCHAR(45) DEFAULT NULL,
  `idgl2` INT DEFAULT NULL,
  `nolevel` TINYINT(1) NOT NULL DEFAULT 0
) ENGINE=InnoDB DEFAULT CHARSET=utf8mb4;

CREATE TABLE `gl4` (
  `idgl4` INT NOT NULL AUTO_INCREMENT PRIMARY KEY,
  `account` TINYINT(1) NOT NULL DEFAULT 0,
  `bank` TINYINT(1) NOT NULL DEFAULT 0,
  `closed` TINYINT(1) NOT NULL DEFAULT 0,
  `date_closed` DATETIME DEFAULT NULL,
  `date_created` DATETIME DEFAULT NULL,
  `debit` TINYINT(1) NOT NULL DEFAULT 0,
  `fines` INT DEFAULT NULL,
  `fines_rate` DECIMAL(20,4) DEFAULT NULL,
  `fines_rate_after` DECIMAL(20,4) DEFAULT NULL,
  `gl4_code` VARCHAR(10) DEFAULT NULL,
  `gl4_name` VARCHAR(70) DEFAULT NULL,
  `idgl3` INT DEFAULT NULL,
  `idproject` INT DEFAULT NULL,
  `idusers` INT DEFAULT NULL,
  `interest` INT DEFAULT NULL,
  `interest_dim` INT DEFAULT NULL,
  `last_update` TIMESTAMP DEFAULT CURRENT_TIMESTAMP ON UPDATE CURRENT_TIMESTAMP,
  `not_deducted` TINYINT(1) NOT NULL DEFAULT 0,
  `rebate` INT DEFAULT NULL,
  `savings` TINYINT(1) NOT NULL DEFAULT 0,
  `service` INT DEFAULT NULL,
  `service_dim` INT DEFAULT NULL,
  `share` TINYINT(1) NOT NULL DEFAULT 0,
  `short_name` VARCHAR(15) DEFAULT NULL,
  `subsidiary` TINYINT(1) NOT NULL DEFAULT 0,
  `timedep` TINYINT(1) NOT NULL DEFAULT 0,
  `trans_code` VARCHAR(10) DEFAULT NULL,
  `withdrawal` TINYINT(1) NOT NULL DEFAULT 0
) ENGINE=InnoDB DEFAULT CHARSET=utf8mb4;

CREATE TABLE `group_area` (
  `idgroup_area` INT NOT NULL AUTO_INCREMENT PRIMARY KEY,
  `closed` TINYINT(1) NOT NULL DEFAULT 0,
  `date_closed` DATE DEFAULT NULL,
  `date_entered` DATE DEFAULT NULL,
  `group_area` VARCHAR(25) DEFAULT NULL,
  `idusers` INT DEFAULT NULL
) ENGINE=InnoDB DEFAULT CHARSET=utf8mb4;

CREATE TABLE `group_product` (
  `idgroup_product` INT NOT NULL AUTO_INCREMENT PRIMARY KEY,
  `date_closed` DATETIME DEFAULT NULL,
  `date_entered` DATETIME DEFAULT NULL,
  `group_product` VARCHAR(45) DEFAULT NULL,
  `idusers` INT DEFAULT NULL,
  `item_closed` TINYINT(1) NOT NULL DEFAULT 0,
  `last_updated` TIMESTAMP DEFAULT CURRENT_TIMESTAMP ON UPDATE CURRENT_TIMESTAMP
) ENGINE=InnoDB DEFAULT CHARSET=utf8mb4;

CREATE TABLE `import_payment` (
  `idimport_payment` INT NOT NULL AUTO_INCREMENT PRIMARY KEY,
  `clientname` VARCHAR(45) DEFAULT NULL,
  `code` VARCHAR(10) DEFAULT NULL,
  `payment` DECIMAL(20,2) DEFAULT NULL,
  `short_name` VARCHAR(45) DEFAULT NULL,
  `transcode` VARCHAR(10) DEFAULT NULL
) ENGINE=InnoDB DEFAULT CHARSET=utf8mb4;

CREATE TABLE `installation` (
  `idinstallation` INT NOT NULL AUTO_INCREMENT PRIMARY KEY,
  `activation` VARCHAR(100) DEFAULT NULL,
  `activation_test` VARCHAR(100) DEFAULT NULL,
  `computer_name` VARCHAR(50) DEFAULT NULL,
  `computerid` VARCHAR(50) DEFAULT NULL,
  `date_created` DATETIME DEFAULT NULL,
  `last_updated` TIMESTAMP DEFAULT CURRENT_TIMESTAMP ON UPDATE CURRENT_TIMESTAMP,
  `product_code` VARCHAR(20) DEFAULT NULL,
  `product_name` VARCHAR(100) DEFAULT NULL,
  `selected` TINYINT(1) NOT NULL DEFAULT 0,
  `user_number` INT DEFAULT NULL,
  `valid_date` DATETIME DEFAULT NULL
) ENGINE=InnoDB DEFAULT CHARSET=utf8mb4;

CREATE TABLE `itran` (
  `iditran` INT NOT NULL AUTO_INCREMENT PRIMARY KEY,
  `cancelled` TINYINT(1) NOT NULL DEFAULT 0,
  `date_created` DATETIME DEFAULT NULL,
  `doc_date` DATE DEFAULT NULL,
  `idclient` INT DEFAULT NULL,
  `iddoc_num` INT DEFAULT NULL,
  `iddoc_type` INT DEFAULT NULL,
  `idproject` INT DEFAULT NULL,
  `idusers` INT DEFAULT NULL,
  `last_update` TIMESTAMP DEFAULT CURRENT_TIMESTAMP ON UPDATE CURRENT_TIMESTAMP,
  `posted` TINYINT(1) NOT NULL DEFAULT 0,
  `reference` VARCHAR(20) DEFAULT NULL,
  `tran_closed` TINYINT(1) NOT NULL DEFAULT 0
) ENGINE=InnoDB DEFAULT CHARSET=utf8mb4;

CREATE TABLE `itrandet` (
  `iditrandet` INT NOT NULL AUTO_INCREMENT PRIMARY KEY,
  `amount` DECIMAL(20,2) DEFAULT NULL,
  `cost_per_unit` DECIMAL(20,2) DEFAULT NULL,
  `idclient` INT DEFAULT NULL,
  `iditran` INT DEFAULT NULL,
  `idproduct` INT DEFAULT NULL,
  `price_per_unit` DECIMAL(20,2) DEFAULT NULL,
  `quantity_in` DECIMAL(20,2) DEFAULT NULL,
  `quantity_out` DECIMAL(20,2) DEFAULT NULL
) ENGINE=InnoDB DEFAULT CHARSET=utf8mb4;

CREATE TABLE `loan` (
  `idloan` INT NOT NULL AUTO_INCREMENT PRIMARY KEY,
  `addon` TINYINT(1) NOT NULL DEFAULT 0,
  `amortization` DECIMAL(20,2) DEFAULT NULL,
  `cancelled` TINYINT(1) NOT NULL DEFAULT 0,
  `closed` TINYINT(1) NOT NULL DEFAULT 0,
  `date_created` DATETIME DEFAULT NULL,
  `date_granted` DATE DEFAULT NULL,
  `declining` TINYINT(1) NOT NULL DEFAULT 0,
  `deducted` TINYINT(1) NOT NULL DEFAULT 0,
  `diminishing` TINYINT(1) NOT NULL DEFAULT 0,
  `doc_date` DATE DEFAULT NULL,
  `first_paydate` DATE DEFAULT NULL,
  `idclient` INT DEFAULT NULL,
  `iddoc_num` INT DEFAULT NULL,
  `idgl4` INT DEFAULT NULL,
  `idloan_charges_type` INT DEFAULT NULL,
  `idmodepayment` INT DEFAULT NULL,
  `idproject` INT DEFAULT NULL,
  `idtran` INT DEFAULT NULL,
  `idusers` INT DEFAULT NULL,
  `interest` DECIMAL(20,2) DEFAULT NULL,
  `interest_forward` DECIMAL(20,2) DEFAULT NULL,
  `interest_rate` DECIMAL(20,4) DEFAULT NULL,
  `last_update` TIMESTAMP DEFAULT CURRENT_TIMESTAMP ON UPDATE CURRENT_TIMESTAMP,
  `litigation` TINYINT(1) NOT NULL DEFAULT 0,
  `loan_amount` DECIMAL(20,2) DEFAULT NULL,
  `loan_balance` DECIMAL(20,2) DEFAULT NULL,
  `loan_status` VARCHAR(20) DEFAULT NULL,
  `maturity` DATE DEFAULT NULL,
  `notes` VARCHAR(300) DEFAULT NULL,
  `numberpayment` INT DEFAULT NULL,
  `payroll` TINYINT(1) NOT NULL DEFAULT 0,
  `payslip_deduction` DECIMAL(20,2) DEFAULT NULL,
  `posted` TINYINT(1) NOT NULL DEFAULT 0,
  `principal` DECIMAL(20,2) DEFAULT NULL,
  `released` TINYINT(1) NOT NULL DEFAULT 0,
  `restructured` TINYINT(1) NOT NULL DEFAULT 0,
  `salary` DECIMAL(20,2) DEFAULT NULL,
  `service_add_on` TINYINT(1) NOT NULL DEFAULT 0,
  `service_amortize` TINYINT(1) NOT NULL DEFAULT 0,
  `service_amount` DECIMAL(20,2) DEFAULT NULL,
  `service_fee` DECIMAL(20,2) DEFAULT NULL,
  `service_forward` DECIMAL(20,2) DEFAULT NULL,
  `service_rate` DECIMAL(20,4) DEFAULT NULL,
  `terms` DECIMAL(20,2) DEFAULT NULL,
  `total_loan_amount` DECIMAL(20,2) DEFAULT NULL
) ENGINE=InnoDB DEFAULT CHARSET=utf8mb4;

CREATE TABLE `loan_charges` (
  `idloan_charges` INT NOT NULL AUTO_INCREMENT PRIMARY KEY,
  `amount` DECIMAL(20,2) DEFAULT NULL,
  `closed` TINYINT(1) NOT NULL DEFAULT 0,
  `date_closed` DATETIME DEFAULT NULL,
  `date_entered` DATETIME DEFAULT NULL,
  `days_divisor` INT DEFAULT NULL,
  `debit` TINYINT(1) NOT NULL DEFAULT 0,
  `idgl4` INT DEFAULT NULL,
  `idloan_charges_type` INT DEFAULT NULL,
  `idusers` INT DEFAULT NULL,
  `interest_rate` TINYINT(1) NOT NULL DEFAULT 0,
  `net_proceed` TINYINT(1) NOT NULL DEFAULT 0,
  `percent` DECIMAL(20,4) DEFAULT NULL,
  `percentage` TINYINT(1) NOT NULL DEFAULT 0
) ENGINE=InnoDB DEFAULT CHARSET=utf8mb4;

CREATE TABLE `menu_options` (
  `idmenu_options` INT NOT NULL AUTO_INCREMENT PRIMARY KEY,
  `accessibility` TINYINT(1) NOT NULL DEFAULT 0,
  `description` VARCHAR(100) DEFAULT NULL,
  `menu_name` VARCHAR(45) DEFAULT NULL
) ENGINE=InnoDB DEFAULT CHARSET=utf8mb4;

CREATE TABLE `modepayment` (
  `idmodepayment` INT NOT NULL AUTO_INCREMENT PRIMARY KEY,
  `modepayment` VARCHAR(25) DEFAULT NULL
) ENGINE=InnoDB DEFAULT CHARSET=utf8mb4;

CREATE TABLE `pdc` (
  `idpdc` INT NOT NULL AUTO_INCREMENT PRIMARY KEY,
  `bank_account` VARCHAR(45) DEFAULT NULL,
  `check_amount` DECIMAL(20,2) DEFAULT NULL,
  `check_date` DATE DEFAULT NULL,
  `check_number` VARCHAR(45) DEFAULT NULL,
  `idbank` INT DEFAULT NULL,
  `idloan` INT DEFAULT NULL,
  `interest` DECIMAL(20,2) DEFAULT NULL,
  `pay_no` INT DEFAULT NULL,
  `principal` DECIMAL(20,2) DEFAULT NULL,
  `service_fee` DECIMAL(20,2) DEFAULT NULL
) ENGINE=InnoDB DEFAULT CHARSET=utf8mb4;

CREATE TABLE `printerset` (
  `idprinterset` INT NOT NULL AUTO_INCREMENT PRIMARY KEY,
  `bottom_margin` DECIMAL(20,2) DEFAULT NULL,
  `centerfold` INT DEFAULT NULL,
  `description` VARCHAR(45) DEFAULT NULL,
  `design` INT DEFAULT NULL,
  `doc_type` VARCHAR(45) DEFAULT NULL,
  `font` VARCHAR(45) DEFAULT NULL,
  `font_size` VARCHAR(10) DEFAULT NULL,
  `left_margin` DECIMAL(20,2) DEFAULT NULL,
  `page1` INT DEFAULT NULL,
  `page2` INT DEFAULT NULL,
  `right_margin` DECIMAL(20,2) DEFAULT NULL,
  `starting_line` INT DEFAULT NULL,
  `top_margin` DECIMAL(20,2) DEFAULT NULL
) ENGINE=InnoDB DEFAULT CHARSET=utf8mb4;

CREATE TABLE `priority_loan` (
  `idpriority_loan` INT NOT NULL AUTO_INCREMENT PRIMARY KEY,
  `idgl4` INT DEFAULT NULL,
  `value` VARCHAR(20) DEFAULT NULL
) ENGINE=InnoDB DEFAULT CHARSET=utf8mb4;

CREATE TABLE `product` (
  `idproduct` INT NOT NULL AUTO_INCREMENT PRIMARY KEY,
  `barcode` VARCHAR(45) DEFAULT NULL,
  `date_closed` DATETIME DEFAULT NULL,
  `date_entered` DATETIME DEFAULT NULL,
  `idgroup_product` INT DEFAULT NULL,
  `idproject` INT DEFAULT NULL,
  `idunit_measure` INT DEFAULT NULL,
  `idusers` INT DEFAULT NULL,
  `item_closed` TINYINT(1) NOT NULL DEFAULT 0,
  `last_updated` TIMESTAMP DEFAULT CURRENT_TIMESTAMP ON UPDATE CURRENT_TIMESTAMP,
  `product` VARCHAR(45) DEFAULT NULL,
  `product_code` VARCHAR(45) DEFAULT NULL,
  `selling_price` DECIMAL(20,2) DEFAULT NULL
) ENGINE=InnoDB DEFAULT CHARSET=utf8mb4;

CREATE TABLE `project` (
  `idproject` INT NOT NULL AUTO_INCREMENT PRIMARY KEY,
  `closed` TINYINT(1) NOT NULL DEFAULT 0,
  `date_closed` DATE DEFAULT NULL,
  `date_entered` DATETIME DEFAULT NULL,
  `forward_balance_date` DATE DEFAULT NULL,
  `forward_lock` TINYINT(1) NOT NULL DEFAULT 0,
  `idusers` INT DEFAULT NULL,
  `initial_mode` TINYINT(1) NOT NULL DEFAULT 0,
  `project_name` VARCHAR(30) DEFAULT NULL
) ENGINE=InnoDB DEFAULT CHARSET=utf8mb4;

CREATE TABLE `project_var` (
  `idproject_var` INT NOT NULL AUTO_INCREMENT PRIMARY KEY,
  `billing_income_code` INT DEFAULT NULL,
  `cash_on_hand` INT DEFAULT NULL,
  `cash_withdrawal` INT DEFAULT NULL,
  `idproject` INT DEFAULT NULL,
  `retained_earnings` INT DEFAULT NULL
) ENGINE=InnoDB DEFAULT CHARSET=utf8mb4;

CREATE TABLE `rank` (
  `idrank` INT NOT NULL AUTO_INCREMENT PRIMARY KEY,
  `closed` TINYINT(1) NOT NULL DEFAULT 0,
  `date_closed` DATE DEFAULT NULL,
  `date_entered` DATE DEFAULT NULL,
  `idusers` INT DEFAULT NULL,
  `rank` VARCHAR(25) DEFAULT NULL
) ENGINE=InnoDB DEFAULT CHARSET=utf8mb4;

CREATE TABLE `sys_variable` (
  `idsys_variable` INT NOT NULL AUTO_INCREMENT PRIMARY KEY,
  `variable_name` VARCHAR(45) DEFAULT NULL,
  `variable_values` VARCHAR(255) DEFAULT NULL,
  UNIQUE KEY `variable_name` (`variable_name`)
) ENGINE=InnoDB DEFAULT CHARSET=utf8mb4;

CREATE TABLE `tran` (
  `idtran` INT NOT NULL AUTO_INCREMENT PRIMARY KEY,
  `cancelled` TINYINT(1) NOT NULL DEFAULT 0,
  `date_created` DATETIME DEFAULT NULL,
  `doc_date` DATE DEFAULT NULL,
  `iddoc_num` INT DEFAULT NULL,
  `iddoc_type` INT DEFAULT NULL,
  `iditran` INT DEFAULT NULL,
  `idproject` INT DEFAULT NULL,
  `idusers` INT DEFAULT NULL,
  `inv_doc_num` VARCHAR(10) DEFAULT NULL,
  `last_update` TIMESTAMP DEFAULT CURRENT_TIMESTAMP ON UPDATE CURRENT_TIMESTAMP,
  `posted` TINYINT(1) NOT NULL DEFAULT 0,
  `summary` TINYINT(1) NOT NULL DEFAULT 0,
  `update_tag` TINYINT(1) NOT NULL DEFAULT 0
) ENGINE=InnoDB DEFAULT CHARSET=utf8mb4;

CREATE TABLE `tran_collector` (
  `idtran_collector` INT NOT NULL AUTO_INCREMENT PRIMARY KEY,
  `idcollector` INT DEFAULT NULL,
  `idtran` INT DEFAULT NULL
) ENGINE=InnoDB DEFAULT CHARSET=utf8mb4;

CREATE TABLE `trandet` (
  `idtrandet` INT NOT NULL AUTO_INCREMENT PRIMARY KEY,
  `check_in` VARCHAR(10) DEFAULT NULL,
  `credit` DECIMAL(20,2) DEFAULT NULL,
  `debit` DECIMAL(20,2) DEFAULT NULL,
  `idgl4` INT DEFAULT NULL,
  `idtran` INT DEFAULT NULL
) ENGINE=InnoDB DEFAULT CHARSET=utf8mb4;

CREATE TABLE `trandet_account` (
  `idtrandet_account` INT NOT NULL AUTO_INCREMENT PRIMARY KEY,
  `idaccount_register` INT DEFAULT NULL,
  `idtrandet` INT DEFAULT NULL
) ENGINE=InnoDB DEFAULT CHARSET=utf8mb4;

CREATE TABLE `trandet_explanation` (
  `idtrandet_explanation` INT NOT NULL AUTO_INCREMENT PRIMARY KEY,
  `explanation` VARCHAR(100) DEFAULT NULL,
  `idtrandet` INT DEFAULT NULL
) ENGINE=InnoDB DEFAULT CHARSET=utf8mb4;

CREATE TABLE `trandet_loan` (
  `idtrandet_loan` INT NOT NULL AUTO_INCREMENT PRIMARY KEY,
  `idloan` INT DEFAULT NULL,
  `idtrandet` INT DEFAULT NULL
) ENGINE=InnoDB DEFAULT CHARSET=utf8mb4;

CREATE TABLE `trandet_not_found` (
  `idtrandet_not_found` INT NOT NULL AUTO_INCREMENT PRIMARY KEY,
  `added` TINYINT(1) NOT NULL DEFAULT 0,
  `code` VARCHAR(10) DEFAULT NULL,
  `firstname` VARCHAR(30) DEFAULT NULL,
  `idgl4` INT DEFAULT NULL,
  `idtran` INT DEFAULT NULL,
  `lastname` VARCHAR(30) DEFAULT NULL,
  `midname` VARCHAR(30) DEFAULT NULL,
  `payment` DECIMAL(20,2) DEFAULT NULL,
  `transcode` VARCHAR(10) DEFAULT NULL
) ENGINE=InnoDB DEFAULT CHARSET=utf8mb4;

CREATE TABLE `unit_measure` (
  `idunit_measure` INT NOT NULL AUTO_INCREMENT PRIMARY KEY,
  `unit_abbrev` VARCHAR(3) DEFAULT NULL,
  `unit_description` VARCHAR(45) DEFAULT NULL
) ENGINE=InnoDB DEFAULT CHARSET=utf8mb4;

CREATE TABLE `users` (
  `idusers` INT NOT NULL AUTO_INCREMENT PRIMARY KEY,
  `admin` TINYINT(1) NOT NULL DEFAULT 0,
  `blocked` TINYINT(1) NOT NULL DEFAULT 0,
  `closed` TINYINT(1) NOT NULL DEFAULT 0,
  `date_blocked` DATETIME DEFAULT NULL,
  `date_closed` DATETIME DEFAULT NULL,
  `date_created` DATETIME DEFAULT NULL,
  `date_reset` DATETIME DEFAULT NULL,
  `employee_id` VARCHAR(10) DEFAULT NULL,
  `filesize` INT DEFAULT NULL,
  `idcollector` INT DEFAULT NULL,
  `iddepartment` INT DEFAULT NULL,
  `initial` VARCHAR(3) DEFAULT NULL,
  `last_update` TIMESTAMP DEFAULT CURRENT_TIMESTAMP ON UPDATE CURRENT_TIMESTAMP,
  `position` VARCHAR(25) DEFAULT NULL,
  `user_image` MEDIUMBLOB DEFAULT NULL,
  `user_login` VARCHAR(10) DEFAULT NULL,
  `user_name` VARCHAR(50) DEFAULT NULL
) ENGINE=InnoDB DEFAULT CHARSET=utf8mb4;

CREATE TABLE `users_rights` (
  `idusers_rights` INT NOT NULL AUTO_INCREMENT PRIMARY KEY,
  `add_right` TINYINT(1) NOT NULL DEFAULT 0,
  `idusers` INT DEFAULT NULL,
  `menu_name` VARCHAR(45) DEFAULT NULL
) ENGINE=InnoDB DEFAULT CHARSET=utf8mb4;

-- Seed rows

INSERT INTO `users` (`idusers`, `user_login`, `user_name`, `admin`, `date_created`)
VALUES (1, 'admin', 'administrator', 1, NOW());

INSERT INTO `project` (`idproject`, `project_name`, `closed`, `forward_balance_date`, `date_entered`, `idusers`)
VALUES (1, 'MAIN OFFICE', 0, '2000-01-01', NOW(), 1);

INSERT INTO `doc_type` (`iddoc_type`, `doc_type`) VALUES
(1, 'CASH DISBURSEMENT'),
(2, 'DM/CM');

INSERT INTO `sys_variable` (`variable_name`, `variable_values`) VALUES
('company_name', ''),
('client_code', '');
